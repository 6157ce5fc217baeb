using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

namespace CSharp.Tests
{
    // Drives CSharp.Form1 as Main starts it, in the output folder's files, with the FIOCR
    // replacement, the real tesseract and the host stand-ins of stubs/ (PATH, MONO_HELP_VIEWER).
    public class Form1Tests
    {
        const BindingFlags Hidden = BindingFlags.NonPublic | BindingFlags.Instance;
        const string NothingSelected = "Nothing selected. Select text with your mouse, and click Process";
        const string BuyKey = @"SOFTWARE\Digital River\SoftwarePassport\File Innovations\OCR.Net Components\0";
        static readonly string Log = Path.Combine(Path.GetTempPath(), "csharp-tests-stubs.log");

        static Form1Tests()
        {
            Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory;
            string root = Environment.CurrentDirectory;
            while (!Directory.Exists(Path.Combine(root, "stubs")))
                root = Path.GetDirectoryName(root);
            string stubs = Path.Combine(root, "stubs");
            Environment.SetEnvironmentVariable("PATH", stubs + ":" + Environment.GetEnvironmentVariable("PATH"));
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Path.Combine(stubs, "help-viewer"));
            Environment.SetEnvironmentVariable("OCR_STUBS_LOG", Log);
        }

        static Form1 Start()
        {
            Form1 form = new Form1();
            form.Show();
            Application.DoEvents();
            return form;
        }

        static FIOCR.FIOCR Component(Form1 form) => (FIOCR.FIOCR)form.PropertyGrid1.SelectedObject;

