' Crops images by a percentage margin on each edge, can stamp a scaled logo and a line of text on
' them, and saves each result to an output folder or over the source file. The images come from
' one of two places. In folder mode, SearchFile walks the top level of an input folder with Dir.
' In list mode, each line of a text file names a path, used as written or resolved under LFold.
' Both modes pass each file to ImagHandle and add its successes to Fi. The handlers keep the
' option controls consistent and keep LPre and LScale in step with the text settings; ImagHandle
' later reads LScale's size to place the text. The run loops share Fi, Tc and Abrt with the
' handlers: a run ends once Fi passes Tc, or after BStop sets Abrt, which the loops see through
' Application.DoEvents.
Imports System.IO
Public Class Form1
    ''' <summary>
    ''' Count of images saved without error in the current run; each run resets it to 0 and shows it
    ''' in the status label.
    ''' </summary>
    Private Fi As Double
    ''' <summary>
    ''' Cap tested before each image: the run stops once Fi exceeds it, so with 3000 at most 3001
    ''' images are saved. Load and the middle-click handler raise it.
    ''' </summary>
    Private Tc As Double
    ''' <summary>
    ''' Form width captured at Load, used as the base when the text options widen the form.
    ''' </summary>
    Private BaseWidth As Integer
    ''' <summary>
    ''' Set by the stop button. The run loops read it only at their loop test, so the image being
    ''' processed still finishes.
    ''' </summary>
    Private Abrt As Boolean
    Private Sub ChWaterMark_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChWaterMark.CheckedChanged
        CmbSY.Enabled = ChWaterMark.Checked
        NZoom.Enabled = ChWaterMark.Checked
        BSY.Enabled = ChWaterMark.Checked
        ' Resets the logo position to index 0, which ImagHandle places at the bottom-right corner.
        CmbSY.SelectedIndex = 0
    End Sub

    Private Sub ChOverWr_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChOverWr.CheckedChanged
        ' The format list applies only when neither keeping the extension nor overwriting.
        ' Unchecking ChKeep on the next line fires its own handler, which recomputes this after
        ' the change.
        CmbOut.Enabled = Not ChKeep.Checked And Not ChOverWr.Checked
        ChKeep.Checked = False
        ChKeep.Enabled = Not ChOverWr.Checked
        BOutDir.Enabled = Not ChOverWr.Checked
    End Sub

    Private Sub ChKeep_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChKeep.CheckedChanged
        CmbOut.Enabled = Not ChKeep.Checked And Not ChOverWr.Checked
    End Sub

    Private Sub Form1_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim MsgResult As MsgBoxResult = MsgBox("关闭程序？", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, "消息")
        ' Cancelling the close keeps the form open.
        If MsgResult = MsgBoxResult.Cancel Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Command() returns the whole argument string, so only a command line of exactly
        ' Boolean.TrueString raises the cap.
        Dim ab As String = Command()
        If ab = Boolean.TrueString Then
            Tc = 9999999999.0
        Else
            Tc = 3000
        End If
        CmbOut.SelectedIndex = 0
        Dim fonts As Drawing.Text.InstalledFontCollection = New System.Drawing.Text.InstalledFontCollection()
        Dim fontfamilies As System.Drawing.FontFamily() = fonts.Families
        Dim count As Integer = fontfamilies.Length

        For j As Integer = 0 To count - 1
            CmbFontname.Items.Add(fontfamilies(j).Name)
        Next j
        ' Resume Next stays in force for the rest of Load, so an index beyond a short font list
        ' just leaves the selection unchanged.
        On Error Resume Next
        CmbFontname.SelectedIndex = 10
        CmbSyPos.SelectedIndex = 1
        ' Reads the value written by the middle-click handler; a match with this form's Tag raises
        ' the cap for this session too.
        Dim rs As String = GetSetting("LargeCut", "Default", "LargeCut", "")
        If rs = Me.Tag Then Tc = 999999999
        BaseWidth = Me.Width
    End Sub

    Private Sub BIndir_Click(sender As System.Object, e As System.EventArgs) Handles BIndir.Click
        FCdg.Description = "指定输入文件夹"
        FCdg.ShowNewFolderButton = False
        ' The dialog result is not checked. After a Cancel, SelectedPath keeps its previous value,
        ' so an earlier choice is written back unchanged.
        FCdg.ShowDialog()
        If FCdg.SelectedPath <> "" Then
            LInDir.Text = FCdg.SelectedPath
        End If
    End Sub

    Private Sub BOutDir_Click(sender As System.Object, e As System.EventArgs) Handles BOutDir.Click
        FCdg.Description = "指定输出文件夹"
        FCdg.ShowNewFolderButton = True
        FCdg.ShowDialog()
        If FCdg.SelectedPath <> "" Then
            LOutDir.Text = FCdg.SelectedPath
        End If
    End Sub

    Private Sub BSY_Click(sender As System.Object, e As System.EventArgs) Handles BSY.Click
        FOpen.Title = "指定水印Logo图片文件"
        FOpen.Multiselect = False
        FOpen.Filter = "常用图片文件|*.png;*.jpg;*.jpeg;*.bmp;*.gif;*.tif;*.tiff"
        FOpen.ShowDialog()
        If FOpen.FileName <> "" Then
            LSY.Text = FOpen.FileName
        End If
    End Sub

    Private Sub BCutDo_Click(sender As System.Object, e As System.EventArgs) Handles BCutDo.Click
        ' With all four margins at zero the run is refused, and a bottom margin of 20 percent is
        ' put in as a suggestion.
        If NLeft.Value + NTop.Value + NRight.Value + NBottom.Value = 0 Then
            MsgBox("裁剪参数未指定！", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "消息")
            NBottom.Value = 20
            NBottom.Focus()
            Exit Sub
        End If
        ' List mode. When a check fails, the matching picker opens and the click ends, so the user
        ' must press the button again.
        If ChFrom.Checked Then
            If Dir(LTxt.Text) = "" Then
                MsgBox("图片文件来源文本文件未指定！", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "消息")
                BTxt_Click(sender, e)
                Exit Sub
            End If
            If Not ChOverWr.Checked And Dir(LOutDir.Text, vbDirectory) = "" Then
                MsgBox("输出文件夹未指定！", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "消息")
                BOutDir_Click(sender, e)
                Exit Sub
            End If
            If ChWaterMark.Checked And Dir(LSY.Text) = "" Then
                MsgBox("水印文件未指定！", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "消息")
                BSY_Click(sender, e)
                Exit Sub
            End If
            Gb.Enabled = False
            Fi = 0
            LSt.Text = "状态：正在读取数据并缓存中，并未死机，请耐心等候..."
            Dim sr As StreamReader
            ' From here errors are resumed rather than raised, so one failing line does not stop
            ' the run.
            On Error Resume Next
            sr = New StreamReader(LTxt.Text, System.Text.Encoding.Default)
            BStop.Visible = True
            Abrt = False
            Do
                Dim sTxtString As String
                Dim sExt As String
                ' Each On Error statement also clears Err, so the Err.Number test below reflects
                ' only this pass's extension parse.
                On Error Resume Next
                sTxtString = sr.ReadLine

                ' A line is used if the path exists as written or under LFold. ChOmit accepts
                ' every line and also bypasses the extension test.
                If Dir(sTxtString) <> "" Or Dir(LFold.Text & Path.DirectorySeparatorChar & sTxtString) <> "" Or ChOmit.Checked Then
                    sExt = ""
                    ' With no dot, pos is 0 and Mid raises, which sets Err, so the test fails
                    ' unless ChOmit is on. Example: "a\b.JPG" gives ".jpg".
                    Dim pos As Integer = InStrRev(sTxtString, ".")
                    On Error Resume Next
                    sExt = Mid(sTxtString, pos).ToLower
                    ' InStr gives the match position, and this is And-ed with the Boolean (True is
                    ' -1). The result is nonzero only when the extension is found and no error
                    ' occurred.
                    If (InStr(".bmp;.jpeg;.jpg;.png;.gif;.tif;.tiff", sExt) And Err.Number = 0) Or ChOmit.Checked Then
                        If Fi > Tc Then Exit Do
                        ' Skips the logo file itself when the list names it.
                        If sTxtString <> LSY.Text Then
                            ' A name is resolved against LFold only when it is not found as
                            ' written.
                            If Dir(sTxtString, Microsoft.VisualBasic.FileAttribute.Normal) = "" Then
                                sTxtString = LFold.Text & Path.DirectorySeparatorChar & sTxtString
                            End If
                            If Dir(sTxtString, Microsoft.VisualBasic.FileAttribute.Normal) <> "" Then
                                Dim ImagRS As Boolean = False
                                ImagRS = ImagHandle(sTxtString)
                                If ImagRS Then
                                    Fi = Fi + 1
                                End If
                            End If
                        End If
                        LSt.Text = "状态：已处理..." & Fi
                    End If
                    ' Lets the form repaint and lets a click on the stop button run between lines.
                    Application.DoEvents()
                End If
            Loop Until sr.EndOfStream Or Abrt
            sr.Close()
            sr = Nothing
            BStop.Visible = False
            Dim rs As MsgBoxResult = MsgBox("处理完毕！" & vbCrLf & "要打开输出文件夹吗？", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, "消息")
            If rs = MsgBoxResult.Ok Then
                If ChOverWr.Checked Then
                    ' In overwrite mode the results sit beside the originals, under LFold.
                    Shell("explorer.exe """ & LFold.Text & """", vbNormalFocus)
                Else
                    Shell("explorer.exe """ & LOutDir.Text & """", vbNormalFocus)
                End If
            End If
            LSt.Text = "状态：处理完毕！已处理" & Fi
            On Error Resume Next
            Gb.Enabled = True
            Exit Sub
        End If
        ' Folder mode. Only files directly inside the input folder are processed, because Dir does
        ' not descend into subfolders.
        If Dir(LInDir.Text, vbDirectory) = "" Then
            MsgBox("输入文件夹未指定！", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "消息")
            BIndir_Click(sender, e)
            Exit Sub
        End If
        If Not ChOverWr.Checked And Dir(LOutDir.Text, vbDirectory) = "" Then
            MsgBox("输出文件夹未指定！", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "消息")
            BOutDir_Click(sender, e)
            Exit Sub
        End If
        ' This is a text match: any output path that contains the input path and a separator is
        ' refused, including the same folder. For example, input "D:\a" rejects "D:\a\b", not "D:\ab".
        If Not ChOverWr.Checked And InStr(LOutDir.Text & Path.DirectorySeparatorChar, LInDir.Text.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar) Then
            MsgBox("输出文件夹指定非法，请勿指定为输入文件夹的子文件夹！", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "消息")
            BOutDir_Click(sender, e)
            Exit Sub
        End If
        If ChWaterMark.Checked And Dir(LSY.Text) = "" Then
            MsgBox("水印文件未指定！", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "消息")
            BSY_Click(sender, e)
            Exit Sub
        End If
        Gb.Enabled = False
        Fi = 0
        LSt.Text = "状态：正在读取数据并缓存中，并未死机，请耐心等候..."
        Abrt = False
        BStop.Visible = True
        ' Returns when the folder is exhausted, the cap is passed or Abrt is set; until then the
        ' click handler does not continue.
        SearchFile(LInDir.Text)
        ' Cleared after the walk so that a stop pressed in this run does not carry over.
        Abrt = False
        BStop.Visible = False
        Dim rs2 As MsgBoxResult = MsgBox("处理完毕！" & vbCrLf & "要打开输出文件夹吗？", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, "消息")
        If rs2 = MsgBoxResult.Ok Then
            If ChOverWr.Checked Then
                Shell("explorer.exe """ & LInDir.Text & """", vbNormalFocus)
            Else
                Shell("explorer.exe """ & LOutDir.Text & """", vbNormalFocus)
            End If
        End If
        LSt.Text = "状态：处理完毕！已处理" & Fi
        Gb.Enabled = True

    End Sub

    ''' <summary>
    ''' Walks one folder with Dir's shared enumeration: the first call sets the pattern, and each
    ''' Dir() without arguments returns the next match. That state is global, so nothing inside the
    ''' loop may call Dir with arguments, or the walk would switch to that query; ImagHandle calls
    ''' none. Callers use it only for its side effects.
    ''' </summary>
    Private Function SearchFile(ByVal folder As String)
        Dim sFile As String
        sFile = Dir(folder & Path.DirectorySeparatorChar & "*.*", Microsoft.VisualBasic.vbNormal)
        Dim TFiExt As String
        Dim Tpos As Long
        TFiExt = ""
        If sFile <> "" Then
            Do
                TFiExt = ""
                Tpos = InStrRev(sFile, ".")
                ' Clears Err on each pass, as in the list loop; a name without a dot fails the
                ' parse and is skipped unless ChOmit is on.
                On Error Resume Next
                TFiExt = Mid(sFile, Tpos).ToLower
                If (InStr(".bmp;.jpeg;.jpg;.png;.gif;.tif;.tiff", TFiExt) And Err.Number = 0) Or ChOmit.Checked Then
                    ' Leaves the Dir enumeration unfinished; the next Dir call with a pattern
                    ' starts a new one.
                    If Fi > Tc Then Exit Function
                    Dim TSFile As String = folder & Path.DirectorySeparatorChar & sFile
                    If TSFile <> LSY.Text Then
                        ' Set apart from the call, so that a file whose call fails does not keep
                        ' the result of the file before it.
                        Dim ImagRS As Boolean = False
                        ImagRS = ImagHandle(TSFile)
                        If ImagRS Then
                            Fi = Fi + 1
                        End If
                    End If
                    LSt.Text = "状态：已处理..." & Fi
                End If
                ' Gives the stop button a chance to set Abrt before the next name is fetched.
                System.Windows.Forms.Application.DoEvents()
                sFile = Dir()
            Loop Until (sFile = "") Or Abrt

        End If
    End Function

    ''' <summary>
    ''' Crops one image by the four percentages, optionally stamps a logo and text, then saves it.
    ''' An unreadable file raises an error that goes to the caller's On Error Resume Next, so the
    ''' caller's result variable stays False. A crop or save that fails returns False.
    ''' </summary>
    Private Function ImagHandle(ByVal sFile As String) As Boolean
        Dim bmp As Bitmap = New Bitmap(sFile)
        If bmp Is Nothing Then
            Return False
        End If

        ' Margins are percentages of the original size. Example: width 1000 with left 10 and right
        ' 5 gives rx 100, rright 50 and rw 850. The Integer conversion rounds, so width 333 at 10
        ' percent gives 33.
        Dim rw As Integer, orw As Integer = bmp.Width
        Dim rh As Integer, orh As Integer = bmp.Height
        Dim rx As Integer = (orw * NLeft.Value) / 100
        Dim ry As Integer = (orh * NTop.Value) / 100
        Dim rright As Integer = (orw * NRight.Value) / 100
        Dim rbottom As Integer = (orh * NBottom.Value) / 100
        ' Margins of 100 percent or more on one axis leave a width or height of zero or less.
        ' Clone then raises, the later steps are resumed past, the Save on Nothing raises too, and
        ' the function returns False.
        rw = orw - rx - rright
        rh = orh - ry - rbottom
        Dim rec As New Rectangle(rx, ry, rw, rh)
        Dim cloneBitMap As Bitmap
        ' From here every error is resumed; the result is decided by Err after the save.
        On Error Resume Next
        ' A 32bpp ARGB copy matters because Graphics.FromImage raises an error on indexed pixel
        ' formats such as 8-bit GIF. Mono's Clone keeps the indexed format, so the cropped clone is
        ' copied into a new Bitmap, which is 32bpp ARGB. With that copy, the logo and text can be
        ' drawn whatever the source format is.
        Dim cropBitMap As Bitmap = bmp.Clone(rec, Imaging.PixelFormat.Format32bppArgb)
        cloneBitMap = New Bitmap(cropBitMap)
        cropBitMap.Dispose()
        bmp.Dispose()
        bmp = Nothing
        Dim zoom As Double = 1
        If ChWaterMark.Checked Then
            ' NZoom is a percent of the cropped image. The logo takes that share of the width at
            ' its own aspect ratio, and is cut back to that share of the height if it would be
            ' taller. Example: 1000x500 at 20 gives a 4:1 logo 200x50, while a 1:4 logo, 200x800,
            ' becomes 25x100.
            zoom = NZoom.Value / 100
            Dim logo As Image
            Dim logoFile As Image = Image.FromFile(LSY.Text)
            Dim vw As Integer = logoFile.Width
            Dim vh As Integer = logoFile.Height
            Dim logoRatio As Double = vw / vh ' Width is how many times of Height
            vw = cloneBitMap.Width * zoom
            vh = vw / logoRatio
            If vh > cloneBitMap.Height * zoom Then
                vh = cloneBitMap.Height * zoom
                vw = vh * logoRatio
            End If
            ' The scaled copy is independent of logoFile, so the file can be released straight away.
            logo = New Bitmap(logoFile, vw, vh)
            logoFile.Dispose()
            logoFile = Nothing

            Dim graph As Graphics = Graphics.FromImage(cloneBitMap)
            Dim locx As Long : Dim locy As Long
            ' Index order: 0 bottom-right, 1 top-right, 2 bottom-left, 3 top-left, 4
            ' bottom-centre, 5 top-centre, 6 centre. Any other index leaves both at 0, the
            ' top-left corner.
            Select Case CmbSY.SelectedIndex
                Case 0
                    locx = cloneBitMap.Width - logo.Width
                    locy = cloneBitMap.Height - logo.Height
                Case 1
                    locx = cloneBitMap.Width - logo.Width
                    locy = 0
                Case 2
                    locx = 0
                    locy = cloneBitMap.Height - logo.Height
                Case 3
                    locx = 0
                    locy = 0
                Case 4
                    locy = cloneBitMap.Height - logo.Height
                    locx = (cloneBitMap.Width - logo.Width) / 2
                Case 5
                    locx = (cloneBitMap.Width - logo.Width) / 2
                    locy = 0
                Case 6
                    locx = (cloneBitMap.Width - logo.Width) / 2
                    locy = (cloneBitMap.Height - logo.Height) / 2
            End Select
            ' Draws the logo at its own pixel size, so no further scaling happens here.
            graph.DrawImage(logo, New Rectangle(locx, locy, logo.Width, logo.Height), 0, 0, logo.Width, logo.Height, GraphicsUnit.Pixel)
            logo.Dispose()
            logo = Nothing
            graph.Dispose()
        End If
        bmp.Dispose()
        bmp = Nothing
        Dim lastPos As Integer
        ' Splits the name at the last directory separator and the last dot. For example,
        ' "C:\p\a.b.jpg" on Windows gives pname "a.b" and Pext "jpg".
        lastPos = InStrRev(sFile, Path.DirectorySeparatorChar)
        Dim pname As String
        pname = Mid(sFile, lastPos + 1)
        lastPos = InStrRev(pname, ".")
        Dim Pext As String
        Pext = Mid(pname, lastPos + 1)
        pname = Strings.Left(pname, lastPos - 1)
        Dim savefile As String = ""
        ' Overwrite writes back to the source path. Otherwise the file goes to the output folder,
        ' with the source extension when ChKeep is on or the one picked in CmbOut.
        If ChOverWr.Checked Then
            savefile = sFile
        Else
            If ChKeep.Checked Then
                savefile = LOutDir.Text & Path.DirectorySeparatorChar & pname & "." & Pext
            Else
                savefile = LOutDir.Text & Path.DirectorySeparatorChar & pname & "." & CmbOut.Text
            End If
        End If
        On Error Resume Next
        ' Text is stamped only when ChSYTxt is on and TSY holds some text.
        If TSY.Text <> "" And ChSYTxt.Checked Then
            Dim grap As Graphics = Graphics.FromImage(cloneBitMap)
            grap.DrawImage(cloneBitMap, 0, 0, cloneBitMap.Width, cloneBitMap.Height)
            Dim textFont As Font
            If ChB.Checked Then
                textFont = New Font(CmbFontname.Text, NFontSize.Value, FontStyle.Bold)
            Else
                textFont = New Font(CmbFontname.Text, NFontSize.Value, FontStyle.Regular)
            End If
            Dim FBrush As Brush = New SolidBrush(PFontcolor.BackColor)
            Dim textX As Integer : Dim textY As Integer
            ' Same corner order as the logo. The text's extent is taken from LScale's current
            ' Width and Height; UpdateFont keeps that label showing the same text and font.
            Select Case CmbSyPos.SelectedIndex
                Case 0
                    textX = cloneBitMap.Width - Me.LScale.Width
                    textY = cloneBitMap.Height - Me.LScale.Height
                Case 1
                    textX = cloneBitMap.Width - Me.LScale.Width
                    textY = 0
                Case 2
                    textX = 0
                    textY = cloneBitMap.Height - Me.LScale.Height
                Case 3
                    textX = 0
                    textY = 0
                Case 4
                    textY = cloneBitMap.Height - Me.LScale.Height
                    textX = (cloneBitMap.Width - Me.LScale.Width) / 2
                Case 5
                    textX = (cloneBitMap.Width - Me.LScale.Width) / 2
                    textY = 0
                Case 6
                    textX = (cloneBitMap.Width - Me.LScale.Width) / 2
                    textY = (cloneBitMap.Height - Me.LScale.Height) / 2
            End Select


            grap.DrawString(Me.TSY.Text, textFont, FBrush, textX, textY)
            grap.Dispose()
            textFont.Dispose()
            FBrush.Dispose()
        End If
        ' The file is written in the format that its extension names. Another extension keeps the
        ' bitmap's own format, as a plain Save does.
        Dim fmt As Imaging.ImageFormat = cloneBitMap.RawFormat
        Select Case LCase(Path.GetExtension(savefile))
            Case ".jpg", ".jpeg"
                fmt = Imaging.ImageFormat.Jpeg
            Case ".png"
                fmt = Imaging.ImageFormat.Png
            Case ".tif", ".tiff"
                fmt = Imaging.ImageFormat.Tiff
            Case ".gif"
                fmt = Imaging.ImageFormat.Gif
            Case ".bmp"
                fmt = Imaging.ImageFormat.Bmp
        End Select
        ' Error 61 is the VB disk-full code. The prompt names the first character of the path,
        ' which is the drive letter on a Windows path, and Retry repeats the save. Success or any
        ' other error leaves the loop.
        Dim retryAnswer As MsgBoxResult
        Do
            ' Resetting Err on each attempt makes the final test reflect only the last Save.
            On Error Resume Next
            cloneBitMap.Save(savefile, fmt)
            If Err.Number = 61 Then
                retryAnswer = MsgBox(Strings.Left(savefile, 1) & "磁盘空间不足,请释放空间后重试保存！", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Exclamation, "消息")
            Else
                Exit Do
            End If
        Loop While retryAnswer = MsgBoxResult.Retry
        cloneBitMap.Dispose()
        cloneBitMap = Nothing
        ' True only when Err shows no error at this point, which a completed Save leaves.
        Return Err.Number = 0
    End Function

    Private Sub BCutDo_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles BCutDo.MouseUp
        ' A middle click raises the cap for this session and stores the form's Tag under the
        ' LargeCut setting, which Load compares on later starts.
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            Tc = 9999999999.0
            SaveSetting("LargeCut", "Default", "LargeCut", Me.Tag)
        End If
    End Sub

    Private Sub PFontcolor_Click(sender As System.Object, e As System.EventArgs) Handles PFontcolor.Click
        ' The dialog result is not checked, so a Cancel reapplies the dialog's current Color.
        CCdg.ShowDialog()
        PFontcolor.BackColor = CCdg.Color
        LPre.ForeColor = CCdg.Color
        UpdateFont()
    End Sub

    Private Sub NFontSize_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NFontSize.ValueChanged
        UpdateFont()
    End Sub

    Private Sub ChSYTxt_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChSYTxt.CheckedChanged
        TSY.Enabled = ChSYTxt.Checked
        PFontcolor.Enabled = ChSYTxt.Checked
        NFontSize.Enabled = ChSYTxt.Checked
        CmbFontname.Enabled = ChSYTxt.Checked
        ChB.Enabled = ChSYTxt.Checked
        CmbSyPos.Enabled = ChSYTxt.Checked
        If ChSYTxt.Checked Then
            ' The text options need room on the form. Example: a base width of 500 gives 800 while
            ' checked, and unchecking restores 500.
            Me.Width = BaseWidth * 1.6
        Else
            Me.Width = BaseWidth
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the preview fonts from the font name, size and bold choice. LScale also mirrors TSY
    ''' so that ImagHandle can read its size when placing text. A font that cannot be built is
    ''' resumed past, so the label keeps its old font. The old font's Unit is carried over so that
    ''' the size keeps the same meaning.
    ''' </summary>
    Private Sub UpdateFont()
        Dim oldPreFont As Font = LPre.Font

        If ChB.Checked Then
            On Error Resume Next
            LPre.Font = New Font(CmbFontname.Text, NFontSize.Value, FontStyle.Bold, oldPreFont.Unit)

        Else

            On Error Resume Next
            LPre.Font = New Font(CmbFontname.Text, NFontSize.Value, FontStyle.Regular, oldPreFont.Unit)
        End If
        On Error Resume Next
        LPre.ForeColor = PFontcolor.BackColor
        oldPreFont = Nothing
        Dim oldScaleFont As Font = LScale.Font
        LScale.Text = TSY.Text


        If ChB.Checked Then
            On Error Resume Next
            LScale.Font = New Font(CmbFontname.Text, NFontSize.Value, FontStyle.Bold, oldScaleFont.Unit)

        Else

            On Error Resume Next
            LScale.Font = New Font(CmbFontname.Text, NFontSize.Value, FontStyle.Regular, oldScaleFont.Unit)
        End If
        On Error Resume Next
        LScale.ForeColor = PFontcolor.BackColor
        oldScaleFont = Nothing
    End Sub

    Private Sub CmbFontname_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub CmbFontname_TextChanged(sender As System.Object, e As System.EventArgs)
        UpdateFont()
    End Sub

    Private Sub ChB_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChB.CheckedChanged
        UpdateFont()
    End Sub

    ''' <summary>
    ''' Switching to list mode disables the folder picker. Unchecking ChFold fires its handler,
    ''' which disables the LFold controls until ChFold is checked again.
    ''' </summary>
    Private Sub ChFrom_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChFrom.CheckedChanged
        BTxt.Enabled = ChFrom.Checked
        BIndir.Enabled = Not ChFrom.Checked
        ChFold.Checked = False
        ChFold.Enabled = ChFrom.Checked
    End Sub

    Private Sub BTxt_Click(sender As System.Object, e As System.EventArgs) Handles BTxt.Click
        FOpen.Title = "指定图片文件来自哪个Txt文件"
        FOpen.Multiselect = False
        FOpen.Filter = "文本文件|*.txt"
        FOpen.ShowDialog()
        If FOpen.FileName <> "" Then
            LTxt.Text = FOpen.FileName
        End If
    End Sub

    Private Sub TSY_TextChanged(sender As System.Object, e As System.EventArgs) Handles TSY.TextChanged
        UpdateFont()
    End Sub

    Private Sub CmbFontname_SelectedIndexChanged_1(sender As System.Object, e As System.EventArgs) Handles CmbFontname.SelectedIndexChanged
        UpdateFont()
    End Sub

    Private Sub ChFold_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChFold.CheckedChanged
        LFold.Enabled = ChFold.Checked
        TTxtDir.Enabled = ChFold.Checked
    End Sub

    Private Sub LFold_Click(sender As System.Object, e As System.EventArgs) Handles LFold.Click
        FCdg.Description = "指定Txt文档中文件名所在的文件路径"
        FCdg.ShowNewFolderButton = False
        FCdg.ShowDialog()
        If FCdg.SelectedPath <> "" Then
            LFold.Text = FCdg.SelectedPath
        End If
    End Sub

    Private Sub TTxtDir_TextChanged(sender As System.Object, e As System.EventArgs) Handles TTxtDir.TextChanged

    End Sub

    Private Sub TTxtDir_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TTxtDir.Validating
        ' A typed path is accepted only if it names an existing directory. Otherwise the label
        ' keeps its previous path, and focus may still leave since e.Cancel is not set.
        If Dir(TTxtDir.Text, vbDirectory) <> "" Then
            LFold.Text = TTxtDir.Text
        End If
    End Sub

    Private Sub TOutDir_TextChanged(sender As System.Object, e As System.EventArgs) Handles TOutDir.TextChanged

    End Sub

    Private Sub TOutDir_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TOutDir.Validating
        ' Same rule as the list folder: only an existing directory replaces the output label.
        If Dir(TOutDir.Text, vbDirectory) <> "" Then
            LOutDir.Text = TOutDir.Text
        End If
    End Sub

    Private Sub TIndir_TextChanged(sender As System.Object, e As System.EventArgs) Handles TIndir.TextChanged

    End Sub

    Private Sub TIndir_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TIndir.Validating
        ' Same rule again, for the input folder label.
        If Dir(TIndir.Text, vbDirectory) <> "" Then
            LInDir.Text = TIndir.Text
        End If
    End Sub

    Private Sub BStop_Click(sender As System.Object, e As System.EventArgs) Handles BStop.Click
        Dim MsgResult As MsgBoxResult = MsgBox("终止操作？", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question, "消息")
        If MsgResult = MsgBoxResult.Yes Then
            ' Hiding the button at once prevents a second prompt. The run ends at the next loop
            ' test, after the current image.
            BStop.Visible = False
            Abrt = True
        End If
    End Sub
End Class
