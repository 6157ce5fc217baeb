/*
 * A Windows Forms window that shows a document image on the left, lets the user select an area or
 * type a zone, runs the FIOCR component's recognition, and shows the result image and text on the
 * right, with the component's settings in a property grid. Each of the three process buttons uses
 * the thread checkbox to choose between two paths. The synchronous path calls Process on the UI
 * thread. The threaded path starts a worker through Process_Start and polls it with DoEvents until
 * it ends, updating the progress bar. State shared across these paths: myFileName is the image
 * that zone and whole-file runs reload, myThread is the worker that Abort targets, and myAbort
 * records whether Abort succeeded during the current run. Mouse-up copies the selection into the
 * zone boxes, and resizing splits the window in half and refits the image to its panel.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data; 
using System.Diagnostics;
using System.Threading;
using FIOCR;

namespace CSharp
{
	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	public class Form1 : System.Windows.Forms.Form
	{
        // Shared Data
        private string myFileName = "Sample1.TIF";
        /// <summary>
        /// Set from the value Process_Start returns in each threaded run and read by Process_Abort;
        /// it keeps referring to the last worker after that worker ends.
        /// </summary>
        private Thread myThread;
        /// <summary>
        /// Cleared at the start of each threaded run and set by Process_Abort. Both happen on the
        /// UI thread, because the Abort click runs inside the polling loop's DoEvents call, so the
        /// flag is never touched from the worker.
        /// </summary>
        private bool myAbort = false;

        internal System.Windows.Forms.Panel pnlTop;
        internal System.Windows.Forms.ProgressBar ProgressBar1;
        internal System.Windows.Forms.Button cbBuyButton;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.TextBox txtZoneX;
        internal System.Windows.Forms.Label Label6;
        internal System.Windows.Forms.TextBox txtZoneHeight;
        internal System.Windows.Forms.TextBox txtZoneY;
        internal System.Windows.Forms.TextBox txtZoneWidth;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.CheckBox cbxThreaded;
        internal System.Windows.Forms.Button cbProcessZone;
        internal System.Windows.Forms.Button cbProcessSelection;
        internal System.Windows.Forms.Button cbProcessFile;
        internal System.Windows.Forms.Button cbAbort;
        internal System.Windows.Forms.StatusBar StatusBar1;
        internal System.Windows.Forms.StatusBarPanel sbpSample;
        internal System.Windows.Forms.StatusBarPanel spbFile;
        internal System.Windows.Forms.Panel pnlLeft;
        internal System.Windows.Forms.Panel pnlDocument;
        internal System.Windows.Forms.PictureBox PictureBox1;
        internal System.Windows.Forms.Panel pnlTop2;
        internal System.Windows.Forms.LinkLabel llAutoSize;
        internal System.Windows.Forms.LinkLabel llGetImageFile;
        internal System.Windows.Forms.LinkLabel llZomeIn;
        internal System.Windows.Forms.LinkLabel llOriginal;
        internal System.Windows.Forms.LinkLabel llZoomOut;
        internal System.Windows.Forms.Label Label1;
        private System.Windows.Forms.Splitter splitter1;
        internal System.Windows.Forms.Panel pnlRight;
        internal System.Windows.Forms.Panel pnlResults;
        internal System.Windows.Forms.PictureBox PictureBox2;
        internal System.Windows.Forms.Splitter Splitter2;
        internal System.Windows.Forms.PropertyGrid PropertyGrid1;
        internal System.Windows.Forms.Panel pnlTop3;
        internal System.Windows.Forms.Label Label4;
        internal System.Windows.Forms.MainMenu MainMenu1;
        internal System.Windows.Forms.MenuItem MenuItem1;
        internal System.Windows.Forms.MenuItem MenuItem10;
        internal System.Windows.Forms.MenuItem mnuOpen;
        internal System.Windows.Forms.MenuItem MenuItem4;
        internal System.Windows.Forms.MenuItem mnuExit;
        internal System.Windows.Forms.MenuItem MenuItem6;
        internal System.Windows.Forms.MenuItem mnuOriginalSize;
        internal System.Windows.Forms.MenuItem mnuAutoScaleSize;
        internal System.Windows.Forms.MenuItem MenuItem11;
        internal System.Windows.Forms.MenuItem mnuZoomIn;
        internal System.Windows.Forms.MenuItem mnuZoomOut;
        internal System.Windows.Forms.MenuItem MenuItem12;
        internal System.Windows.Forms.MenuItem mnuHelp;
        internal System.Windows.Forms.MenuItem mnuHelp2;
        internal System.Windows.Forms.MenuItem mnuBuyNow;
        internal System.Windows.Forms.MenuItem MenuItem7;
        internal System.Windows.Forms.MenuItem mnuAbout;
        /// <summary>
        /// Configured in InitializeComponent with character files and recognition limits.
        /// Form1_Load then shows it in PropertyGrid1, so edits made in the grid change the settings
        /// used by later runs.
        /// </summary>
        private FIOCR.FIOCR FIOCR1;
		private System.Windows.Forms.OpenFileDialog openFileDialog1;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

		public Form1()
		{
			//
			// Required for Windows Form Designer support
			//
            InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(Form1));
			this.pnlTop = new System.Windows.Forms.Panel();
			this.ProgressBar1 = new System.Windows.Forms.ProgressBar();
			this.cbBuyButton = new System.Windows.Forms.Button();
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.txtZoneX = new System.Windows.Forms.TextBox();
			this.Label6 = new System.Windows.Forms.Label();
			this.txtZoneHeight = new System.Windows.Forms.TextBox();
			this.txtZoneY = new System.Windows.Forms.TextBox();
			this.txtZoneWidth = new System.Windows.Forms.TextBox();
			this.Label2 = new System.Windows.Forms.Label();
			this.cbxThreaded = new System.Windows.Forms.CheckBox();
			this.cbProcessZone = new System.Windows.Forms.Button();
			this.cbProcessSelection = new System.Windows.Forms.Button();
			this.cbProcessFile = new System.Windows.Forms.Button();
			this.cbAbort = new System.Windows.Forms.Button();
			this.StatusBar1 = new System.Windows.Forms.StatusBar();
			this.sbpSample = new System.Windows.Forms.StatusBarPanel();
			this.spbFile = new System.Windows.Forms.StatusBarPanel();
			this.pnlLeft = new System.Windows.Forms.Panel();
			this.pnlDocument = new System.Windows.Forms.Panel();
			this.PictureBox1 = new System.Windows.Forms.PictureBox();
			this.pnlTop2 = new System.Windows.Forms.Panel();
			this.llAutoSize = new System.Windows.Forms.LinkLabel();
			this.llGetImageFile = new System.Windows.Forms.LinkLabel();
			this.llZomeIn = new System.Windows.Forms.LinkLabel();
			this.llOriginal = new System.Windows.Forms.LinkLabel();
			this.llZoomOut = new System.Windows.Forms.LinkLabel();
			this.Label1 = new System.Windows.Forms.Label();
			this.splitter1 = new System.Windows.Forms.Splitter();
			this.pnlRight = new System.Windows.Forms.Panel();
			this.pnlResults = new System.Windows.Forms.Panel();
			this.PictureBox2 = new System.Windows.Forms.PictureBox();
			this.Splitter2 = new System.Windows.Forms.Splitter();
			this.PropertyGrid1 = new System.Windows.Forms.PropertyGrid();
			this.pnlTop3 = new System.Windows.Forms.Panel();
			this.Label4 = new System.Windows.Forms.Label();
			this.MainMenu1 = new System.Windows.Forms.MainMenu();
			this.MenuItem1 = new System.Windows.Forms.MenuItem();
			this.MenuItem10 = new System.Windows.Forms.MenuItem();
			this.mnuOpen = new System.Windows.Forms.MenuItem();
			this.MenuItem4 = new System.Windows.Forms.MenuItem();
			this.mnuExit = new System.Windows.Forms.MenuItem();
			this.MenuItem6 = new System.Windows.Forms.MenuItem();
			this.mnuOriginalSize = new System.Windows.Forms.MenuItem();
			this.mnuAutoScaleSize = new System.Windows.Forms.MenuItem();
			this.MenuItem11 = new System.Windows.Forms.MenuItem();
			this.mnuZoomIn = new System.Windows.Forms.MenuItem();
			this.mnuZoomOut = new System.Windows.Forms.MenuItem();
			this.MenuItem12 = new System.Windows.Forms.MenuItem();
			this.mnuHelp = new System.Windows.Forms.MenuItem();
			this.mnuHelp2 = new System.Windows.Forms.MenuItem();
			this.mnuBuyNow = new System.Windows.Forms.MenuItem();
			this.MenuItem7 = new System.Windows.Forms.MenuItem();
			this.mnuAbout = new System.Windows.Forms.MenuItem();
			this.FIOCR1 = new FIOCR.FIOCR(this.components);
			this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
			this.pnlTop.SuspendLayout();
			this.GroupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.sbpSample)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.spbFile)).BeginInit();
			this.pnlLeft.SuspendLayout();
			this.pnlDocument.SuspendLayout();
			this.pnlTop2.SuspendLayout();
			this.pnlRight.SuspendLayout();
			this.pnlResults.SuspendLayout();
			this.pnlTop3.SuspendLayout();
			this.SuspendLayout();
			// 
			// pnlTop
			// 
			this.pnlTop.Controls.Add(this.ProgressBar1);
			this.pnlTop.Controls.Add(this.cbBuyButton);
			this.pnlTop.Controls.Add(this.GroupBox1);
			this.pnlTop.Controls.Add(this.cbxThreaded);
			this.pnlTop.Controls.Add(this.cbProcessZone);
			this.pnlTop.Controls.Add(this.cbProcessSelection);
			this.pnlTop.Controls.Add(this.cbProcessFile);
			this.pnlTop.Controls.Add(this.cbAbort);
			this.pnlTop.Dock = System.Windows.Forms.DockStyle.Top;
			this.pnlTop.Location = new System.Drawing.Point(0, 0);
			this.pnlTop.Name = "pnlTop";
			this.pnlTop.Size = new System.Drawing.Size(648, 116);
			this.pnlTop.TabIndex = 6;
			// 
			// ProgressBar1
			// 
			this.ProgressBar1.Location = new System.Drawing.Point(152, 36);
			this.ProgressBar1.Name = "ProgressBar1";
			this.ProgressBar1.Size = new System.Drawing.Size(304, 23);
			this.ProgressBar1.TabIndex = 23;
			// 
			// cbBuyButton
			// 
			this.cbBuyButton.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.cbBuyButton.ForeColor = System.Drawing.Color.Red;
            this.cbBuyButton.Location = new System.Drawing.Point(504, 8);
			this.cbBuyButton.Name = "cbBuyButton";
			this.cbBuyButton.Size = new System.Drawing.Size(104, 23);
			this.cbBuyButton.TabIndex = 41;
			this.cbBuyButton.Text = "Buy Button";
			this.cbBuyButton.Click += new System.EventHandler(this.cbBuyButton_Click);
			// 
			// GroupBox1
			// 
			this.GroupBox1.Controls.Add(this.txtZoneX);
			this.GroupBox1.Controls.Add(this.Label6);
			this.GroupBox1.Controls.Add(this.txtZoneHeight);
			this.GroupBox1.Controls.Add(this.txtZoneY);
			this.GroupBox1.Controls.Add(this.txtZoneWidth);
			this.GroupBox1.Controls.Add(this.Label2);
			this.GroupBox1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.GroupBox1.Location = new System.Drawing.Point(8, 64);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(448, 48);
			this.GroupBox1.TabIndex = 40;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = "Zone - Coordinated for Selection Box in Pixels";
			// 
			// txtZoneX
			// 
			this.txtZoneX.Location = new System.Drawing.Point(140, 20);
			this.txtZoneX.Name = "txtZoneX";
			this.txtZoneX.Size = new System.Drawing.Size(44, 20);
			this.txtZoneX.TabIndex = 26;
			this.txtZoneX.Text = "0";
			this.txtZoneX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// Label6
			// 
			this.Label6.Location = new System.Drawing.Point(16, 20);
			this.Label6.Name = "Label6";
			this.Label6.Size = new System.Drawing.Size(132, 16);
			this.Label6.TabIndex = 24;
			this.Label6.Text = "Upper Left Corner (X,Y)";
			this.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // txtZoneHeight
            // 
            this.txtZoneHeight.Location = new System.Drawing.Point(380, 20);
            this.txtZoneHeight.Name = "txtZoneHeight";
            this.txtZoneHeight.Size = new System.Drawing.Size(44, 20);
            this.txtZoneHeight.TabIndex = 31;
            this.txtZoneHeight.Text = "0";
            this.txtZoneHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // txtZoneY
            // 
            this.txtZoneY.Location = new System.Drawing.Point(188, 20);
            this.txtZoneY.Name = "txtZoneY";
            this.txtZoneY.Size = new System.Drawing.Size(44, 20);
            this.txtZoneY.TabIndex = 30;
            this.txtZoneY.Text = "0";
            this.txtZoneY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // txtZoneWidth
            // 
            this.txtZoneWidth.Location = new System.Drawing.Point(332, 20);
            this.txtZoneWidth.Name = "txtZoneWidth";
            this.txtZoneWidth.Size = new System.Drawing.Size(44, 20);
            this.txtZoneWidth.TabIndex = 27;
            this.txtZoneWidth.Text = "0";
            this.txtZoneWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // Label2
            // 
            this.Label2.Location = new System.Drawing.Point(256, 20);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(144, 16);
            this.Label2.TabIndex = 39;
            this.Label2.Text = "Width/Height";
            this.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // cbxThreaded
            // 
            this.cbxThreaded.Checked = true;
            this.cbxThreaded.CheckState = System.Windows.Forms.CheckState.Checked;
            this.cbxThreaded.Location = new System.Drawing.Point(8, 36);
            this.cbxThreaded.Name = "cbxThreaded";
            this.cbxThreaded.Size = new System.Drawing.Size(152, 24);
            this.cbxThreaded.TabIndex = 38;
            this.cbxThreaded.Text = "Use Thread Processing";
            // 
            // cbProcessZone
            // 
            this.cbProcessZone.BackColor = System.Drawing.SystemColors.Control;
            this.cbProcessZone.Location = new System.Drawing.Point(124, 8);
            this.cbProcessZone.Name = "cbProcessZone";
            this.cbProcessZone.Size = new System.Drawing.Size(112, 23);
            this.cbProcessZone.TabIndex = 37;
            this.cbProcessZone.Text = "Process Zone";
            this.cbProcessZone.Click += new System.EventHandler(this.cbProcessZone_Click);
            // 
            // cbProcessSelection
            // 
            this.cbProcessSelection.BackColor = System.Drawing.SystemColors.Control;
            this.cbProcessSelection.Location = new System.Drawing.Point(8, 8);
            this.cbProcessSelection.Name = "cbProcessSelection";
            this.cbProcessSelection.Size = new System.Drawing.Size(112, 23);
            this.cbProcessSelection.TabIndex = 35;
            this.cbProcessSelection.Text = "Process Selection";
            this.cbProcessSelection.Click += new System.EventHandler(this.cbProcessSelection_Click);
            // 
            // cbProcessFile
            // 
            this.cbProcessFile.BackColor = System.Drawing.SystemColors.Control;
            this.cbProcessFile.Location = new System.Drawing.Point(240, 8);
            this.cbProcessFile.Name = "cbProcessFile";
            this.cbProcessFile.Size = new System.Drawing.Size(108, 23);
            this.cbProcessFile.TabIndex = 36;
            this.cbProcessFile.Text = "Process Entire File";
            this.cbProcessFile.Click += new System.EventHandler(this.cbProcessFile_Click);
            // 
            // cbAbort
            // 
            this.cbAbort.BackColor = System.Drawing.SystemColors.Control;
            this.cbAbort.Enabled = false;
            this.cbAbort.Location = new System.Drawing.Point(352, 8);
            this.cbAbort.Name = "cbAbort";
            this.cbAbort.Size = new System.Drawing.Size(104, 23);
            this.cbAbort.TabIndex = 34;
            this.cbAbort.Text = "Abort";
            this.cbAbort.Click += new System.EventHandler(this.cbAbort_Click);
            // 
            // StatusBar1
            // 
            this.StatusBar1.Location = new System.Drawing.Point(0, 492);
            this.StatusBar1.Name = "StatusBar1";
            this.StatusBar1.Panels.AddRange(new System.Windows.Forms.StatusBarPanel[] {
            this.sbpSample,
            this.spbFile});
            this.StatusBar1.ShowPanels = true;
            this.StatusBar1.Size = new System.Drawing.Size(648, 22);
            this.StatusBar1.TabIndex = 8;
            this.StatusBar1.Text = "StatusBar1";
            // 
            // sbpSample
            // 
            this.sbpSample.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents;
            this.sbpSample.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised;
            this.sbpSample.Text = "Sample Source";
            this.sbpSample.Width = 92;
            // 
            // spbFile
            // 
            this.spbFile.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring;
            this.spbFile.Text = "Use Mouse to select or lasso an area of the document to analyze, then Process.  Te" +
                "xt results display on the right";
            this.spbFile.Width = 540;
            // 
            // pnlLeft
            // 
            this.pnlLeft.Controls.Add(this.pnlDocument);
            this.pnlLeft.Controls.Add(this.pnlTop2);
            this.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left;
            this.pnlLeft.Location = new System.Drawing.Point(0, 116);
            this.pnlLeft.Name = "pnlLeft";
            this.pnlLeft.Size = new System.Drawing.Size(308, 376);
            this.pnlLeft.TabIndex = 9;
            // 
            // pnlDocument
            // 
            this.pnlDocument.AutoScroll = true;
            this.pnlDocument.Controls.Add(this.PictureBox1);
            this.pnlDocument.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlDocument.Location = new System.Drawing.Point(0, 48);
            this.pnlDocument.Name = "pnlDocument";
            this.pnlDocument.Size = new System.Drawing.Size(308, 328);
            this.pnlDocument.TabIndex = 1;
            // 
            // PictureBox1
            // 
            this.PictureBox1.Location = new System.Drawing.Point(0, 0);
            this.PictureBox1.Name = "PictureBox1";
            this.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.PictureBox1.TabIndex = 0;
            this.PictureBox1.TabStop = false;
            this.PictureBox1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.PictureBox1_MouseUp);
            // 
            // pnlTop2
            // 
            this.pnlTop2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlTop2.Controls.Add(this.llAutoSize);
            this.pnlTop2.Controls.Add(this.llGetImageFile);
            this.pnlTop2.Controls.Add(this.llZomeIn);
            this.pnlTop2.Controls.Add(this.llOriginal);
            this.pnlTop2.Controls.Add(this.llZoomOut);
            this.pnlTop2.Controls.Add(this.Label1);
            this.pnlTop2.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlTop2.Location = new System.Drawing.Point(0, 0);
            this.pnlTop2.Name = "pnlTop2";
            this.pnlTop2.Size = new System.Drawing.Size(308, 48);
            this.pnlTop2.TabIndex = 0;
            // 
            // llAutoSize
            // 
            this.llAutoSize.Location = new System.Drawing.Point(136, 24);
            this.llAutoSize.Name = "llAutoSize";
            this.llAutoSize.Size = new System.Drawing.Size(52, 16);
            this.llAutoSize.TabIndex = 17;
            this.llAutoSize.TabStop = true;
            this.llAutoSize.Text = "AutoSize";
            this.llAutoSize.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.llAutoSize_LinkClicked);
            // 
            // llGetImageFile
            // 
            this.llGetImageFile.Location = new System.Drawing.Point(4, 24);
            this.llGetImageFile.Name = "llGetImageFile";
            this.llGetImageFile.Size = new System.Drawing.Size(80, 16);
            this.llGetImageFile.TabIndex = 21;
            this.llGetImageFile.TabStop = true;
            this.llGetImageFile.Text = "Get Image File";
            this.llGetImageFile.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.llGetImageFile_LinkClicked);
            // 
            // llZomeIn
            // 
            this.llZomeIn.Location = new System.Drawing.Point(192, 24);
            this.llZomeIn.Name = "llZomeIn";
            this.llZomeIn.Size = new System.Drawing.Size(48, 16);
            this.llZomeIn.TabIndex = 19;
            this.llZomeIn.TabStop = true;
            this.llZomeIn.Text = "Zoom In";
            this.llZomeIn.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.llZomeIn_LinkClicked);
            // 
            // llOriginal
            // 
            this.llOriginal.Location = new System.Drawing.Point(88, 24);
            this.llOriginal.Name = "llOriginal";
            this.llOriginal.Size = new System.Drawing.Size(44, 16);
            this.llOriginal.TabIndex = 18;
            this.llOriginal.TabStop = true;
            this.llOriginal.Text = "Original";
            this.llOriginal.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.llOriginal_LinkClicked);
            // 
            // llZoomOut
            // 
            this.llZoomOut.Location = new System.Drawing.Point(244, 24);
            this.llZoomOut.Name = "llZoomOut";
            this.llZoomOut.Size = new System.Drawing.Size(60, 16);
            this.llZoomOut.TabIndex = 20;
            this.llZoomOut.TabStop = true;
            this.llZoomOut.Text = "Zoom Out";
            this.llZoomOut.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.llZoomOut_LinkClicked);
            // 
            // Label1
            // 
            this.Label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.Label1.Location = new System.Drawing.Point(0, 0);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(306, 20);
            this.Label1.TabIndex = 3;
            this.Label1.Text = "Sample Document Image";
            this.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // splitter1
            // 
            this.splitter1.BackColor = System.Drawing.Color.DarkGray;
            this.splitter1.Location = new System.Drawing.Point(308, 116);
            this.splitter1.Name = "splitter1";
            this.splitter1.Size = new System.Drawing.Size(8, 376);
            this.splitter1.TabIndex = 10;
            this.splitter1.TabStop = false;
            // 
            // pnlRight
            // 
            this.pnlRight.Controls.Add(this.pnlResults);
            this.pnlRight.Controls.Add(this.Splitter2);
            this.pnlRight.Controls.Add(this.PropertyGrid1);
            this.pnlRight.Controls.Add(this.pnlTop3);
            this.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlRight.Location = new System.Drawing.Point(316, 116);
            this.pnlRight.Name = "pnlRight";
            this.pnlRight.Size = new System.Drawing.Size(332, 376);
            this.pnlRight.TabIndex = 11;
            // 
            // pnlResults
            // 
            this.pnlResults.AutoScroll = true;
            this.pnlResults.Controls.Add(this.PictureBox2);
            this.pnlResults.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlResults.Location = new System.Drawing.Point(0, 20);
            this.pnlResults.Name = "pnlResults";
            this.pnlResults.Size = new System.Drawing.Size(332, 218);
            this.pnlResults.TabIndex = 1;
            // 
            // PictureBox2
            // 
            this.PictureBox2.Location = new System.Drawing.Point(4, 4);
            this.PictureBox2.Name = "PictureBox2";
            this.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.PictureBox2.TabIndex = 0;
            this.PictureBox2.TabStop = false;
            // 
            // Splitter2
            // 
            this.Splitter2.BackColor = System.Drawing.Color.DarkGray;
            this.Splitter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.Splitter2.Location = new System.Drawing.Point(0, 238);
            this.Splitter2.Name = "Splitter2";
            this.Splitter2.Size = new System.Drawing.Size(332, 8);
            this.Splitter2.TabIndex = 3;
            this.Splitter2.TabStop = false;
            // 
            // PropertyGrid1
            // 
            this.PropertyGrid1.CommandsVisibleIfAvailable = true;
            this.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.PropertyGrid1.LargeButtons = false;
            this.PropertyGrid1.LineColor = System.Drawing.SystemColors.ScrollBar;
            this.PropertyGrid1.Location = new System.Drawing.Point(0, 246);
            this.PropertyGrid1.Name = "PropertyGrid1";
            this.PropertyGrid1.Size = new System.Drawing.Size(332, 130);
            this.PropertyGrid1.TabIndex = 2;
            this.PropertyGrid1.Text = "PropertyGrid1";
            this.PropertyGrid1.ViewBackColor = System.Drawing.SystemColors.Window;
            this.PropertyGrid1.ViewForeColor = System.Drawing.SystemColors.WindowText;
            // 
            // pnlTop3
            // 
            this.pnlTop3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlTop3.Controls.Add(this.Label4);
            this.pnlTop3.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlTop3.Location = new System.Drawing.Point(0, 0);
            this.pnlTop3.Name = "pnlTop3";
            this.pnlTop3.Size = new System.Drawing.Size(332, 20);
            this.pnlTop3.TabIndex = 0;
            // 
            // Label4
            // 
            this.Label4.Dock = System.Windows.Forms.DockStyle.Top;
            this.Label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.Label4.Location = new System.Drawing.Point(0, 0);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(330, 20);
            this.Label4.TabIndex = 2;
            this.Label4.Text = "Processed Text Results";
            this.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // MainMenu1
            // 
            this.MainMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.MenuItem1,
            this.MenuItem6,
            this.MenuItem12});
            // 
            // MenuItem1
            // 
            this.MenuItem1.Index = 0;
            this.MenuItem1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.MenuItem10,
            this.mnuOpen,
            this.MenuItem4,
            this.mnuExit});
            this.MenuItem1.Text = "File";
            // 
            // MenuItem10
            // 
            this.MenuItem10.Index = 0;
            this.MenuItem10.Text = "-";
            // 
            // mnuOpen
            // 
            this.mnuOpen.Index = 1;
            this.mnuOpen.Text = "Open";
            this.mnuOpen.Click += new System.EventHandler(this.mnuOpen_Click);
            // 
            // MenuItem4
            // 
            this.MenuItem4.Index = 2;
            this.MenuItem4.Text = "-";
            // 
            // mnuExit
            // 
            this.mnuExit.Index = 3;
            this.mnuExit.Text = "Exit";
            this.mnuExit.Click += new System.EventHandler(this.mnuExit_Click);
            // 
            // MenuItem6
            // 
            this.MenuItem6.Index = 1;
            this.MenuItem6.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mnuOriginalSize,
            this.mnuAutoScaleSize,
            this.MenuItem11,
            this.mnuZoomIn,
            this.mnuZoomOut});
            this.MenuItem6.Text = "View";
            // 
            // mnuOriginalSize
            // 
            this.mnuOriginalSize.Index = 0;
            this.mnuOriginalSize.Shortcut = System.Windows.Forms.Shortcut.F3;
            this.mnuOriginalSize.Text = "Original Size";
            this.mnuOriginalSize.Click += new System.EventHandler(this.mnuOriginalSize_Click);
            // 
            // mnuAutoScaleSize
            // 
            this.mnuAutoScaleSize.Index = 1;
            this.mnuAutoScaleSize.Shortcut = System.Windows.Forms.Shortcut.F4;
            this.mnuAutoScaleSize.Text = "AutoScale Size";
            this.mnuAutoScaleSize.Click += new System.EventHandler(this.mnuAutoScaleSize_Click);
            // 
            // MenuItem11
            // 
            this.MenuItem11.Index = 2;
            this.MenuItem11.Text = "-";
            // 
            // mnuZoomIn
            // 
            this.mnuZoomIn.Index = 3;
            this.mnuZoomIn.Shortcut = System.Windows.Forms.Shortcut.F5;
            this.mnuZoomIn.Text = "Zoom In";
            this.mnuZoomIn.Click += new System.EventHandler(this.mnuZoomIn_Click);
            // 
            // mnuZoomOut
            // 
            this.mnuZoomOut.Index = 4;
            this.mnuZoomOut.Shortcut = System.Windows.Forms.Shortcut.F6;
            this.mnuZoomOut.Text = "Zoom Out";
            this.mnuZoomOut.Click += new System.EventHandler(this.mnuZoomOut_Click);
            // 
            // MenuItem12
            // 
            this.MenuItem12.Index = 2;
            this.MenuItem12.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mnuHelp,
            this.mnuHelp2,
            this.mnuBuyNow,
            this.MenuItem7,
            this.mnuAbout});
            this.MenuItem12.Text = "Help";
            // 
            // mnuHelp
            // 
            this.mnuHelp.Index = 0;
            this.mnuHelp.Text = "Help Document";
            this.mnuHelp.Click += new System.EventHandler(this.mnuHelp_Click);
            // 
            // mnuHelp2
            // 
            this.mnuHelp2.Index = 1;
            this.mnuHelp2.Text = "Reference Guide";
            this.mnuHelp2.Click += new System.EventHandler(this.mnuHelp2_Click);
            // 
            // mnuBuyNow
            // 
            this.mnuBuyNow.Index = 2;
            this.mnuBuyNow.Text = "Buy Now";
            this.mnuBuyNow.Click += new System.EventHandler(this.mnuBuyNow_Click);
            // 
            // MenuItem7
            // 
            this.MenuItem7.Index = 3;
            this.MenuItem7.Text = "-";
            // 
            // mnuAbout
            // 
            this.mnuAbout.Index = 4;
            this.mnuAbout.Text = "About";
            this.mnuAbout.Click += new System.EventHandler(this.mnuAbout_Click);
            // 
            // FIOCR1
            // 
            this.FIOCR1.Abort = false;
            this.FIOCR1.AnalyzeLowerCaseCharacters = true;
            this.FIOCR1.AnalyzeNumericCharacters = true;
            this.FIOCR1.AnalyzeSpecialCharacters = true;
            this.FIOCR1.BitmapImage = ((System.Drawing.Bitmap)(resources.GetObject("FIOCR1.BitmapImage")));
            this.FIOCR1.BitmapImageFile = "";
            this.FIOCR1.Brightness = 7;
            this.FIOCR1.Deskew = true;
            this.FIOCR1.Despeckle = 1;
            this.FIOCR1.ExtendedPictureBox = null;
            this.FIOCR1.LowerCaseCharacterFile = "LowerCaseCharacters.nn";
            this.FIOCR1.MaximumCharacters = 5000;
            this.FIOCR1.MaximumHeight = 150;
            this.FIOCR1.MaximumSize = 10000;
            this.FIOCR1.MaximumWidth = 150;
            this.FIOCR1.NumericCharacterFile = "NumericCharacters.nn";
            this.FIOCR1.OrderID = "Demo";
            this.FIOCR1.ProductName = "Demo";
            this.FIOCR1.RegistrationCodes = "Demo";
            this.FIOCR1.RemoveHorizontal = 0;
            this.FIOCR1.RemoveVertical = 0;
            this.FIOCR1.SpecialCharacterFile = "SpecialCharacters.nn";
            this.FIOCR1.Statistics = false;
            this.FIOCR1.UpperCaseCharacterFile = "UpperCaseCharacters.nn";
            // 
            // openFileDialog1
            // 
            this.openFileDialog1.InitialDirectory = ".";
            this.openFileDialog1.RestoreDirectory = true;
            // 
            // Form1
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.ClientSize = new System.Drawing.Size(648, 514);
            this.Controls.Add(this.pnlRight);
            this.Controls.Add(this.splitter1);
            this.Controls.Add(this.pnlLeft);
            this.Controls.Add(this.StatusBar1);
            this.Controls.Add(this.pnlTop);
            this.Menu = this.MainMenu1;
            this.Name = "Form1";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "www.vendor.example Sample Source Code  [OCR.Net Component API/SDK]";
            this.Resize += new System.EventHandler(this.Form1_Resize);
            this.Load += new System.EventHandler(this.Form1_Load);
            this.pnlTop.ResumeLayout(false);
            this.GroupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.sbpSample)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spbFile)).EndInit();
            this.pnlLeft.ResumeLayout(false);
            this.pnlDocument.ResumeLayout(false);
            this.pnlTop2.ResumeLayout(false);
            this.pnlRight.ResumeLayout(false);
            this.pnlResults.ResumeLayout(false);
            this.pnlTop3.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			// STAThread on Main gives this UI thread the single-threaded apartment that Windows
			// Forms dialogs such as the open-file dialog rely on.
			Application.Run(new Form1());
		}

        private void Form1_Load(object sender, System.EventArgs e)
        {
            // The display picture box is handed to the component before the FIOCR1.PictureBox
            // calls below, and the default sample named by myFileName is loaded at startup.
            FIOCR1.ExtendedPictureBox = PictureBox1;
            FIOCR1.PictureBox.LoadPictureBox(myFileName);
            PropertyGrid1.SelectedObject = FIOCR1;
            // Applies the half-and-half layout and fits the newly loaded image to its panel.
            ResizeForm();
        }

        private void mnuExit_Click(object sender, System.EventArgs e)
        {
            Close();
        }

        private void cbProcessSelection_Click(object sender, System.EventArgs e)
        {
            // cbxThreaded starts checked, so the threaded path runs unless the user clears the
            // box; the same dispatch is repeated for zone and file.
            if (cbxThreaded.Checked) 
                Process_Selection_Threaded();
            else 
                Process_Selection();
        }

        private void cbProcessZone_Click(object sender, System.EventArgs e)
        {
            if (cbxThreaded.Checked) 
                Process_Zone_Threaded(); 
            else 
                Process_Zone();
        }

        private void cbProcessFile_Click(object sender, System.EventArgs e)
        {
            if (cbxThreaded.Checked) 
                Process_File_Threaded(); 
            else 
                Process_File();
        }

        private void cbAbort_Click(object sender, System.EventArgs e)
        {
            Process_Abort();
        }
        
        private void EnableButtons(bool Enable)
        {
            // Processing buttons and Abort are always in opposite states: passing false disables
            // all three process buttons and enables Abort for the length of a threaded run.
            cbProcessSelection.Enabled = Enable;
            cbProcessZone.Enabled = Enable;
            cbProcessFile.Enabled = Enable;
            cbAbort.Enabled = !Enable;
        }

        private void llGetImageFile_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
        {
            OpenImageFile();
        }

        private void mnuOpen_Click(object sender, System.EventArgs e)
        {
            OpenImageFile();
        }

        private void OpenImageFile()
        {
            try
            {
                if (openFileDialog1.ShowDialog() == DialogResult.OK)
                {
                    FIOCR1.LoadPictureBox(openFileDialog1.FileName);
                    // myFileName changes only after LoadPictureBox returns without throwing. A
                    // failed load leaves later zone and file runs on the previous image, and the
                    // catch shows the error message instead.
                    myFileName = openFileDialog1.FileName;
                    ResizeForm();
                }
            }
            catch(Exception exc) 
            {
                MessageBox.Show("Error opening file. " + exc.Message,"Get File");
            }
        }

        private void cbBuyButton_Click(object sender, System.EventArgs e)
        {
            BuyNow();
        }

        private void mnuBuyNow_Click(object sender, System.EventArgs e)
        {
            BuyNow();
        }

        private void BuyNow()
        {
            // Microsoft Registry
            string SubKey = @"SOFTWARE\Digital River\SoftwarePassport\File Innovations\OCR.Net Components\0";
            string BuyURL = null;

            // The LocalMachine key is tried first. CurrentUser is consulted only when that key is
            // missing, not when the key exists but lacks the value.
            Microsoft.Win32.RegistryKey Key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SubKey);
            if (Key == null)
            {
                Key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKey);
            }
            if (Key != null)
            {
                BuyURL = (string)Key.GetValue("BuyURL");
                Key.Close();
            }

            // A missing key or missing value falls back to the built-in address before the browser
            // process is launched.
            if (BuyURL == null)
            {
                BuyURL = @"http://www.regnow.com/softsell/nph-softsell.cgi?item=15210-1";
            }
            Process.Start("IExplore.exe", BuyURL);
        }

        private void mnuHelp_Click(object sender, System.EventArgs e)
        {
            Help.ShowHelp(this, "OCR_Developers_Guide.doc");
        }

        private void mnuHelp2_Click(object sender, System.EventArgs e)
        {
            Help.ShowHelp(this, "OCR_Help.chm");
        }

        private void mnuAbout_Click(object sender, System.EventArgs e)
        {
            About AboutBox = new About();
            AboutBox.ShowDialog();
        }

        private void Process_Selection_Threaded()
        {
            try
            {
                // Reset before the run starts so that an Abort from an earlier run cannot mark
                // this one as cancelled.
                myAbort = false;
                ProgressBar1.Value = 0;
                EnableButtons(false);
                // The selection is copied out of the display into BitmapImage, which is the image
                // the worker then processes.
                FIOCR1.BitmapImage = FIOCR1.PictureBox.Copy();
                myThread = FIOCR1.Process_Start();
                // DoEvents keeps the window responsive, so Abort can be clicked. Progress must
                // stay within the bar's range, 0 to 100 by default, or setting Value throws and
                // the catch reports it. The wait cursor is set again on each pass because
                // processing messages can put the cursor back.
                while (myThread.IsAlive)
                {
                    Application.DoEvents();
                    ProgressBar1.Value = FIOCR1.Progress;
                    Cursor.Current = Cursors.WaitCursor;
                }
                // The return below still runs the finally block, so the buttons are re-enabled
                // even on this early exit.
                if (FIOCR1.ThreadError)
                {
                    MessageBox.Show("Nothing selected. Select text with your mouse, and click Process");
                    return;
                }
                PictureBox2.Image = FIOCR1.DemoResults;
                // Abort is checked before Count, so a cancelled run reports cancellation even if
                // it produced some characters; zero characters gets the nothing-selected message.
                if (myAbort)
                    MessageBox.Show("Abort: Process Cancelled.");
                else if (FIOCR1.Count == 0)
                    MessageBox.Show("Nothing selected. Select text with your mouse, and click Process");
                else
                    MessageBox.Show(FIOCR1.Text);

            }
            catch (Exception)
            {
                MessageBox.Show("Nothing selected. Select text with your mouse, and click Process");
            } 
            finally 
            {
                // Runs on every exit, whether normal, early return or exception, restoring the
                // button states from before the run.
                EnableButtons(true);
                Cursor.Current = Cursors.Arrow;
            }


        }

        private void Process_Zone_Threaded()
        {
            try
            {
                myAbort = false;
                ProgressBar1.Value = 0;
                EnableButtons(false);
                // The display size is read before the reload, so the image is rescaled to the size
                // shown when the button was pressed.
                int intWidth = this.PictureBox1.Width;
                int intHeight = this.PictureBox1.Height;
                Cursor.Current = Cursors.WaitCursor;
                FIOCR1.LoadPictureBox(myFileName);
                FIOCR1.PictureBox.ScaleImage(intWidth, intHeight);
                Application.DoEvents();
                // The four zone boxes are filled by PictureBox1_MouseUp or typed by hand. Any
                // entry that is not an integer, such as an empty box, makes Convert.ToInt32 throw
                // FormatException, which the catch shows as the nothing-selected message.
                FIOCR1.SetRegion(
                    Convert.ToInt32(txtZoneX.Text),
                    Convert.ToInt32(txtZoneY.Text),
                    Convert.ToInt32(txtZoneWidth.Text),
                    Convert.ToInt32(txtZoneHeight.Text));
                // The copy is taken after SetRegion, so the worker receives the zoned selection
                // rather than the whole image.
                FIOCR1.BitmapImage = FIOCR1.PictureBox.Copy();
                myThread = FIOCR1.Process_Start();
                while (myThread.IsAlive)
                {
                    Application.DoEvents();
                    ProgressBar1.Value = FIOCR1.Progress;
                    Cursor.Current = Cursors.WaitCursor;
                }
                if (FIOCR1.ThreadError)
                {
                    MessageBox.Show("Nothing selected. Select text with your mouse, and click Process");
                    return;
                }
                PictureBox2.Image = FIOCR1.DemoResults;
                if (myAbort)
                    MessageBox.Show("Abort: Process Cancelled.");
                else if (FIOCR1.Count == 0)
                    MessageBox.Show("Nothing selected. Select text with your mouse, and click Process");
                else
                    MessageBox.Show(FIOCR1.Text);

            }
            catch (Exception)
            {
                MessageBox.Show("Nothing selected. Select text with your mouse, and click Process");
            } 
            finally 
            {
                EnableButtons(true);
                Cursor.Current = Cursors.Arrow;
            }
        }

        private void Process_File_Threaded()
        {
            try
            {
                myAbort = false;
                ProgressBar1.Value = 0;
                EnableButtons(false);
                int intWidth = this.PictureBox1.Width;
                int intHeight = this.PictureBox1.Height;
                Cursor.Current = Cursors.WaitCursor;
                // Reloading from myFileName and rescaling to the captured display size happen
                // before the worker starts, so the run uses the current file.
                FIOCR1.LoadPictureBox(myFileName);
                FIOCR1.PictureBox.ScaleImage(intWidth, intHeight);
                Application.DoEvents();
                myThread = FIOCR1.Process_Start();
                while (myThread.IsAlive)
                {
                    Application.DoEvents();
                    ProgressBar1.Value = FIOCR1.Progress;
                    Cursor.Current = Cursors.WaitCursor;
                }
                if (FIOCR1.ThreadError)
                {
                    MessageBox.Show("Nothing selected. Select text with your mouse, and click Process");
                    return;
                }
                PictureBox2.Image = FIOCR1.DemoResults;
                if (myAbort)
                    MessageBox.Show("Abort: Process Cancelled.");
                else if (FIOCR1.Count == 0)
                    MessageBox.Show("Nothing selected. Select text with your mouse, and click Process");
                else
                    MessageBox.Show(FIOCR1.Text);
                
            }
            catch (Exception exc)
            {
                // Unlike the selection and zone paths, failures here show the exception text,
                // since the reload of myFileName is the likely cause.
                MessageBox.Show("Error opening file. " + exc.Message);
            } 
            finally 
            {
                EnableButtons(true);
                Cursor.Current = Cursors.Arrow; 
            }


        }

        private void Process_Abort()
        {
            try
            {
                // myAbort is set only if Process_Abort returns without throwing. Any exception is
                // swallowed.
                FIOCR1.Process_Abort(myThread);
                myAbort = true;
            }
            catch (Exception )
            {
            }
            finally
            {
                // The buttons stay disabled while the threaded method's loop still spins; its
                // finally block re-enables them when the thread ends.
                Cursor.Current = Cursors.Arrow;
            }
        }

        private void Process_Selection()
        {
            Cursor.Current = Cursors.WaitCursor;
            try
            {
                // Process runs on the UI thread, so the window does not repaint until it returns.
                // No progress is shown, and Abort stays disabled because EnableButtons is not
                // called.
                FIOCR1.BitmapImage = FIOCR1.PictureBox.Copy();
                FIOCR1.Process();
                PictureBox2.Image = FIOCR1.DemoResults;
                MessageBox.Show(FIOCR1.Text);
            }
            catch (Exception)
            {
                MessageBox.Show("Nothing selected. Select text with your mouse, and click Process");
            } 
            finally 
            {
                Cursor.Current = Cursors.Arrow;
            }

        }

        private void Process_Zone()
        {
            // Captured before LoadPictureBox for the same reason as the threaded zone run. A bad
            // zone entry throws inside the try and is reported as nothing selected.
            int intWidth = this.PictureBox1.Width;
            int intHeight = this.PictureBox1.Height;
            Cursor.Current = Cursors.WaitCursor;
            try
            {
                FIOCR1.LoadPictureBox(myFileName);
                FIOCR1.PictureBox.ScaleImage(intWidth, intHeight);
                Application.DoEvents();
                FIOCR1.SetRegion(
                    Convert.ToInt32(txtZoneX.Text), 
                    Convert.ToInt32(txtZoneY.Text), 
                    Convert.ToInt32(txtZoneWidth.Text), 
                    Convert.ToInt32(txtZoneHeight.Text));
                FIOCR1.Process();
                PictureBox2.Image = FIOCR1.DemoResults;
                MessageBox.Show(FIOCR1.Text);
            }
            catch (Exception)
            {
                MessageBox.Show("Nothing selected. Select text with your mouse, and click Process");
            } 
            finally 
            {
                Cursor.Current = Cursors.Arrow;
            }
        }

        /// <summary>
        /// A load or recognition failure is shown with its own message, and the cursor is reset.
        /// </summary>
        private void Process_File()
        {
            int intWidth = this.PictureBox1.Width;
            int intHeight = this.PictureBox1.Height;
            Cursor.Current = Cursors.WaitCursor;
            try
            {
                FIOCR1.LoadPictureBox(myFileName);
                FIOCR1.PictureBox.ScaleImage(intWidth, intHeight);
                Application.DoEvents();
                FIOCR1.Process();
                PictureBox2.Image = FIOCR1.DemoResults;
                MessageBox.Show(FIOCR1.Text);
            }
            catch (Exception exc)
            {
                MessageBox.Show("Error opening file. " + exc.Message);
            }
            finally
            {
                Cursor.Current = Cursors.Arrow;
            }
        }

        private void PictureBox1_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // Copies the selection rectangle reported by the component's picture box into the zone
            // boxes, so Process Zone can repeat the same area after a reload.
            txtZoneX.Text = FIOCR1.PictureBox.X.ToString();
            txtZoneY.Text = FIOCR1.PictureBox.Y.ToString();
            txtZoneWidth.Text = FIOCR1.PictureBox.Width.ToString();
            txtZoneHeight.Text = FIOCR1.PictureBox.Height.ToString();

        }

        private void Form1_Resize(object sender, System.EventArgs e)
        {
            ResizeForm();

        }

        private void ResizeForm()
        {
            // The left panel takes half the outer form width minus the splitter. For example, a
            // width of 800 gives 400 - 8 = 392. Convert.ToInt32 rounds halves to even, so 375 *
            // 0.5 = 187.5 becomes 188.
            pnlLeft.Width = Convert.ToInt32(base.Width * 0.5f) - splitter1.Width;
            PropertyGrid1.Height = Convert.ToInt32(pnlRight.Height * 0.5f);
            // Resize can fire before the component has a picture box, so scaling is skipped in
            // that case while the panel sizes are still set.
            if (FIOCR1.PictureBox != null)
                FIOCR1.PictureBox.ScaleImage(
            pnlDocument.Width, pnlDocument.Height);
        }
        private void llOriginal_LinkClicked(
            object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
        {
            // The link and the F3 menu item make the same call, restoring the image to its
            // unscaled size.
            FIOCR1.PictureBox.ScaleImageOriginalSize();
        }

        private void mnuOriginalSize_Click(object sender, System.EventArgs e)
        {
            FIOCR1.PictureBox.ScaleImageOriginalSize();
        }

        private void llAutoSize_LinkClicked(
            object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
        {
            // Fits the image to the document panel's current client area, matching what ResizeForm
            // does after every resize.
            FIOCR1.PictureBox.ScaleImage(pnlDocument.Width, pnlDocument.Height);
        }

        private void mnuAutoScaleSize_Click(object sender, System.EventArgs e)
        {
            FIOCR1.PictureBox.ScaleImage(pnlDocument.Width, pnlDocument.Height);
        }

        private void llZomeIn_LinkClicked(
            object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
        {
            // The link and the F5 menu item make the same call; Zoom Out and F6 pass the negated
            // argument.
            FIOCR1.PictureBox.Zoom(200);
        }

        private void mnuZoomIn_Click(object sender, System.EventArgs e)
        {
            FIOCR1.PictureBox.Zoom(200);
        }

        private void llZoomOut_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
        {
            FIOCR1.PictureBox.Zoom(-200);
        }

        private void mnuZoomOut_Click(object sender, System.EventArgs e)
        {
            FIOCR1.PictureBox.Zoom(-200);
        }

	}
}
