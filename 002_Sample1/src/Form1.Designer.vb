Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOriginalSize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAutoScaleSize As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomIn As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomOut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBuyNow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtZoneX As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtZoneHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtZoneY As System.Windows.Forms.TextBox
    Friend WithEvents txtZoneWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbProcessZone As System.Windows.Forms.Button
    Friend WithEvents cbProcessSelection As System.Windows.Forms.Button
    Friend WithEvents cbProcessFile As System.Windows.Forms.Button
    Friend WithEvents cbAbort As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlTop3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlDocument As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlTop2 As System.Windows.Forms.Panel
    Friend WithEvents llAutoSize As System.Windows.Forms.LinkLabel
    Friend WithEvents llGetImageFile As System.Windows.Forms.LinkLabel
    Friend WithEvents llZomeIn As System.Windows.Forms.LinkLabel
    Friend WithEvents llOriginal As System.Windows.Forms.LinkLabel
    Friend WithEvents llZoomOut As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FIOCR1 As FIOCR.FIOCR
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cbxThreaded As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents pnlResults As System.Windows.Forms.Panel
    Friend WithEvents sbpSample As System.Windows.Forms.StatusBarPanel
    Friend WithEvents spbFile As System.Windows.Forms.StatusBarPanel
    Friend WithEvents cbBuyButton As System.Windows.Forms.Button
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp2 As System.Windows.Forms.MenuItem
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim _resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuOriginalSize = New System.Windows.Forms.MenuItem
        Me.mnuAutoScaleSize = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuZoomIn = New System.Windows.Forms.MenuItem
        Me.mnuZoomOut = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelp2 = New System.Windows.Forms.MenuItem
        Me.mnuBuyNow = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.cbBuyButton = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtZoneX = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtZoneHeight = New System.Windows.Forms.TextBox
        Me.txtZoneY = New System.Windows.Forms.TextBox
        Me.txtZoneWidth = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbxThreaded = New System.Windows.Forms.CheckBox
        Me.cbProcessZone = New System.Windows.Forms.Button
        Me.cbProcessSelection = New System.Windows.Forms.Button
        Me.cbProcessFile = New System.Windows.Forms.Button
        Me.cbAbort = New System.Windows.Forms.Button
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.pnlResults = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid
        Me.pnlTop3 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.pnlDocument = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlTop2 = New System.Windows.Forms.Panel
        Me.llAutoSize = New System.Windows.Forms.LinkLabel
        Me.llGetImageFile = New System.Windows.Forms.LinkLabel
        Me.llZomeIn = New System.Windows.Forms.LinkLabel
        Me.llOriginal = New System.Windows.Forms.LinkLabel
        Me.llZoomOut = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.FIOCR1 = New FIOCR.FIOCR(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.sbpSample = New System.Windows.Forms.StatusBarPanel
        Me.spbFile = New System.Windows.Forms.StatusBarPanel
        Me.pnlTop.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.pnlResults.SuspendLayout()
        Me.pnlTop3.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.pnlDocument.SuspendLayout()
        Me.pnlTop2.SuspendLayout()
        CType(Me.sbpSample, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spbFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem6, Me.MenuItem12})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem10, Me.mnuOpen, Me.MenuItem4, Me.mnuExit})
        Me.MenuItem1.Text = "File"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 0
        Me.MenuItem10.Text = "-"
        '
        'mnuOpen
        '
        Me.mnuOpen.Index = 1
        Me.mnuOpen.Text = "Open"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 3
        Me.mnuExit.Text = "Exit"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOriginalSize, Me.mnuAutoScaleSize, Me.MenuItem11, Me.mnuZoomIn, Me.mnuZoomOut})
        Me.MenuItem6.Text = "View"
        '
        'mnuOriginalSize
        '
        Me.mnuOriginalSize.Index = 0
        Me.mnuOriginalSize.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.mnuOriginalSize.Text = "Original Size"
        '
        'mnuAutoScaleSize
        '
        Me.mnuAutoScaleSize.Index = 1
        Me.mnuAutoScaleSize.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.mnuAutoScaleSize.Text = "AutoScale Size"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "-"
        '
        'mnuZoomIn
        '
        Me.mnuZoomIn.Index = 3
        Me.mnuZoomIn.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.mnuZoomIn.Text = "Zoom In"
        '
        'mnuZoomOut
        '
        Me.mnuZoomOut.Index = 4
        Me.mnuZoomOut.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.mnuZoomOut.Text = "Zoom Out"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 2
        Me.MenuItem12.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelp, Me.mnuHelp2, Me.mnuBuyNow, Me.MenuItem7, Me.mnuAbout})
        Me.MenuItem12.Text = "Help"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 0
        Me.mnuHelp.Text = "Help Document"
        '
        'mnuHelp2
        '
        Me.mnuHelp2.Index = 1
        Me.mnuHelp2.Text = "Reference Guide"
        '
        'mnuBuyNow
        '
        Me.mnuBuyNow.Index = 2
        Me.mnuBuyNow.Text = "Buy Now"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 3
        Me.MenuItem7.Text = "-"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 4
        Me.mnuAbout.Text = "About"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.ProgressBar1)
        Me.pnlTop.Controls.Add(Me.cbBuyButton)
        Me.pnlTop.Controls.Add(Me.GroupBox1)
        Me.pnlTop.Controls.Add(Me.cbxThreaded)
        Me.pnlTop.Controls.Add(Me.cbProcessZone)
        Me.pnlTop.Controls.Add(Me.cbProcessSelection)
        Me.pnlTop.Controls.Add(Me.cbProcessFile)
        Me.pnlTop.Controls.Add(Me.cbAbort)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(648, 116)
        Me.pnlTop.TabIndex = 5
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(152, 36)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(304, 23)
        Me.ProgressBar1.TabIndex = 23
        '
        'cbBuyButton
        '
        Me.cbBuyButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbBuyButton.ForeColor = System.Drawing.Color.Red
        Me.cbBuyButton.Location = New System.Drawing.Point(504, 8)
        Me.cbBuyButton.Name = "cbBuyButton"
        Me.cbBuyButton.Size = New System.Drawing.Size(104, 23)
        Me.cbBuyButton.TabIndex = 41
        Me.cbBuyButton.Text = "Buy Button"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtZoneX)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtZoneHeight)
        Me.GroupBox1.Controls.Add(Me.txtZoneY)
        Me.GroupBox1.Controls.Add(Me.txtZoneWidth)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 48)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zone - Coordinates for Selection Box in Pixels"
        '
        'txtZoneX
        '
        Me.txtZoneX.Location = New System.Drawing.Point(140, 20)
        Me.txtZoneX.Name = "txtZoneX"
        Me.txtZoneX.Size = New System.Drawing.Size(44, 20)
        Me.txtZoneX.TabIndex = 26
        Me.txtZoneX.Text = "0"
        Me.txtZoneX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 16)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Upper Left Corner (X,Y)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtZoneHeight
        '
        Me.txtZoneHeight.Location = New System.Drawing.Point(380, 20)
        Me.txtZoneHeight.Name = "txtZoneHeight"
        Me.txtZoneHeight.Size = New System.Drawing.Size(44, 20)
        Me.txtZoneHeight.TabIndex = 31
        Me.txtZoneHeight.Text = "0"
        Me.txtZoneHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtZoneY
        '
        Me.txtZoneY.Location = New System.Drawing.Point(188, 20)
        Me.txtZoneY.Name = "txtZoneY"
        Me.txtZoneY.Size = New System.Drawing.Size(44, 20)
        Me.txtZoneY.TabIndex = 30
        Me.txtZoneY.Text = "0"
        Me.txtZoneY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtZoneWidth
        '
        Me.txtZoneWidth.Location = New System.Drawing.Point(332, 20)
        Me.txtZoneWidth.Name = "txtZoneWidth"
        Me.txtZoneWidth.Size = New System.Drawing.Size(44, 20)
        Me.txtZoneWidth.TabIndex = 27
        Me.txtZoneWidth.Text = "0"
        Me.txtZoneWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(256, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 16)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Width/Height"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxThreaded
        '
        Me.cbxThreaded.Checked = True
        Me.cbxThreaded.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxThreaded.Location = New System.Drawing.Point(8, 36)
        Me.cbxThreaded.Name = "cbxThreaded"
        Me.cbxThreaded.Size = New System.Drawing.Size(152, 24)
        Me.cbxThreaded.TabIndex = 38
        Me.cbxThreaded.Text = "Use Thread Processing"
        '
        'cbProcessZone
        '
        Me.cbProcessZone.BackColor = System.Drawing.SystemColors.Control
        Me.cbProcessZone.Location = New System.Drawing.Point(124, 8)
        Me.cbProcessZone.Name = "cbProcessZone"
        Me.cbProcessZone.Size = New System.Drawing.Size(112, 23)
        Me.cbProcessZone.TabIndex = 37
        Me.cbProcessZone.Text = "Process Zone"
        '
        'cbProcessSelection
        '
        Me.cbProcessSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cbProcessSelection.Location = New System.Drawing.Point(8, 8)
        Me.cbProcessSelection.Name = "cbProcessSelection"
        Me.cbProcessSelection.Size = New System.Drawing.Size(112, 23)
        Me.cbProcessSelection.TabIndex = 35
        Me.cbProcessSelection.Text = "Process Selection"
        '
        'cbProcessFile
        '
        Me.cbProcessFile.BackColor = System.Drawing.SystemColors.Control
        Me.cbProcessFile.Location = New System.Drawing.Point(240, 8)
        Me.cbProcessFile.Name = "cbProcessFile"
        Me.cbProcessFile.Size = New System.Drawing.Size(108, 23)
        Me.cbProcessFile.TabIndex = 36
        Me.cbProcessFile.Text = "Process Entire File"
        '
        'cbAbort
        '
        Me.cbAbort.BackColor = System.Drawing.SystemColors.Control
        Me.cbAbort.Enabled = False
        Me.cbAbort.Location = New System.Drawing.Point(352, 8)
        Me.cbAbort.Name = "cbAbort"
        Me.cbAbort.Size = New System.Drawing.Size(104, 23)
        Me.cbAbort.TabIndex = 34
        Me.cbAbort.Text = "Abort"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.pnlRight)
        Me.pnlBottom.Controls.Add(Me.Splitter1)
        Me.pnlBottom.Controls.Add(Me.pnlLeft)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 116)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(648, 355)
        Me.pnlBottom.TabIndex = 6
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.pnlResults)
        Me.pnlRight.Controls.Add(Me.Splitter2)
        Me.pnlRight.Controls.Add(Me.PropertyGrid1)
        Me.pnlRight.Controls.Add(Me.pnlTop3)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(316, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(332, 355)
        Me.pnlRight.TabIndex = 2
        '
        'pnlResults
        '
        Me.pnlResults.AutoScroll = True
        Me.pnlResults.Controls.Add(Me.PictureBox2)
        Me.pnlResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlResults.Location = New System.Drawing.Point(0, 20)
        Me.pnlResults.Name = "pnlResults"
        Me.pnlResults.Size = New System.Drawing.Size(332, 197)
        Me.pnlResults.TabIndex = 1
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.DarkGray
        Me.Splitter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(0, 217)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(332, 8)
        Me.Splitter2.TabIndex = 3
        Me.Splitter2.TabStop = False
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.CommandsVisibleIfAvailable = True
        Me.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PropertyGrid1.LargeButtons = False
        Me.PropertyGrid1.LineColor = System.Drawing.SystemColors.ScrollBar
        Me.PropertyGrid1.Location = New System.Drawing.Point(0, 225)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.Size = New System.Drawing.Size(332, 130)
        Me.PropertyGrid1.TabIndex = 2
        Me.PropertyGrid1.Text = "PropertyGrid1"
        Me.PropertyGrid1.ViewBackColor = System.Drawing.SystemColors.Window
        Me.PropertyGrid1.ViewForeColor = System.Drawing.SystemColors.WindowText
        '
        'pnlTop3
        '
        Me.pnlTop3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTop3.Controls.Add(Me.Label4)
        Me.pnlTop3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop3.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop3.Name = "pnlTop3"
        Me.pnlTop3.Size = New System.Drawing.Size(332, 20)
        Me.pnlTop3.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(330, 20)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Processed Text Results"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.DarkGray
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter1.Location = New System.Drawing.Point(308, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 355)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.pnlDocument)
        Me.pnlLeft.Controls.Add(Me.pnlTop2)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(308, 355)
        Me.pnlLeft.TabIndex = 0
        '
        'pnlDocument
        '
        Me.pnlDocument.AutoScroll = True
        Me.pnlDocument.Controls.Add(Me.PictureBox1)
        Me.pnlDocument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDocument.Location = New System.Drawing.Point(0, 48)
        Me.pnlDocument.Name = "pnlDocument"
        Me.pnlDocument.Size = New System.Drawing.Size(308, 307)
        Me.pnlDocument.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'pnlTop2
        '
        Me.pnlTop2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTop2.Controls.Add(Me.llAutoSize)
        Me.pnlTop2.Controls.Add(Me.llGetImageFile)
        Me.pnlTop2.Controls.Add(Me.llZomeIn)
        Me.pnlTop2.Controls.Add(Me.llOriginal)
        Me.pnlTop2.Controls.Add(Me.llZoomOut)
        Me.pnlTop2.Controls.Add(Me.Label1)
        Me.pnlTop2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop2.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop2.Name = "pnlTop2"
        Me.pnlTop2.Size = New System.Drawing.Size(308, 48)
        Me.pnlTop2.TabIndex = 0
        '
        'llAutoSize
        '
        Me.llAutoSize.Location = New System.Drawing.Point(136, 24)
        Me.llAutoSize.Name = "llAutoSize"
        Me.llAutoSize.Size = New System.Drawing.Size(52, 16)
        Me.llAutoSize.TabIndex = 17
        Me.llAutoSize.TabStop = True
        Me.llAutoSize.Text = "AutoSize"
        '
        'llGetImageFile
        '
        Me.llGetImageFile.Location = New System.Drawing.Point(4, 24)
        Me.llGetImageFile.Name = "llGetImageFile"
        Me.llGetImageFile.Size = New System.Drawing.Size(80, 16)
        Me.llGetImageFile.TabIndex = 21
        Me.llGetImageFile.TabStop = True
        Me.llGetImageFile.Text = "Get Image File"
        '
        'llZomeIn
        '
        Me.llZomeIn.Location = New System.Drawing.Point(192, 24)
        Me.llZomeIn.Name = "llZomeIn"
        Me.llZomeIn.Size = New System.Drawing.Size(48, 16)
        Me.llZomeIn.TabIndex = 19
        Me.llZomeIn.TabStop = True
        Me.llZomeIn.Text = "Zoom In"
        '
        'llOriginal
        '
        Me.llOriginal.Location = New System.Drawing.Point(88, 24)
        Me.llOriginal.Name = "llOriginal"
        Me.llOriginal.Size = New System.Drawing.Size(44, 16)
        Me.llOriginal.TabIndex = 18
        Me.llOriginal.TabStop = True
        Me.llOriginal.Text = "Original"
        '
        'llZoomOut
        '
        Me.llZoomOut.Location = New System.Drawing.Point(244, 24)
        Me.llZoomOut.Name = "llZoomOut"
        Me.llZoomOut.Size = New System.Drawing.Size(60, 16)
        Me.llZoomOut.TabIndex = 20
        Me.llZoomOut.TabStop = True
        Me.llZoomOut.Text = "Zoom Out"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(306, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Sample Document Image"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FIOCR1
        '
        Me.FIOCR1.Abort = False
        Me.FIOCR1.AnalyzeLowerCaseCharacters = True
        Me.FIOCR1.AnalyzeNumericCharacters = True
        Me.FIOCR1.AnalyzeSpecialCharacters = True
        Me.FIOCR1.BitmapImage = CType(_resources.GetObject("FIOCR1.BitmapImage"), System.Drawing.Bitmap)
        Me.FIOCR1.BitmapImageFile = ""
        Me.FIOCR1.Brightness = 7
        Me.FIOCR1.Deskew = True
        Me.FIOCR1.Despeckle = 1
        Me.FIOCR1.ExtendedPictureBox = Nothing
        Me.FIOCR1.LowerCaseCharacterFile = "LowerCaseCharacters.nn"
        Me.FIOCR1.MaximumCharacters = 5000
        Me.FIOCR1.MaximumHeight = 150
        Me.FIOCR1.MaximumSize = 10000
        Me.FIOCR1.MaximumWidth = 150
        Me.FIOCR1.NumericCharacterFile = "NumericCharacters.nn"
        Me.FIOCR1.OrderID = "Demo"
        Me.FIOCR1.ProductName = "Demo"
        Me.FIOCR1.RegistrationCodes = "Demo"
        Me.FIOCR1.RemoveHorizontal = 0
        Me.FIOCR1.RemoveVertical = 0
        Me.FIOCR1.SpecialCharacterFile = "SpecialCharacters.nn"
        Me.FIOCR1.Statistics = False
        Me.FIOCR1.UpperCaseCharacterFile = "UpperCaseCharacters.nn"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.InitialDirectory = "."
        Me.OpenFileDialog1.RestoreDirectory = True
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 471)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpSample, Me.spbFile})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(648, 22)
        Me.StatusBar1.TabIndex = 7
        Me.StatusBar1.Text = "StatusBar1"
        '
        'sbpSample
        '
        Me.sbpSample.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpSample.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.sbpSample.Text = "Sample Source"
        Me.sbpSample.Width = 92
        '
        'spbFile
        '
        Me.spbFile.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.spbFile.Text = "Use Mouse to select or lasso an area of the document to analyze, then Process.  Te" & _
            "xt results display on the right"
        Me.spbFile.Width = 540
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(648, 493)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.StatusBar1)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "www.textscan.example Sample Source Code  [OCR.Net Component API/SDK]"
        Me.pnlTop.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlResults.ResumeLayout(False)
        Me.pnlTop3.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlDocument.ResumeLayout(False)
        Me.pnlTop2.ResumeLayout(False)
        CType(Me.sbpSample, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spbFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
