Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32
Imports Xunit

' Drives Sample1.Form1 as the program's start shows it, in the output folder's files, with the FIOCR
' replacement, the real tesseract and the host stand-ins of stubs/ (PATH, MONO_HELP_VIEWER).
' File > Exit runs End, which ends the whole process, so it is not run here.
Public Class Form1Tests
    ''' <summary>
    ''' Flags for reflection into non-public instance members of WinForms types, used to reach
    ''' message box text, dialog parts and the protected mouse and link handlers.
    ''' </summary>
    Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>
    ''' The one message expected from Process Selection and Process Zone when no usable zone is set,
    ''' in both threaded and unthreaded runs.
    ''' </summary>
    Const NothingSelected As String = "Nothing selected. Select text with your mouse, and click Process"
    ''' <summary>
    ''' The Buy Now test creates this key under the current user with a BuyURL value and deletes the
    ''' whole subtree in a Finally, so the default-address case must run before the key exists.
    ''' </summary>
    Const BuyKey As String = "SOFTWARE\Digital River\SoftwarePassport\File Innovations\OCR.Net Components\0"
    ''' <summary>
    ''' Passed to the launched helper programs through OCR_STUBS_LOG; WaitForLog reads it, and tests
    ''' that check it delete it first so entries from earlier runs cannot satisfy a check.
    ''' </summary>
    Shared ReadOnly Log As String = Path.Combine(Path.GetTempPath(), "sample1-tests-stubs.log")

    ''' <summary>
    ''' Runs once before any test: moves the current directory to the output folder so the form
    ''' finds its files by relative path, then walks up parent folders until one holds the stubs
    ''' folder.
    ''' </summary>
    Shared Sub New()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim root As String = Environment.CurrentDirectory
        While Not Directory.Exists(Path.Combine(root, "stubs"))
            root = Path.GetDirectoryName(root)
        End While
        Dim stubs As String = Path.Combine(root, "stubs")
        ' The ':' separator is the Unix PATH form; putting stubs first makes programs started by
        ' bare name resolve there before the system ones.
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Path.Combine(stubs, "help-viewer"))
        Environment.SetEnvironmentVariable("OCR_STUBS_LOG", Log)
    End Sub

    ''' <summary>
    ''' One DoEvents after Show lets Load and the first layout, including fitting the picture to its
    ''' pane, finish before a test asserts.
    ''' </summary>
    Private Shared Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Runs the action and closes each message box it opens, returning their texts; onTick runs at
    ' each tick of the timer that watches for them.
    Private Shared Function Messages(action As Action, Optional onTick As Action = Nothing) As List(Of String)
        ' A message box blocks the action in its modal loop, which still pumps messages, so this
        ' UI-thread timer keeps ticking. Each tick reads the private msgbox_text and closes the
        ' box, which lets the action resume.
        Dim texts As New List(Of String)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    If onTick IsNot Nothing Then onTick()
                    ' ToList takes a copy first, because closing a box changes OpenForms while it
                    ' is being enumerated.
                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                        texts.Add(CStr(box.GetType().GetField("msgbox_text", Hidden).GetValue(box)))
                        box.Close()
                    Next
                End Sub
            timer.Start()
            ' Boxes opened after the action returns are not collected, because the Using block
            ' then disposes the timer.
            action()
        End Using
        Return texts
    End Function

    ''' <summary>
    ''' Presses, moves to the midpoint, moves to the end and releases, all by calling the protected
    ''' handlers directly. Example: from (300,110) to (10,60), the middle move is at (155,85).
    ''' </summary>
    Private Shared Sub Drag(box As PictureBox, from As Point, [to] As Point)
        Mouse(box, "OnMouseDown", from)
        Mouse(box, "OnMouseMove", New Point((from.X + [to].X) \ 2, (from.Y + [to].Y) \ 2))
        Mouse(box, "OnMouseMove", [to])
        Mouse(box, "OnMouseUp", [to])
    End Sub

    Private Shared Sub Mouse(box As PictureBox, handler As String, at As Point)
        GetType(Control).GetMethod(handler, Hidden).Invoke(box, New Object() {New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0)})
    End Sub

    ' The sample page is 800 x 560; its lines stand between these heights.
    Private Shared Function Line(form As Form1, top As Integer, bottom As Integer) As Rectangle
        ' Maps page heights to the shown size. At a picture width of 600 the scale is 0.75, so
        ' 155..265 becomes 116..198 after truncation. The rectangle spans the full width minus one
        ' pixel.
        Dim scale As Double = form.PictureBox1.Width / 800.0
        Return Rectangle.FromLTRB(0, CInt(Math.Truncate(top * scale)), form.PictureBox1.Width - 1, CInt(Math.Truncate(bottom * scale)))
    End Function

    ''' <summary>
    ''' True when the picture lies inside the pane and touches it on at least one axis, which is
    ''' what a fit that keeps the aspect ratio produces.
    ''' </summary>
    Private Shared Function Fitted(form As Form1) As Boolean
        Dim shown As Size = form.PictureBox1.Size, pane As Size = form.pnlDocument.Size
        Return shown.Width <= pane.Width AndAlso shown.Height <= pane.Height AndAlso (shown.Width = pane.Width OrElse shown.Height = pane.Height)
    End Function

    ''' <summary>
    ''' Polls up to 100 times at 100 ms, about ten seconds. It returns the log either way, so a
    ''' failed Contains shows what was logged; it returns "" when there is no log.
    ''' </summary>
    Private Shared Function WaitForLog(text As String) As String
        Dim i As Integer = 0
        While i < 100 AndAlso Not (File.Exists(Log) AndAlso File.ReadAllText(Log).Contains(text))
            Thread.Sleep(100)
            i += 1
        End While
        Return If(File.Exists(Log), File.ReadAllText(Log), "")
    End Function

    Private Shared Function OpenThroughDialog(form As Form1, file As String) As List(Of String)
        ' Reads the private fields form, fileNameComboBox and openSaveButton of FileDialog.
        Dim part As Func(Of String, Object) = Function(name) GetType(FileDialog).GetField(name, Hidden).GetValue(form.OpenFileDialog1)
        Dim shown As Integer = 0
        Return Messages(
            Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", Hidden).Invoke(form.llGetImageFile,
                New Object() {New LinkLabelLinkClickedEventArgs(form.llGetImageFile.Links(0))}),
            Sub()
                ' Mono's dialog deadlocks when it closes while it still makes its thumbnails.
                shown += If(CType(part("form"), Form).Visible, 1, 0)
                ' Acts only on the tenth tick on which the dialog is visible, about half a second
                ' at 50 ms. Later ticks pass this check and so never click again.
                If shown <> 10 Then Return
                CType(part("fileNameComboBox"), ComboBox).Text = file
                CType(part("openSaveButton"), Button).PerformClick()
            End Sub)
    End Function

    <Fact>
    Public Sub Start_ShowsTheSamplePageFittedAndTheSettings()
        Using form As Form1 = Start()
            Assert.NotNull(form.PictureBox1.Image)
            Assert.True(Fitted(form))
            ' Precision 0 compares after rounding, so a height of 0.7 times the width matches the
            ' 800 x 560 page.
            Assert.Equal(form.PictureBox1.Width * 0.7, form.PictureBox1.Height, 0)
            Assert.Same(form.FIOCR1, form.PropertyGrid1.SelectedObject)
        End Using
    End Sub

    <Fact>
    Public Sub OpenImage_ThroughTheDialog_ShowsTheChosenImageAndProcessesIt()
        Dim file As String = Path.Combine(Path.GetTempPath(), "sample1-tests-open.png")
        ' A 600 x 200 image, so once fitted its height must be a third of its width.
        Using image As New Bitmap(600, 200), g As Graphics = Graphics.FromImage(image), font As New Font(FontFamily.GenericSansSerif, 40.0F)
            g.Clear(Color.White)
            g.DrawString("Second Page", font, Brushes.Black, 20, 50)
            image.Save(file)
        End Using
        Using form As Form1 = Start()
            Assert.Empty(OpenThroughDialog(form, file))
            Assert.True(Fitted(form))
            Assert.Equal(form.PictureBox1.Width / 3.0, form.PictureBox1.Height, 0)
            ' Unthreaded, the result box opens during the click itself, so Messages catches it.
            form.cbxThreaded.Checked = False
            Assert.Contains("Second", Messages(AddressOf form.cbProcessFile.PerformClick).Single())
        End Using
    End Sub

    <Fact>
    Public Sub Select_WithTheMouse_FillsTheZoneBoxes()
        Using form As Form1 = Start()
            ' Dragging from bottom right to top left must still give a top-left origin: width
            ' 300-10 = 290 and height 110-60 = 50.
            Drag(form.PictureBox1, New Point(300, 110), New Point(10, 60))
            Assert.Equal(New String() {"10", "60", "290", "50"},
                New String() {form.txtZoneX.Text, form.txtZoneY.Text, form.txtZoneWidth.Text, form.txtZoneHeight.Text})
        End Using
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub ProcessSelection_ReadsTheSelectedLine(threaded As Boolean)
        Using form As Form1 = Start()
            form.cbxThreaded.Checked = threaded
            ' The page band 155..265 holds the greeting line and 265..375 holds the invoice line.
            ' Each test asserts that the other band's text is absent.
            Dim area As Rectangle = Line(form, 155, 265)
            Drag(form.PictureBox1, area.Location, New Point(area.Right, area.Bottom))
            Dim text As String = Messages(AddressOf form.cbProcessSelection.PerformClick).Single()
            Assert.Contains("Hello, World! 2026", text)
            Assert.DoesNotContain("Invoice", text)
            Assert.NotNull(form.PictureBox2.Image)
        End Using
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub ProcessZone_ReadsTheZoneTypedInTheBoxes(threaded As Boolean)
        Using form As Form1 = Start()
            form.cbxThreaded.Checked = threaded
            Dim area As Rectangle = Line(form, 265, 375)
            form.txtZoneX.Text = area.X.ToString()
            form.txtZoneY.Text = area.Y.ToString()
            form.txtZoneWidth.Text = area.Width.ToString()
            form.txtZoneHeight.Text = area.Height.ToString()
            Dim text As String = Messages(AddressOf form.cbProcessZone.PerformClick).Single()
            Assert.Contains("Invoice No. 4821", text)
            Assert.DoesNotContain("Hello", text)
        End Using
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub ProcessEntireFile_ReadsThePageAsShown(threaded As Boolean)
        Using form As Form1 = Start()
            form.cbxThreaded.Checked = threaded
            Dim progress As Integer = 0
            ' The tick records the highest progress bar value seen. The test expects a value above
            ' zero only for threaded runs.
            Dim text As String = Messages(AddressOf form.cbProcessFile.PerformClick, Sub() progress = Math.Max(progress, form.ProgressBar1.Value)).Single()
            Assert.Contains("OCR Sample Page", text)
            Assert.Contains("Total: $96.40 (paid)", text)
            Assert.Equal(threaded, progress > 0)
            ' After a run, Process must be enabled again and Abort disabled.
            Assert.True(form.cbProcessFile.Enabled AndAlso Not form.cbAbort.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Abort_CancelsAThreadedRun()
        Using form As Form1 = Start()
            Dim texts As List(Of String) = Messages(AddressOf form.cbProcessFile.PerformClick,
                Sub()
                    ' Aborts once the component has started reporting progress, while Abort is
                    ' still enabled. Only the cancel message may appear, and Count must stay 0.
                    If form.cbAbort.Enabled AndAlso form.FIOCR1.Progress > 0 Then form.cbAbort.PerformClick()
                End Sub)
            Assert.Equal(New String() {"Abort: Process Cancelled."}, texts)
            Assert.Equal(0, form.FIOCR1.Count)
            Assert.True(form.cbProcessFile.Enabled AndAlso Not form.cbAbort.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_ChangedInTheGrid_ApplyToTheNextProcess()
        Using form As Form1 = Start()
            ' Climbs from the selected item to the grid root, then searches two levels down for
            ' the label. Single throws unless exactly one item matches.
            Dim root As GridItem = form.PropertyGrid1.SelectedGridItem
            While root.Parent IsNot Nothing
                root = root.Parent
            End While
            Dim numeric As GridItem = root.GridItems.Cast(Of GridItem)().SelectMany(Function(c) c.GridItems.Cast(Of GridItem)()) _
                .Single(Function(item) item.Label = "AnalyzeNumericCharacters")
            ' Sets the value through the grid's descriptor on its selected object, so the change
            ' takes the same path as an edit in the grid.
            numeric.PropertyDescriptor.SetValue(form.PropertyGrid1.SelectedObject, False)
            form.cbxThreaded.Checked = False
            Dim text As String = Messages(AddressOf form.cbProcessFile.PerformClick).Single()
            Assert.Contains("Invoice", text)
            ' With numeric analysis off, the recognised text must hold no digit at all.
            Assert.False(text.Any(AddressOf Char.IsDigit), text)
        End Using
    End Sub

    <Fact>
    Public Sub View_OriginalFittedZoomInZoomOut()
        Using form As Form1 = Start()
            form.mnuOriginalSize.PerformClick()
            Assert.Equal(New Size(800, 560), form.PictureBox1.Size)
            form.mnuAutoScaleSize.PerformClick()
            Dim fittedWidth As Integer = form.PictureBox1.Width
            Assert.True(Fitted(form))
            form.mnuZoomIn.PerformClick()
            ' Zoom In adds 200 to the width and keeps the 0.7 ratio. Two Zoom Outs from fitted+200
            ' therefore give fitted-200.
            Assert.Equal(fittedWidth + 200, form.PictureBox1.Width)
            Assert.Equal((fittedWidth + 200) * 0.7, form.PictureBox1.Height, 0)
            form.mnuZoomOut.PerformClick()
            form.mnuZoomOut.PerformClick()
            Assert.Equal(fittedWidth - 200, form.PictureBox1.Width)
        End Using
    End Sub

    <Fact>
    Public Sub Resize_SplitsThePanesAndFitsTheImage()
        Using form As Form1 = Start()
            form.Width = 1000
            Application.DoEvents()
            ' At a form width of 1000, the left pane takes 500 minus the splitter and the grid
            ' takes half the right pane's height.
            Assert.Equal(500 - form.Splitter1.Width, form.pnlLeft.Width)
            Assert.Equal(CInt(form.pnlRight.Height * 0.5), form.PropertyGrid1.Height)
            Assert.True(Fitted(form))
        End Using
    End Sub

    <Fact>
    Public Sub Help_OpensBothDocumentsInTheHelpViewer()
        ' Clears old entries so WaitForLog only sees this test's launches.
        File.Delete(Log)
        Using form As Form1 = Start()
            form.mnuHelp.PerformClick()
            Assert.Contains("help-viewer OCR_Developers_Guide.doc found", WaitForLog("OCR_Developers_Guide.doc"))
            form.mnuHelp2.PerformClick()
            Assert.Contains("help-viewer OCR_Help.chm found", WaitForLog("OCR_Help.chm"))
        End Using
    End Sub

    <Fact>
    Public Sub BuyNow_OpensTheStoreAddress_FromTheRegistryWhenSet()
        File.Delete(Log)
        Using form As Form1 = Start()
            form.mnuBuyNow.PerformClick()
            ' Without the registry key, the built-in store address is expected.
            Assert.Contains("IExplore.exe http://www.regnow.com/softsell/nph-softsell.cgi?item=15210-1", WaitForLog("regnow"))
            ' CreateSubKey opens the key if it already exists, so the value is always set before
            ' the button click.
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(BuyKey)
                key.SetValue("BuyURL", "http://localhost/buy-test")
            End Using
            Try
                form.cbBuyButton.PerformClick()
                Assert.Contains("IExplore.exe http://localhost/buy-test", WaitForLog("buy-test"))
            Finally
                Registry.CurrentUser.DeleteSubKeyTree(BuyKey)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub About_ShowsAboutRtfAndCloses()
        Using form As Form1 = Start()
            Dim shown As String = Nothing
            Messages(AddressOf form.mnuAbout.PerformClick,
                Sub()
                    ' About is found through OpenForms on a tick. Its text is recorded and Close
                    ' is clicked, after which no About form may remain open.
                    Dim about As About = Application.OpenForms.OfType(Of About)().FirstOrDefault()
                    If about IsNot Nothing AndAlso about.Visible Then
                        shown = about.txtAbout.Text
                        about.cbClose.PerformClick()
                    End If
                End Sub)
            Assert.StartsWith("OCR Sample", shown)
            Assert.Empty(Application.OpenForms.OfType(Of About)())
        End Using
    End Sub

    <Fact>
    Public Sub Errors_NothingSelected_ZoneNotANumber_FileNotAnImage()
        Dim notAnImage As String = Path.Combine(Path.GetTempPath(), "sample1-tests-not-an-image.png")
        ' The file has an image extension but text content, so loading it must fail.
        File.WriteAllText(notAnImage, "not an image")
        Using form As Form1 = Start()
            For Each threaded As Boolean In New Boolean() {True, False}
                form.cbxThreaded.Checked = threaded
                Assert.Equal(New String() {NothingSelected}, Messages(AddressOf form.cbProcessSelection.PerformClick))
                ' A non-number width must give the same nothing-selected message as no selection.
                form.txtZoneWidth.Text = "wide"
                Assert.Equal(New String() {NothingSelected}, Messages(AddressOf form.cbProcessZone.PerformClick))
            Next
            ' Keeps the current image so the test can check that a failed open leaves it in place.
            Dim before As Image = form.PictureBox1.Image
            Assert.StartsWith("Error opening file. ", OpenThroughDialog(form, notAnImage).Single())
            Assert.Same(before, form.PictureBox1.Image)
        End Using
    End Sub
End Class