        // Runs the action and closes each message box it opens, returning their texts; onTick runs
        // at each tick of the timer that watches for them.
        static List<string> Messages(Action action, Action onTick = null)
        {
            List<string> texts = new List<string>();
            using (System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 50 })
            {
                timer.Tick += (sender, e) =>
                {
                    onTick?.Invoke();
                    foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                    {
                        texts.Add((string)box.GetType().GetField("msgbox_text", Hidden).GetValue(box));
                        box.Close();
                    }
                };
                timer.Start();
                action();
            }
            return texts;
        }

        static void Drag(PictureBox box, Point from, Point to)
        {
            Mouse(box, "OnMouseDown", from);
            Mouse(box, "OnMouseMove", new Point((from.X + to.X) / 2, (from.Y + to.Y) / 2));
            Mouse(box, "OnMouseMove", to);
            Mouse(box, "OnMouseUp", to);
        }

        static void Mouse(PictureBox box, string handler, Point at) =>
            typeof(Control).GetMethod(handler, Hidden).Invoke(box, new object[] { new MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0) });

        // The sample page is 800 x 560; its lines stand between these heights.
        static Rectangle Line(Form1 form, int top, int bottom)
        {
            double scale = form.PictureBox1.Width / 800.0;
            return Rectangle.FromLTRB(0, (int)(top * scale), form.PictureBox1.Width - 1, (int)(bottom * scale));
        }

        static bool Fitted(Form1 form)
        {
            Size shown = form.PictureBox1.Size, pane = form.pnlDocument.Size;
            return shown.Width <= pane.Width && shown.Height <= pane.Height && (shown.Width == pane.Width || shown.Height == pane.Height);
        }

        static string WaitForLog(string line)
        {
            for (int i = 0; i < 100 && !(File.Exists(Log) && File.ReadAllText(Log).Contains(line)); i++)
                Thread.Sleep(100);
            return File.Exists(Log) ? File.ReadAllText(Log) : "";
        }

        static List<string> OpenThroughDialog(Form1 form, string file)
        {
            OpenFileDialog dialog = (OpenFileDialog)typeof(Form1).GetField("openFileDialog1", Hidden).GetValue(form);
            Func<string, object> part = name => typeof(FileDialog).GetField(name, Hidden).GetValue(dialog);
            int shown = 0;
            return Messages(
                () => typeof(LinkLabel).GetMethod("OnLinkClicked", Hidden).Invoke(form.llGetImageFile,
                    new object[] { new LinkLabelLinkClickedEventArgs(form.llGetImageFile.Links[0]) }),
                () =>
                {
                    // Mono's dialog deadlocks when it closes while it still makes its thumbnails.
                    if (!((Form)part("form")).Visible || ++shown < 10)
                        return;
                    ((ComboBox)part("fileNameComboBox")).Text = file;
                    ((Button)part("openSaveButton")).PerformClick();
                });
        }

        [Fact]
        public void Start_ShowsTheSamplePageFittedAndTheSettings()
        {
            using (Form1 form = Start())
            {
                Assert.NotNull(form.PictureBox1.Image);
                Assert.True(Fitted(form));
                Assert.Equal(form.PictureBox1.Width * 0.7, form.PictureBox1.Height, 0);
                Assert.IsType<FIOCR.FIOCR>(form.PropertyGrid1.SelectedObject);
            }
        }

        [Fact]
        public void OpenImage_ThroughTheDialog_ShowsTheChosenImageAndProcessesIt()
        {
            string file = Path.Combine(Path.GetTempPath(), "csharp-tests-open.png");
            using (Bitmap image = new Bitmap(600, 200))
            using (Graphics g = Graphics.FromImage(image))
            using (Font font = new Font(FontFamily.GenericSansSerif, 40f))
            {
                g.Clear(Color.White);
                g.DrawString("Second Page", font, Brushes.Black, 20, 50);
                image.Save(file);
            }
            using (Form1 form = Start())
            {
                Assert.Empty(OpenThroughDialog(form, file));
                Assert.True(Fitted(form));
                Assert.Equal(form.PictureBox1.Width / 3.0, form.PictureBox1.Height, 0);
                form.cbxThreaded.Checked = false;
                Assert.Contains("Second", Messages(form.cbProcessFile.PerformClick).Single());
            }
        }

        [Fact]
        public void Select_WithTheMouse_FillsTheZoneBoxes()
        {
            using (Form1 form = Start())
            {
                Drag(form.PictureBox1, new Point(300, 110), new Point(10, 60));
                Assert.Equal(new[] { "10", "60", "290", "50" },
                    new[] { form.txtZoneX.Text, form.txtZoneY.Text, form.txtZoneWidth.Text, form.txtZoneHeight.Text });
            }
        }

        [Theory, InlineData(true), InlineData(false)]
        public void ProcessSelection_ReadsTheSelectedLine(bool threaded)
        {
            using (Form1 form = Start())
            {
                form.cbxThreaded.Checked = threaded;
                Rectangle line = Line(form, 155, 265);
                Drag(form.PictureBox1, line.Location, new Point(line.Right, line.Bottom));
                string text = Messages(form.cbProcessSelection.PerformClick).Single();
                Assert.Contains("Hello, World! 2026", text);
                Assert.DoesNotContain("Invoice", text);
                Assert.NotNull(form.PictureBox2.Image);
            }
        }

        [Theory, InlineData(true), InlineData(false)]
        public void ProcessZone_ReadsTheZoneTypedInTheBoxes(bool threaded)
        {
            using (Form1 form = Start())
            {
                form.cbxThreaded.Checked = threaded;
                Rectangle line = Line(form, 265, 375);
                form.txtZoneX.Text = line.X.ToString();
                form.txtZoneY.Text = line.Y.ToString();
                form.txtZoneWidth.Text = line.Width.ToString();
                form.txtZoneHeight.Text = line.Height.ToString();
                string text = Messages(form.cbProcessZone.PerformClick).Single();
                Assert.Contains("Invoice No. 4821", text);
                Assert.DoesNotContain("Hello", text);
            }
        }

        [Theory, InlineData(true), InlineData(false)]
        public void ProcessEntireFile_ReadsThePageAsShown(bool threaded)
        {
            using (Form1 form = Start())
            {
                form.cbxThreaded.Checked = threaded;
                int progress = 0;
                string text = Messages(form.cbProcessFile.PerformClick, () => progress = Math.Max(progress, form.ProgressBar1.Value)).Single();
                Assert.Contains("OCR Sample Page", text);
                Assert.Contains("Total: $96.40 (paid)", text);
                Assert.Equal(threaded, progress > 0);
                Assert.True(form.cbProcessFile.Enabled && !form.cbAbort.Enabled);
            }
        }

        [Fact]
        public void Abort_CancelsAThreadedRun()
        {
            using (Form1 form = Start())
            {
                List<string> texts = Messages(form.cbProcessFile.PerformClick, () =>
                {
                    if (form.cbAbort.Enabled && Component(form).Progress > 0)
                        form.cbAbort.PerformClick();
                });
                Assert.Equal(new[] { "Abort: Process Cancelled." }, texts);
                Assert.Equal(0, Component(form).Count);
                Assert.True(form.cbProcessFile.Enabled && !form.cbAbort.Enabled);
            }
        }

        [Fact]
        public void Settings_ChangedInTheGrid_ApplyToTheNextProcess()
        {
            using (Form1 form = Start())
            {
                GridItem root = form.PropertyGrid1.SelectedGridItem;
                while (root.Parent != null)
                    root = root.Parent;
                GridItem numeric = root.GridItems.Cast<GridItem>().SelectMany(c => c.GridItems.Cast<GridItem>())
                    .Single(item => item.Label == "AnalyzeNumericCharacters");
                numeric.PropertyDescriptor.SetValue(form.PropertyGrid1.SelectedObject, false);
                form.cbxThreaded.Checked = false;
                string text = Messages(form.cbProcessFile.PerformClick).Single();
                Assert.Contains("Invoice", text);
                Assert.DoesNotContain(text, char.IsDigit);
            }
        }

        [Fact]
        public void View_OriginalFittedZoomInZoomOut()
        {
            using (Form1 form = Start())
            {
                form.mnuOriginalSize.PerformClick();
                Assert.Equal(new Size(800, 560), form.PictureBox1.Size);
                form.mnuAutoScaleSize.PerformClick();
                int fitted = form.PictureBox1.Width;
                Assert.True(Fitted(form));
                form.mnuZoomIn.PerformClick();
                Assert.Equal(fitted + 200, form.PictureBox1.Width);
                Assert.Equal(Math.Round((fitted + 200) * 0.7), form.PictureBox1.Height, 0);
                form.mnuZoomOut.PerformClick();
                form.mnuZoomOut.PerformClick();
                Assert.Equal(fitted - 200, form.PictureBox1.Width);
            }
        }

        [Fact]
        public void Resize_SplitsThePanesAndFitsTheImage()
        {
            using (Form1 form = Start())
            {
                form.Width = 1000;
                Application.DoEvents();
                Assert.Equal(500 - (form.pnlRight.Left - form.pnlLeft.Right), form.pnlLeft.Width);
                Assert.Equal(Convert.ToInt32(form.pnlRight.Height * 0.5f), form.PropertyGrid1.Height);
                Assert.True(Fitted(form));
            }
        }

        [Fact]
        public void Help_OpensBothDocumentsInTheHelpViewer()
        {
            File.Delete(Log);
            using (Form1 form = Start())
            {
                form.mnuHelp.PerformClick();
                Assert.Contains("help-viewer OCR_Developers_Guide.doc found", WaitForLog("OCR_Developers_Guide.doc"));
                form.mnuHelp2.PerformClick();
                Assert.Contains("help-viewer OCR_Help.chm found", WaitForLog("OCR_Help.chm"));
            }
        }

        [Fact]
        public void BuyNow_OpensTheStoreAddress_FromTheRegistryWhenSet()
        {
            File.Delete(Log);
            using (Form1 form = Start())
            {
                form.mnuBuyNow.PerformClick();
                Assert.Contains("IExplore.exe http://www.regnow.com/softsell/nph-softsell.cgi?item=15210-1",
                    WaitForLog("regnow"));
                using (RegistryKey key = Registry.CurrentUser.CreateSubKey(BuyKey))
                    key.SetValue("BuyURL", "http://localhost/buy-test");
                try
                {
                    form.cbBuyButton.PerformClick();
                    Assert.Contains("IExplore.exe http://localhost/buy-test", WaitForLog("buy-test"));
                }
                finally
                {
                    Registry.CurrentUser.DeleteSubKeyTree(BuyKey);
                }
            }
        }

        [Fact]
        public void About_ShowsAboutRtfAndCloses()
        {
            using (Form1 form = Start())
            {
                string shown = null;
                Messages(form.mnuAbout.PerformClick, () =>
                {
                    About about = Application.OpenForms.OfType<About>().FirstOrDefault();
                    if (about != null && about.Visible)
                    {
                        shown = about.txtAbout.Text;
                        about.cbClose.PerformClick();
                    }
                });
                Assert.StartsWith("OCR Sample", shown);
                Assert.Empty(Application.OpenForms.OfType<About>());
            }
        }

        [Fact]
        public void Exit_ClosesTheForm()
        {
            Form1 form = Start();
            form.mnuExit.PerformClick();
            Assert.True(form.IsDisposed);
        }

        [Fact]
        public void Errors_NothingSelected_ZoneNotANumber_FileNotAnImage_OpenedFileGone()
        {
            string notAnImage = Path.Combine(Path.GetTempPath(), "csharp-tests-not-an-image.png");
            File.WriteAllText(notAnImage, "not an image");
            using (Form1 form = Start())
            {
                foreach (bool threaded in new[] { true, false })
                {
                    form.cbxThreaded.Checked = threaded;
                    Assert.Equal(new[] { NothingSelected }, Messages(form.cbProcessSelection.PerformClick));
                    form.txtZoneWidth.Text = "wide";
                    Assert.Equal(new[] { NothingSelected }, Messages(form.cbProcessZone.PerformClick));
                }
                Image before = form.PictureBox1.Image;
                Assert.StartsWith("Error opening file. ", OpenThroughDialog(form, notAnImage).Single());
                Assert.Same(before, form.PictureBox1.Image);

                string gone = Path.Combine(Path.GetTempPath(), "csharp-tests-gone.tif");
                File.Copy("Sample1.TIF", gone, true);
                Assert.Empty(OpenThroughDialog(form, gone));
                File.Delete(gone);
                form.cbxThreaded.Checked = false;
                Assert.StartsWith("Error opening file. ", Messages(form.cbProcessFile.PerformClick).Single());
                Assert.Equal(Cursors.Arrow, Cursor.Current);
            }
        }
    }
}
