' Main window of an OCR sample that loads an image, lets the user pick a region or use the whole
' file, and shows the recognised text and a result image. Each process button runs either a
' blocking call to FIOCR1.Process or a threaded variant. The threaded variant starts
' FIOCR1.Process_Start and polls the returned thread while keeping the UI alive. The form-level
' fields myFileName, myThread and myAbort are shared by the load, process and abort paths. Zone
' and file processing always reload the image from myFileName, while selection processing copies
' what the picture box currently shows.
Imports Microsoft.Win32

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The picture box is attached to FIOCR1 before anything else, because the next line loads the
    ''' default file through FIOCR1.PictureBox. The property grid then edits the OCR component
    ''' directly, so settings changed there apply to the next run.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FIOCR1.ExtendedPictureBox = PictureBox1
        FIOCR1.PictureBox.LoadPictureBox(myFileName)
        PropertyGrid1.SelectedObject = Me.FIOCR1
        Me.ResizeForm()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        End
    End Sub

    ''' <summary>
    ''' The threaded checkbox is read at click time, so each run picks its mode independently; the
    ''' other two process buttons follow the same pattern.
    ''' </summary>
    Private Sub cbProcessSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbProcessSelection.Click
        If (cbxThreaded.Checked) Then
            Process_Selection_Threaded()
        Else
            Process_Selection()
        End If
    End Sub

    Private Sub cbProcessZone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbProcessZone.Click
        If (cbxThreaded.Checked) Then
            Process_Zone_Threaded()
        Else
            Process_Zone()
        End If
    End Sub

    Private Sub cbProcessFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbProcessFile.Click
        If (cbxThreaded.Checked) Then
            Process_File_Threaded()
        Else
            Process_File()
        End If
    End Sub

    Private Sub cbAbort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAbort.Click
        Process_Abort()
    End Sub

    ''' <summary>
    ''' Process buttons and Abort are always in opposite states. EnableButtons(False) greys out the
    ''' three process buttons and enables Abort for the duration of a threaded run.
    ''' </summary>
    Private Sub EnableButtons(ByVal Enable As Boolean)
        cbProcessSelection.Enabled = Enable
        cbProcessZone.Enabled = Enable
        cbProcessFile.Enabled = Enable
        cbAbort.Enabled = Not Enable
    End Sub

    Private Sub llGetImageFile_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llGetImageFile.LinkClicked
        OpenImageFile()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        OpenImageFile()
    End Sub

    ''' <summary>
    ''' myFileName changes only after the load succeeds. If loading throws, the previous name is
    ''' kept, so zone and file processing keep reloading the last good image.
    ''' </summary>
    Private Sub OpenImageFile()
        Try
            If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
                FIOCR1.PictureBox.LoadPictureBox(OpenFileDialog1.FileName)
                myFileName = OpenFileDialog1.FileName
                ResizeForm()
            End If
        Catch ex As Exception
            MsgBox("Error opening file. " & ex.Message)
        End Try
    End Sub
    Private Sub mnuBuyNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBuyNow.Click
        BuyNow()
    End Sub
    Private Sub cbBuyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbBuyButton.Click
        BuyNow()
    End Sub
    ''' <summary>
    ''' The store address is looked up under LocalMachine first, then CurrentUser, and the built-in
    ''' address is used only when neither key holds a BuyURL value. The key is closed right after
    ''' reading, whichever hive it came from.
    ''' </summary>
    Private Sub BuyNow()
        Dim RK As RegistryKey
        Dim SubKeyName As String = "SOFTWARE\\Digital River\\SoftwarePassport\\File Innovations\\OCR.Net Components\\0"
        Dim StoreURL As String = Nothing

        RK = Registry.LocalMachine.OpenSubKey(SubKeyName)
        If (RK Is Nothing) Then RK = Registry.CurrentUser.OpenSubKey(SubKeyName)
        If (Not (RK Is Nothing)) Then StoreURL = RK.GetValue("BuyURL")
        If (Not (RK Is Nothing)) Then RK.Close()

        If (StoreURL = Nothing) Then
            StoreURL = "http://www.regnow.com/softsell/nph-softsell.cgi?item=15210-1"
        End If
        System.Diagnostics.Process.Start("IExplore.exe", StoreURL)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ' Help file names are relative, so they resolve against the process's current directory.
        Help.ShowHelp(Me, "OCR_Developers_Guide.doc")
    End Sub

    Private Sub mnuHelp2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp2.Click
        Help.ShowHelp(Me, "OCR_Help.chm")
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim myAboutForm As New About()
        myAboutForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The default image is a relative path that Form1_Load opens at startup; after that it is
    ''' replaced on each successful open.
    ''' </summary>
    Dim myFileName As String = "Sample1.TIF"
    ''' <summary>
    ''' Holds the worker returned by Process_Start so that Process_Abort can stop the current
    ''' threaded run.
    ''' </summary>
    Dim myThread As System.Threading.Thread
    ''' <summary>
    ''' Reset at the start of every threaded run and set by Process_Abort, so the result message can
    ''' tell a cancel from an empty result.
    ''' </summary>
    Dim myAbort As Boolean = False

    Private Sub Process_Selection_Threaded()
        Try
            myAbort = False
            ProgressBar1.Value = 0
            EnableButtons(False)
            ' Copies what the picture box currently shows, including any zoom or scaling, so
            ' recognition runs on that copy rather than on the file.
            FIOCR1.BitmapImage = FIOCR1.PictureBox.Copy()
            myThread = FIOCR1.Process_Start

            ' Busy-waits on the UI thread. DoEvents keeps Abort and repainting responsive, and
            ' each pass copies FIOCR1.Progress into the bar.
            While (myThread.IsAlive)
                Application.DoEvents()
                ProgressBar1.Value = FIOCR1.Progress
                Cursor.Current = Cursors.WaitCursor
            End While
            If (FIOCR1.ThreadError) Then
                MsgBox("Nothing selected. Select text with your mouse, and click Process")
                ' Exit Sub inside Try still runs the Finally block, so the buttons and cursor are
                ' restored on this path too.
                Exit Sub
            End If
            PictureBox2.Image = FIOCR1.DemoResults
            ' The abort check comes before the Count check, so a cancelled run reports the cancel
            ' even if no text was found.
            If (myAbort) Then
                MsgBox("Abort: Process Cancelled.")
            ElseIf (FIOCR1.Count = 0) Then
                MsgBox("Nothing selected. Select text with your mouse, and click Process")
            Else
                MsgBox(FIOCR1.Text)
            End If
        Catch ex As System.Exception
            MsgBox("Nothing selected. Select text with your mouse, and click Process")
        Finally
            EnableButtons(True)
            Cursor.Current = Cursors.Arrow
        End Try
    End Sub

    Private Sub Process_Zone_Threaded()
        Dim myWidth = PictureBox1.Width
        Dim myHeight = PictureBox1.Height
        Try
            myAbort = False
            ProgressBar1.Value = 0
            EnableButtons(False)
            ' The image is reloaded from disk and scaled to PictureBox1's size before the region
            ' is set. The coordinates come from PictureBox1_MouseUp reading FIOCR1.PictureBox.
            FIOCR1.LoadPictureBox(myFileName)
            FIOCR1.PictureBox.ScaleImage(myWidth, myHeight)
            ' Non-numeric or empty zone text makes Convert.ToInt32 throw, and the Catch reports it
            ' as "Nothing selected".
            FIOCR1.SetRegion(Convert.ToInt32(txtZoneX.Text), Convert.ToInt32(txtZoneY.Text), Convert.ToInt32(txtZoneWidth.Text), Convert.ToInt32(txtZoneHeight.Text))

            myThread = FIOCR1.Process_Start

            While (myThread.IsAlive)
                Application.DoEvents()
                ProgressBar1.Value = FIOCR1.Progress
                Cursor.Current = Cursors.WaitCursor
            End While
            If (FIOCR1.ThreadError) Then
                MsgBox("Nothing selected. Select text with your mouse, and click Process")
                Exit Sub
            End If

            PictureBox2.Image = FIOCR1.DemoResults
            If (myAbort) Then
                MsgBox("Abort: Process Cancelled.")
            ElseIf (FIOCR1.Count = 0) Then
                MsgBox("Nothing selected. Select text with your mouse, and click Process")
            Else
                MsgBox(FIOCR1.Text)
            End If
        Catch ex As System.Exception
            MsgBox("Nothing selected. Select text with your mouse, and click Process")
        Finally
            EnableButtons(True)
            Cursor.Current = Cursors.Arrow
        End Try
    End Sub

    Private Sub Process_File_Threaded()
        Dim myWidth = PictureBox1.Width
        Dim myHeight = PictureBox1.Height
        Try
            myAbort = False
            ProgressBar1.Value = 0
            EnableButtons(False)
            FIOCR1.LoadPictureBox(myFileName)
            FIOCR1.PictureBox.ScaleImage(myWidth, myHeight)
            myThread = FIOCR1.Process_Start

            While (myThread.IsAlive)
                Application.DoEvents()
                ProgressBar1.Value = FIOCR1.Progress
                Cursor.Current = Cursors.WaitCursor
            End While
            If (FIOCR1.ThreadError) Then
                MsgBox("Nothing selected. Select text with your mouse, and click Process")
                Exit Sub
            End If

            PictureBox2.Image = FIOCR1.DemoResults
            If (myAbort) Then
                MsgBox("Abort: Process Cancelled.")
            ElseIf (FIOCR1.Count = 0) Then
                MsgBox("Nothing selected. Select text with your mouse, and click Process")
            Else
                MsgBox(FIOCR1.Text)
            End If
        Catch ex As System.Exception
            ' Unlike the selection and zone paths, any failure here is reported with the exception
            ' text as a file error.
            MsgBox("Error opening file. " & ex.Message)
        Finally
            EnableButtons(True)
            Cursor.Current = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' myAbort is set only if Process_Abort returns without throwing. Any exception is
    ''' swallowed. The buttons stay disabled until the threaded method's loop ends and its
    ''' Finally block re-enables them.
    ''' </summary>
    Private Sub Process_Abort()
        Try
            FIOCR1.Process_Abort(myThread)
            myAbort = True
        Catch ex As Exception
        Finally
            Cursor.Current = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the progress bar stays at 0 and Abort, which is still disabled,
    ''' cannot interrupt it. Any exception is shown as "Nothing selected".
    ''' </summary>
    Private Sub Process_Selection()
        Cursor.Current = Cursors.WaitCursor
        ProgressBar1.Value = 0
        Try
            FIOCR1.BitmapImage = FIOCR1.PictureBox.Copy()
            FIOCR1.Process()
            PictureBox2.Image = FIOCR1.DemoResults
            MsgBox(FIOCR1.Text)
        Catch ex As System.Exception
            MsgBox("Nothing selected. Select text with your mouse, and click Process")
        Finally
            Cursor.Current = Cursors.Arrow
        End Try
    End Sub

    Private Sub Process_Zone()
        Dim myWidth = PictureBox1.Width
        Dim myHeight = PictureBox1.Height
        ProgressBar1.Value = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            FIOCR1.LoadPictureBox(myFileName)
            FIOCR1.PictureBox.ScaleImage(myWidth, myHeight)
            FIOCR1.SetRegion(Convert.ToInt32(txtZoneX.Text), Convert.ToInt32(txtZoneY.Text), Convert.ToInt32(txtZoneWidth.Text), Convert.ToInt32(txtZoneHeight.Text))
            ' Lets pending messages such as the wait cursor and repaints be handled before the
            ' blocking Process call freezes the window.
            Application.DoEvents()
            FIOCR1.Process()
            PictureBox2.Image = FIOCR1.DemoResults
            MsgBox(FIOCR1.Text)
        Catch ex As System.Exception
            MsgBox("Nothing selected. Select text with your mouse, and click Process")
        Finally
            Cursor.Current = Cursors.Arrow
        End Try
    End Sub

    Private Sub Process_File()
        Dim myWidth = PictureBox1.Width
        Dim myHeight = PictureBox1.Height
        Cursor.Current = Cursors.WaitCursor
        ProgressBar1.Value = 0
        Try
            FIOCR1.LoadPictureBox(myFileName)
            FIOCR1.PictureBox.ScaleImage(myWidth, myHeight)
            Application.DoEvents()
            FIOCR1.Process()
            PictureBox2.Image = FIOCR1.DemoResults
            MsgBox(FIOCR1.Text)
        Catch ex As System.Exception
            MsgBox("Error opening file. " & ex.Message)
        Finally
            Cursor.Current = Cursors.Arrow
        End Try
    End Sub

