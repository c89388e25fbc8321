''' <summary>
''' Drives Form1 as a user would: each test gets a shown window and its own folder, in/ and out/.
''' </summary>
Public Class Form1Tests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance of this class for each test and calls Dispose after it, so every
    ''' test gets its own Form1 and its own random folder under the temp path.
    ''' </summary>
    Private ReadOnly F As New Form1()
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly InDir As String = Path.Combine(Work, "in")
    Private ReadOnly OutDir As String = Path.Combine(Work, "out")

    Public Sub New()
        Directory.CreateDirectory(InDir)
        Directory.CreateDirectory(OutDir)
        ' Showing the form and pumping messages lets its Load handling run before any test reads a
        ' control, which StartFillsTheChoices depends on.
        F.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the form asks a question (see ClosingAnsweredCancelKeepsTheWindowOpen);
        ' answering it OK lets Close go through before the work folder is removed.
        Answer(DialogResult.OK)
        F.Close()
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>Answers the message boxes and dialogs that open over Form1, in turn.</summary>
    Private Sub Answer(ParamArray results() As DialogResult)
        ' Answers are used in the order given, and each tick answers at most one dialog.
        Dim pending As New Queue(Of DialogResult)(results)
        ' This is the WinForms timer, whose Tick runs on the UI thread; a modal dialog's own
        ' message loop keeps dispatching it, so it fires while the code that opened the dialog is
        ' still blocked.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each open As Form In Application.OpenForms
                    ' Any visible form other than F whose DialogResult is still None is taken as
                    ' the open dialog; setting DialogResult on a modal form closes it.
                    If open IsNot F AndAlso open.Visible AndAlso open.DialogResult = DialogResult.None Then
                        open.DialogResult = pending.Dequeue()
                        ' The timer stops only once every queued answer has been given, so Dequeue
                        ' is never called on an empty queue. If fewer dialogs open than answers
                        ' were passed, it keeps ticking.
                        If pending.Count = 0 Then timer.Dispose()
                        Exit For
                    End If
                Next
            End Sub
        ' Start returns at once, so Answer must be called before the action that opens the
        ' dialogs.
        timer.Start()
    End Sub

    ''' <summary>Pastes a path into a box and moves on, which validates the box.</summary>
    Private Sub Paste(box As TextBox, text As String)
        box.Focus()
        box.Text = text
        ' Moving focus away from the box is what makes it validate; DoEvents lets the focus change
        ' be processed before the test checks the result.
        F.BCutDo.Focus()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Writes an image of the given size into in/, in the format its name asks for: white, or black
    ''' where the pixel format is indexed.
    ''' </summary>
    Private Function Picture(name As String, width As Integer, height As Integer, Optional format As Imaging.PixelFormat = Imaging.PixelFormat.Format32bppArgb) As String
        Dim file As String = Path.Combine(InDir, name)
        Using image As New Bitmap(width, height, format)
            ' Only the default 32bpp format is painted white; indexed formats are saved as
            ' created.
            If format = Imaging.PixelFormat.Format32bppArgb Then
                Using g As Graphics = Graphics.FromImage(image)
                    g.Clear(Color.White)
                End Using
            End If
            ' The extension picks the encoder, and any name other than .jpg or .gif is written as
            ' PNG.
            Select Case Path.GetExtension(name)
                Case ".jpg" : image.Save(file, Imaging.ImageFormat.Jpeg)
                Case ".gif" : image.Save(file, Imaging.ImageFormat.Gif)
                Case Else : image.Save(file, Imaging.ImageFormat.Png)
            End Select
        End Using
        Return file
    End Function

    ''' <summary>Crops in/ into out/, answering the last message with Cancel.</summary>
    Private Sub CropFolder()
        ' The labels are set directly, so the pasted-path validation is skipped.
        F.LInDir.Text = InDir
        F.LOutDir.Text = OutDir
        Answer(DialogResult.Cancel)
        ' The assertions after CropFolder expect the run to be finished when PerformClick returns.
        F.BCutDo.PerformClick()
    End Sub

    Private Function SizeOf(file As String) As Size
        ' Bitmap keeps its file open until disposed, so it is disposed before the size is
        ' returned.
        Using image As New Bitmap(file)
            Return image.Size
        End Using
    End Function

    Private Function Names(folder As String) As String()
        ' Sorting makes the comparison with array literals independent of the order GetFiles
        ' returns.
        Return Directory.GetFiles(folder).Select(Function(file) Path.GetFileName(file)).OrderBy(Function(name) name).ToArray()
    End Function

    <Fact>
    Public Sub StartFillsTheChoices()
        Assert.NotEmpty(F.CmbFontname.Items)
        Assert.Equal("jpg", F.CmbOut.Text)
        Assert.Equal(1, F.CmbSyPos.SelectedIndex)
    End Sub

    <Fact>
    Public Sub PastedFolderIsTakenOnlyWhenItExists()
        Paste(F.TIndir, Path.Combine(Work, "missing"))
        Assert.NotEqual(Path.Combine(Work, "missing"), F.LInDir.Text)
        Paste(F.TIndir, InDir)
        Assert.Equal(InDir, F.LInDir.Text)
    End Sub

    <Fact>
    Public Sub ClosingAnsweredCancelKeepsTheWindowOpen()
        Answer(DialogResult.Cancel)
        F.Close()
        Assert.False(F.IsDisposed)
        Assert.True(F.Visible)
    End Sub

    <Fact>
    Public Sub CropsEveryImageOfTheFolder()
        Picture("a.png", 1000, 800)
        Picture("b.jpg", 600, 400)
        Picture("c.gif", 300, 300)
        File.WriteAllText(Path.Combine(InDir, "notes.txt"), "not an image")
        CropFolder()
        Assert.Equal({"a.jpg", "b.jpg", "c.jpg"}, Names(OutDir))
        ' With the default bottom of 20 and no side cut, only the height shrinks: 800 minus 20% is
        ' 640, 400 becomes 320, and 300 becomes 240. The text file yields no output, and the
        ' default jpg format renames all three.
        Assert.Equal(New Size(1000, 640), SizeOf(Path.Combine(OutDir, "a.jpg")))
        Assert.Equal(New Size(600, 320), SizeOf(Path.Combine(OutDir, "b.jpg")))
        Assert.Equal(New Size(300, 240), SizeOf(Path.Combine(OutDir, "c.jpg")))
        Assert.EndsWith("3", F.LSt.Text)
        ' Left and right together over 100 leave no image to write, so none is counted.
        F.NLeft.Value = 60
        F.NRight.Value = 50
        CropFolder()
        Assert.EndsWith("0", F.LSt.Text)
    End Sub

    <Fact>
    Public Sub KeepSavesEachFileUnderItsOwnExtension()
        Picture("a.png", 100, 100)
        Picture("c.gif", 100, 100)
        F.ChKeep.Checked = True
        ' Keeping extensions disables the output format choice.
        Assert.False(F.CmbOut.Enabled)
        CropFolder()
        Assert.Equal({"a.png", "c.gif"}, Names(OutDir))
    End Sub

    <Fact>
    Public Sub OverwriteCropsTheSourcesThemselves()
        Dim source As String = Picture("a.png", 100, 100)
        F.ChKeep.Checked = True
        F.ChOverWr.Checked = True
        ' Overwrite unchecks and disables Keep, and also disables the output format and output
        ' folder choices.
        Assert.False(F.ChKeep.Checked Or F.ChKeep.Enabled Or F.CmbOut.Enabled Or F.BOutDir.Enabled)
        CropFolder()
        ' The source itself shrinks from 100 by 100 to 100 by 80, and nothing is written to out/.
        Assert.Equal(New Size(100, 80), SizeOf(source))
        Assert.Empty(Names(OutDir))
    End Sub

    <Fact>
    Public Sub OutputFormatDecidesTheData()
        Picture("a.png", 100, 100)
        F.CmbOut.Text = "bmp"
        CropFolder()
        Assert.Equal("BM", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(OutDir, "a.bmp")), 0, 2))
        F.CmbOut.Text = "jpg"
        CropFolder()
        ' FF D8 opens every JPEG file, and BM opens a BMP. Both runs write into the same out/
        ' folder.
        Assert.Equal(New Byte() {&HFF, &HD8}, File.ReadAllBytes(Path.Combine(OutDir, "a.jpg")).Take(2))
    End Sub

    <Fact>
    Public Sub CropsTheImagesOfAList()
        Dim full As String = Picture("a.png", 100, 100)
        Picture("b.jpg", 100, 100)
        Dim list As String = Path.Combine(Work, "list.txt")
        ' The list mixes a full path with bare names, a missing file and a text file; only the two
        ' images yield output.
        File.WriteAllLines(list, {full, "b.jpg", "missing.png", "list.txt"})
        F.ChFrom.Checked = True
        F.ChFold.Checked = True
        Paste(F.TTxtDir, InDir)
        F.LTxt.Text = list
        CropFolder()
        Assert.Equal({"a.jpg", "b.jpg"}, Names(OutDir))
        ' A second run over the same list still counts two, even though the outputs already exist.
        CropFolder()
        Assert.EndsWith("2", F.LSt.Text)
    End Sub

    <Fact>
    Public Sub OmitTakesAnImageWhateverItsExtension()
        ' d.dat holds PNG data under a foreign extension; with Omit checked it is still read as an
        ' image, while notes.txt is skipped.
        File.Move(Picture("d.png", 100, 100), Path.Combine(InDir, "d.dat"))
        File.WriteAllText(Path.Combine(InDir, "notes.txt"), "not an image")
        F.ChOmit.Checked = True
        CropFolder()
        Assert.Equal({"d.jpg"}, Names(OutDir))
        Assert.EndsWith("1", F.LSt.Text)
    End Sub

    <Fact>
    Public Sub StopAnsweredYesEndsTheRunAfterTheCurrentFile()
        Picture("a.png", 100, 100)
        Picture("b.png", 100, 100)
        Picture("c.png", 100, 100)
        ' The handler presses Stop as soon as the status shows the first file done.
        AddHandler F.LSt.TextChanged, Sub() If F.LSt.Text.EndsWith("...1") Then F.BStop.PerformClick()
        F.LInDir.Text = InDir
        F.LOutDir.Text = OutDir
        ' Yes confirms the stop and Cancel answers the closing message, so only one file is
        ' written.
        Answer(DialogResult.Yes, DialogResult.Cancel)
        F.BCutDo.PerformClick()
        Assert.Single(Names(OutDir))
    End Sub

    <Fact>
    Public Sub NoCropOrAnOutputInsideTheInputProcessesNothing()
        Picture("a.png", 100, 100)
        F.NBottom.Value = 0
        CropFolder()
        ' The form sets a bottom of 0 back to 20, and nothing is cropped in that run.
        Assert.Equal(20, F.NBottom.Value)
        Assert.Empty(Names(OutDir))
        Directory.CreateDirectory(Path.Combine(InDir, "sub"))
        F.LInDir.Text = InDir
        F.LOutDir.Text = Path.Combine(InDir, "sub")
        ' This run needs two answers, both given in order by the timer.
        Answer(DialogResult.OK, DialogResult.Cancel)
        F.BCutDo.PerformClick()
        Assert.Empty(Names(Path.Combine(InDir, "sub")))
    End Sub

    <Fact>
    Public Sub LogoIsStampedAtItsPlaceAndSize()
        ' The 1bpp image stays black and is cropped to 1000 by 640. PNG output keeps the blue
        ' exact, because JPEG would alter it.
        Picture("a.png", 1000, 800, Imaging.PixelFormat.Format1bppIndexed)
        Dim logo As String = Path.Combine(InDir, "logo.png")
        Using image As New Bitmap(400, 100)
            Using g As Graphics = Graphics.FromImage(image)
                g.Clear(Color.Blue)
            End Using
            image.Save(logo, Imaging.ImageFormat.Png)
        End Using
        F.ChWaterMark.Checked = True
        F.LSY.Text = logo
        F.CmbOut.Text = "png"
        CropFolder()
        Assert.Equal({"a.png"}, Names(OutDir))
        Using result As New Bitmap(Path.Combine(OutDir, "a.png"))
            ' Blue reaches the last pixel (999, 639), while the pixels at x 798 and y 588 are not
            ' blue. So the logo covers about the bottom-right 200 by 50, half its 400 by 100 size.
            Assert.Equal(Color.Blue.ToArgb(), result.GetPixel(801, 591).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), result.GetPixel(999, 639).ToArgb())
            Assert.NotEqual(Color.Blue.ToArgb(), result.GetPixel(798, 591).ToArgb())
            Assert.NotEqual(Color.Blue.ToArgb(), result.GetPixel(801, 588).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub TextIsStampedAtItsPlace()
        Picture("a.png", 600, 500, Imaging.PixelFormat.Format1bppIndexed)
        F.ChSYTxt.Checked = True
        ' Checking text stamping widens the form past 650 pixels.
        Assert.True(F.Width > 650)
        F.TSY.Text = "Hello"
        F.CmbOut.Text = "png"
        CropFolder()
        Using result As New Bitmap(Path.Combine(OutDir, "a.png"))
            ' marked scans a 300 by 200 block from (left, top), reading i Mod 300 as the column
            ' and i \ 300 as the row, and is True if any pixel is not black.
            Dim marked = Function(left As Integer, top As Integer) Enumerable.Range(0, 300 * 200).Any(Function(i) result.GetPixel(left + i Mod 300, top + i \ 300).ToArgb() <> Color.Black.ToArgb())
            ' After cropping to 600 by 400, text lands in the top-right quarter and not in the
            ' bottom-left one.
            Assert.True(marked(300, 0))
            Assert.False(marked(0, 200))
        End Using
    End Sub

    <Fact>
    Public Sub RunStopsAtTheCap()
        Dim source As String = Picture("0.png", 10, 10)
        ' With 0.png the folder holds 3002 images, one more than the run crops.
        For i As Integer = 1 To 3001
            File.Copy(source, Path.Combine(InDir, i & ".png"))
        Next
        CropFolder()
        ' The count is checked against Tc (3000) before each file, so Tc + 1 files are cropped.
        Assert.Equal(3001, Directory.GetFiles(OutDir).Length)
    End Sub
End Class