#Region "Picture Control Functions"

    ''' <summary>
    ''' Copies the selection that FIOCR1.PictureBox tracks into the zone text boxes, so Process Zone
    ''' can reuse the last mouse selection or a hand-edited one.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        txtZoneX.Text = FIOCR1.PictureBox.X.ToString
        txtZoneY.Text = FIOCR1.PictureBox.Y.ToString
        txtZoneWidth.Text = FIOCR1.PictureBox.Width.ToString
        txtZoneHeight.Text = FIOCR1.PictureBox.Height.ToString
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ResizeForm()
    End Sub

    ''' <summary>
    ''' The left panel gets half the form width minus the splitter; with a 1000-pixel form and a
    ''' 4-pixel splitter it becomes 496. The property grid takes half of the right panel's height,
    ''' and the image is refitted to pnlDocument when a picture box is attached.
    ''' </summary>
    Private Sub ResizeForm()
        pnlLeft.Width = Me.Width * (0.5) - Splitter1.Width
        PropertyGrid1.Height = pnlRight.Height * (0.5)
        If (Not (FIOCR1.PictureBox Is Nothing)) Then
            FIOCR1.PictureBox.ScaleImage(pnlDocument.Width, pnlDocument.Height)
        End If
    End Sub

    ''' <summary>
    ''' The link label and the menu item below it do the same thing; the zoom and auto-size pairs
    ''' that follow are duplicated in the same way.
    ''' </summary>
    Private Sub llOriginal_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llOriginal.LinkClicked
        FIOCR1.PictureBox.ScaleImageOriginalSize()
    End Sub

    Private Sub mnuOriginalSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOriginalSize.Click
        FIOCR1.PictureBox.ScaleImageOriginalSize()
    End Sub

    Private Sub llAutoSize_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llAutoSize.LinkClicked
        FIOCR1.PictureBox.ScaleImage(pnlDocument.Width, pnlDocument.Height)
    End Sub

    Private Sub mnuAutoScaleSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutoScaleSize.Click
        FIOCR1.PictureBox.ScaleImage(pnlDocument.Width, pnlDocument.Height)
    End Sub

    Private Sub llZomeIn_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llZomeIn.LinkClicked
        ' Zoom in and zoom out pass the same magnitude with opposite signs.
        FIOCR1.PictureBox.Zoom(200)
    End Sub

    Private Sub mnuZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomIn.Click
        FIOCR1.PictureBox.Zoom(200)
    End Sub

    Private Sub llZoomOut_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llZoomOut.LinkClicked
        FIOCR1.PictureBox.Zoom(-200)
    End Sub

    Private Sub mnuZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomOut.Click
        FIOCR1.PictureBox.Zoom(-200)
    End Sub

#End Region

End Class
