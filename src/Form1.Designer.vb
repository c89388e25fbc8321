<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Gb = New System.Windows.Forms.GroupBox()
        Me.TTxtDir = New System.Windows.Forms.TextBox()
        Me.TOutDir = New System.Windows.Forms.TextBox()
        Me.TIndir = New System.Windows.Forms.TextBox()
        Me.ChOmit = New System.Windows.Forms.CheckBox()
        Me.LFold = New System.Windows.Forms.Label()
        Me.ChFold = New System.Windows.Forms.CheckBox()
        Me.CmbOut = New System.Windows.Forms.ComboBox()
        Me.ChFrom = New System.Windows.Forms.CheckBox()
        Me.ChB = New System.Windows.Forms.CheckBox()
        Me.NFontSize = New System.Windows.Forms.NumericUpDown()
        Me.PFontcolor = New System.Windows.Forms.PictureBox()
        Me.CmbFontname = New System.Windows.Forms.ComboBox()
        Me.TSY = New System.Windows.Forms.TextBox()
        Me.ChSYTxt = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NZoom = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmbSyPos = New System.Windows.Forms.ComboBox()
        Me.CmbSY = New System.Windows.Forms.ComboBox()
        Me.NBottom = New System.Windows.Forms.NumericUpDown()
        Me.NRight = New System.Windows.Forms.NumericUpDown()
        Me.NTop = New System.Windows.Forms.NumericUpDown()
        Me.NLeft = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ChWaterMark = New System.Windows.Forms.CheckBox()
        Me.ChKeep = New System.Windows.Forms.CheckBox()
        Me.ChOverWr = New System.Windows.Forms.CheckBox()
        Me.BTxt = New System.Windows.Forms.Button()
        Me.BSY = New System.Windows.Forms.Button()
        Me.BCutDo = New System.Windows.Forms.Button()
        Me.BOutDir = New System.Windows.Forms.Button()
        Me.BIndir = New System.Windows.Forms.Button()
        Me.LTxt = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LSY = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LOutDir = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LInDir = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LSt = New System.Windows.Forms.Label()
        Me.FCdg = New System.Windows.Forms.FolderBrowserDialog()
        Me.FOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CCdg = New System.Windows.Forms.ColorDialog()
        Me.LPre = New System.Windows.Forms.Label()
        Me.LPre2 = New System.Windows.Forms.Label()
        Me.LScale = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BStop = New System.Windows.Forms.Button()
        Me.Gb.SuspendLayout()
        CType(Me.NFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PFontcolor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Gb
        '
        Me.Gb.Controls.Add(Me.TTxtDir)
        Me.Gb.Controls.Add(Me.TOutDir)
        Me.Gb.Controls.Add(Me.TIndir)
        Me.Gb.Controls.Add(Me.ChOmit)
        Me.Gb.Controls.Add(Me.LFold)
        Me.Gb.Controls.Add(Me.ChFold)
        Me.Gb.Controls.Add(Me.CmbOut)
        Me.Gb.Controls.Add(Me.ChFrom)
        Me.Gb.Controls.Add(Me.ChB)
        Me.Gb.Controls.Add(Me.NFontSize)
        Me.Gb.Controls.Add(Me.PFontcolor)
        Me.Gb.Controls.Add(Me.CmbFontname)
        Me.Gb.Controls.Add(Me.TSY)
        Me.Gb.Controls.Add(Me.ChSYTxt)
        Me.Gb.Controls.Add(Me.Label13)
        Me.Gb.Controls.Add(Me.Label12)
        Me.Gb.Controls.Add(Me.NZoom)
        Me.Gb.Controls.Add(Me.Label11)
        Me.Gb.Controls.Add(Me.CmbSyPos)
        Me.Gb.Controls.Add(Me.CmbSY)
        Me.Gb.Controls.Add(Me.NBottom)
        Me.Gb.Controls.Add(Me.NRight)
        Me.Gb.Controls.Add(Me.NTop)
        Me.Gb.Controls.Add(Me.NLeft)
        Me.Gb.Controls.Add(Me.Label6)
        Me.Gb.Controls.Add(Me.Label8)
        Me.Gb.Controls.Add(Me.Label7)
        Me.Gb.Controls.Add(Me.Label5)
        Me.Gb.Controls.Add(Me.Label4)
        Me.Gb.Controls.Add(Me.ChWaterMark)
        Me.Gb.Controls.Add(Me.ChKeep)
        Me.Gb.Controls.Add(Me.ChOverWr)
        Me.Gb.Controls.Add(Me.BTxt)
        Me.Gb.Controls.Add(Me.BSY)
        Me.Gb.Controls.Add(Me.BCutDo)
        Me.Gb.Controls.Add(Me.BOutDir)
        Me.Gb.Controls.Add(Me.BIndir)
        Me.Gb.Controls.Add(Me.LTxt)
        Me.Gb.Controls.Add(Me.Label10)
        Me.Gb.Controls.Add(Me.LSY)
        Me.Gb.Controls.Add(Me.Label9)
        Me.Gb.Controls.Add(Me.LOutDir)
        Me.Gb.Controls.Add(Me.Label2)
        Me.Gb.Controls.Add(Me.LInDir)
        Me.Gb.Controls.Add(Me.Label1)
        Me.Gb.Location = New System.Drawing.Point(1, 0)
        Me.Gb.Name = "Gb"
        Me.Gb.Size = New System.Drawing.Size(622, 393)
        Me.Gb.TabIndex = 2
        Me.Gb.TabStop = False
        '
        'TTxtDir
        '
        Me.TTxtDir.Enabled = False
        Me.TTxtDir.Location = New System.Drawing.Point(15, 281)
        Me.TTxtDir.Name = "TTxtDir"
        Me.TTxtDir.Size = New System.Drawing.Size(596, 22)
        Me.TTxtDir.TabIndex = 29
        Me.TTxtDir.Text = "在此粘贴Txt文档中保存的文件名对应的文件所在的路径全称名"
        '
        'TOutDir
        '
        Me.TOutDir.Location = New System.Drawing.Point(18, 114)
        Me.TOutDir.MaxLength = 256
        Me.TOutDir.Name = "TOutDir"
        Me.TOutDir.Size = New System.Drawing.Size(594, 22)
        Me.TOutDir.TabIndex = 28
        Me.TOutDir.Text = "在此粘贴输出目录"
        '
        'TIndir
        '
        Me.TIndir.Location = New System.Drawing.Point(18, 72)
        Me.TIndir.MaxLength = 256
        Me.TIndir.Name = "TIndir"
        Me.TIndir.Size = New System.Drawing.Size(594, 22)
        Me.TIndir.TabIndex = 28
        Me.TIndir.Text = "在此粘贴输入目录"
        '
        'ChOmit
        '
        Me.ChOmit.AutoSize = True
        Me.ChOmit.Location = New System.Drawing.Point(13, 207)
        Me.ChOmit.Name = "ChOmit"
        Me.ChOmit.Size = New System.Drawing.Size(114, 21)
        Me.ChOmit.TabIndex = 27
        Me.ChOmit.Text = "忽略图片后缀"
        Me.ToolTip1.SetToolTip(Me.ChOmit, "磁盘上的文件本来是图片文件，但由于后缀不标准" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "而被误判忽略处理时，勾选本项")
        Me.ChOmit.UseVisualStyleBackColor = True
        '
        'LFold
        '
        Me.LFold.AutoSize = True
        Me.LFold.Enabled = False
        Me.LFold.Location = New System.Drawing.Point(12, 258)
        Me.LFold.Name = "LFold"
        Me.LFold.Size = New System.Drawing.Size(265, 17)
        Me.LFold.TabIndex = 26
        Me.LFold.Text = "双击指定Txt文档中图片文件所在的主路径"
        '
        'ChFold
        '
        Me.ChFold.AutoSize = True
        Me.ChFold.Enabled = False
        Me.ChFold.Location = New System.Drawing.Point(125, 234)
        Me.ChFold.Name = "ChFold"
        Me.ChFold.Size = New System.Drawing.Size(86, 21)
        Me.ChFold.TabIndex = 25
        Me.ChFold.Text = "文件路径"
        Me.ChFold.UseVisualStyleBackColor = True
        '
        'CmbOut
        '
        Me.CmbOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOut.FormattingEnabled = True
        Me.CmbOut.Items.AddRange(New Object() {"jpg", "png", "tif", "gif", "bmp"})
        Me.CmbOut.Location = New System.Drawing.Point(427, 203)
        Me.CmbOut.Name = "CmbOut"
        Me.CmbOut.Size = New System.Drawing.Size(66, 24)
        Me.CmbOut.TabIndex = 13
        '
        'ChFrom
        '
        Me.ChFrom.AutoSize = True
        Me.ChFrom.Location = New System.Drawing.Point(12, 234)
        Me.ChFrom.Name = "ChFrom"
        Me.ChFrom.Size = New System.Drawing.Size(105, 21)
        Me.ChFrom.TabIndex = 24
        Me.ChFrom.Text = "图片来自Txt"
        Me.ToolTip1.SetToolTip(Me.ChFrom, "Txt文档中的图片文件名必须是包括路径名，" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "如果不包括，要勾选文件路径，并指定路径名")
        Me.ChFrom.UseVisualStyleBackColor = True
        '
        'ChB
        '
        Me.ChB.Appearance = System.Windows.Forms.Appearance.Button
        Me.ChB.AutoSize = True
        Me.ChB.Checked = True
        Me.ChB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChB.Enabled = False
        Me.ChB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ChB.Location = New System.Drawing.Point(446, 360)
        Me.ChB.Name = "ChB"
        Me.ChB.Size = New System.Drawing.Size(27, 27)
        Me.ChB.TabIndex = 23
        Me.ChB.Text = "B"
        Me.ChB.UseVisualStyleBackColor = True
        '
        'NFontSize
        '
        Me.NFontSize.Enabled = False
        Me.NFontSize.Location = New System.Drawing.Point(378, 360)
        Me.NFontSize.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NFontSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NFontSize.Name = "NFontSize"
        Me.NFontSize.Size = New System.Drawing.Size(59, 22)
        Me.NFontSize.TabIndex = 21
        Me.NFontSize.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'PFontcolor
        '
        Me.PFontcolor.BackColor = System.Drawing.Color.Red
        Me.PFontcolor.Enabled = False
        Me.PFontcolor.Location = New System.Drawing.Point(328, 360)
        Me.PFontcolor.Name = "PFontcolor"
        Me.PFontcolor.Size = New System.Drawing.Size(35, 23)
        Me.PFontcolor.TabIndex = 20
        Me.PFontcolor.TabStop = False
        '
        'CmbFontname
        '
        Me.CmbFontname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFontname.Enabled = False
        Me.CmbFontname.FormattingEnabled = True
        Me.CmbFontname.Location = New System.Drawing.Point(13, 363)
        Me.CmbFontname.Name = "CmbFontname"
        Me.CmbFontname.Size = New System.Drawing.Size(309, 24)
        Me.CmbFontname.TabIndex = 13
        '
        'TSY
        '
        Me.TSY.Enabled = False
        Me.TSY.Location = New System.Drawing.Point(103, 333)
        Me.TSY.MaxLength = 100
        Me.TSY.Name = "TSY"
        Me.TSY.Size = New System.Drawing.Size(500, 22)
        Me.TSY.TabIndex = 19
        Me.TSY.Text = "在此指定水印文字，最多100个字"
        '
        'ChSYTxt
        '
        Me.ChSYTxt.AutoSize = True
        Me.ChSYTxt.Location = New System.Drawing.Point(11, 334)
        Me.ChSYTxt.Name = "ChSYTxt"
        Me.ChSYTxt.Size = New System.Drawing.Size(86, 21)
        Me.ChSYTxt.TabIndex = 18
        Me.ChSYTxt.Text = "文字水印"
        Me.ChSYTxt.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(353, 206)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(78, 17)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "输出格式："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(450, 306)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 17)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "%"
        '
        'NZoom
        '
        Me.NZoom.Enabled = False
        Me.NZoom.Location = New System.Drawing.Point(398, 304)
        Me.NZoom.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NZoom.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NZoom.Name = "NZoom"
        Me.NZoom.Size = New System.Drawing.Size(52, 22)
        Me.NZoom.TabIndex = 15
        Me.NZoom.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(224, 308)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(162, 17)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "自动缩放为底图面积的："
        '
        'CmbSyPos
        '
        Me.CmbSyPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSyPos.Enabled = False
        Me.CmbSyPos.FormattingEnabled = True
        Me.CmbSyPos.Items.AddRange(New Object() {"右下角", "右上角", "左下角", "左上角", "下部居中", "上部居中", "居中"})
        Me.CmbSyPos.Location = New System.Drawing.Point(476, 362)
        Me.CmbSyPos.Name = "CmbSyPos"
        Me.CmbSyPos.Size = New System.Drawing.Size(123, 24)
        Me.CmbSyPos.TabIndex = 13
        '
        'CmbSY
        '
        Me.CmbSY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSY.Enabled = False
        Me.CmbSY.FormattingEnabled = True
        Me.CmbSY.Items.AddRange(New Object() {"右下角", "右上角", "左下角", "左上角", "下部居中", "上部居中", "居中"})
        Me.CmbSY.Location = New System.Drawing.Point(102, 301)
        Me.CmbSY.Name = "CmbSY"
        Me.CmbSY.Size = New System.Drawing.Size(103, 24)
        Me.CmbSY.TabIndex = 13
        '
        'NBottom
        '
        Me.NBottom.Location = New System.Drawing.Point(298, 206)
        Me.NBottom.Maximum = New Decimal(New Integer() {95, 0, 0, 0})
        Me.NBottom.Name = "NBottom"
        Me.NBottom.Size = New System.Drawing.Size(44, 22)
        Me.NBottom.TabIndex = 12
        Me.NBottom.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NRight
        '
        Me.NRight.Location = New System.Drawing.Point(248, 206)
        Me.NRight.Maximum = New Decimal(New Integer() {95, 0, 0, 0})
        Me.NRight.Name = "NRight"
        Me.NRight.Size = New System.Drawing.Size(44, 22)
        Me.NRight.TabIndex = 12
        '
        'NTop
        '
        Me.NTop.Location = New System.Drawing.Point(192, 206)
        Me.NTop.Maximum = New Decimal(New Integer() {95, 0, 0, 0})
        Me.NTop.Name = "NTop"
        Me.NTop.Size = New System.Drawing.Size(44, 22)
        Me.NTop.TabIndex = 12
        '
        'NLeft
        '
        Me.NLeft.Location = New System.Drawing.Point(142, 206)
        Me.NLeft.Maximum = New Decimal(New Integer() {95, 0, 0, 0})
        Me.NLeft.Name = "NLeft"
        Me.NLeft.Size = New System.Drawing.Size(44, 22)
        Me.NLeft.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(146, 186)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 17)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "左"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(295, 186)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 17)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "下"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(248, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 17)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "右"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(189, 187)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "上"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 186)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 17)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "裁剪参数(单位%)："
        '
        'ChWaterMark
        '
        Me.ChWaterMark.AutoSize = True
        Me.ChWaterMark.Location = New System.Drawing.Point(12, 303)
        Me.ChWaterMark.Name = "ChWaterMark"
        Me.ChWaterMark.Size = New System.Drawing.Size(86, 21)
        Me.ChWaterMark.TabIndex = 9
        Me.ChWaterMark.Text = "图片水印"
        Me.ChWaterMark.UseVisualStyleBackColor = True
        '
        'ChKeep
        '
        Me.ChKeep.AutoSize = True
        Me.ChKeep.Location = New System.Drawing.Point(514, 207)
        Me.ChKeep.Name = "ChKeep"
        Me.ChKeep.Size = New System.Drawing.Size(100, 21)
        Me.ChKeep.TabIndex = 8
        Me.ChKeep.Text = "保留原格式"
        Me.ChKeep.UseVisualStyleBackColor = True
        '
        'ChOverWr
        '
        Me.ChOverWr.AutoSize = True
        Me.ChOverWr.Location = New System.Drawing.Point(513, 306)
        Me.ChOverWr.Name = "ChOverWr"
        Me.ChOverWr.Size = New System.Drawing.Size(86, 21)
        Me.ChOverWr.TabIndex = 7
        Me.ChOverWr.Text = "覆盖保存"
        Me.ChOverWr.UseVisualStyleBackColor = True
        '
        'BTxt
        '
        Me.BTxt.Enabled = False
        Me.BTxt.Location = New System.Drawing.Point(356, 18)
        Me.BTxt.Name = "BTxt"
        Me.BTxt.Size = New System.Drawing.Size(155, 32)
        Me.BTxt.TabIndex = 6
        Me.BTxt.Text = "图片来自的txt..."
        Me.ToolTip1.SetToolTip(Me.BTxt, "Txt文档中保存的图片文件名要包含文件路径")
        Me.BTxt.UseVisualStyleBackColor = True
        '
        'BSY
        '
        Me.BSY.Enabled = False
        Me.BSY.Location = New System.Drawing.Point(243, 18)
        Me.BSY.Name = "BSY"
        Me.BSY.Size = New System.Drawing.Size(108, 32)
        Me.BSY.TabIndex = 6
        Me.BSY.Text = "图片水印..."
        Me.BSY.UseVisualStyleBackColor = True
        '
        'BCutDo
        '
        Me.BCutDo.Location = New System.Drawing.Point(517, 18)
        Me.BCutDo.Name = "BCutDo"
        Me.BCutDo.Size = New System.Drawing.Size(97, 32)
        Me.BCutDo.TabIndex = 6
        Me.BCutDo.Text = "图片裁剪"
        Me.BCutDo.UseVisualStyleBackColor = True
        '
        'BOutDir
        '
        Me.BOutDir.Location = New System.Drawing.Point(125, 18)
        Me.BOutDir.Name = "BOutDir"
        Me.BOutDir.Size = New System.Drawing.Size(112, 32)
        Me.BOutDir.TabIndex = 6
        Me.BOutDir.Text = "输出目录..."
        Me.BOutDir.UseVisualStyleBackColor = True
        '
        'BIndir
        '
        Me.BIndir.Location = New System.Drawing.Point(6, 18)
        Me.BIndir.Name = "BIndir"
        Me.BIndir.Size = New System.Drawing.Size(113, 32)
        Me.BIndir.TabIndex = 6
        Me.BIndir.Text = "输入目录..."
        Me.BIndir.UseVisualStyleBackColor = True
        '
        'LTxt
        '
        Me.LTxt.AutoSize = True
        Me.LTxt.Location = New System.Drawing.Point(99, 161)
        Me.LTxt.Name = "LTxt"
        Me.LTxt.Size = New System.Drawing.Size(190, 17)
        Me.LTxt.TabIndex = 4
        Me.LTxt.Text = "图片文件来自的txt文件未指定"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 161)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 17)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "图片来自："
        '
        'LSY
        '
        Me.LSY.AutoSize = True
        Me.LSY.Location = New System.Drawing.Point(99, 139)
        Me.LSY.Name = "LSY"
        Me.LSY.Size = New System.Drawing.Size(134, 17)
        Me.LSY.TabIndex = 4
        Me.LSY.Text = "图片水印文件未指定"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 17)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "水印图片："
        '
        'LOutDir
        '
        Me.LOutDir.AutoSize = True
        Me.LOutDir.Location = New System.Drawing.Point(100, 94)
        Me.LOutDir.Name = "LOutDir"
        Me.LOutDir.Size = New System.Drawing.Size(120, 17)
        Me.LOutDir.TabIndex = 4
        Me.LOutDir.Text = "输出文件夹未指定"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "输出目录："
        '
        'LInDir
        '
        Me.LInDir.AutoSize = True
        Me.LInDir.Location = New System.Drawing.Point(99, 53)
        Me.LInDir.Name = "LInDir"
        Me.LInDir.Size = New System.Drawing.Size(120, 17)
        Me.LInDir.TabIndex = 5
        Me.LInDir.Text = "输入文件夹未指定"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "输入目录："
        '
        'LSt
        '
        Me.LSt.AutoSize = True
        Me.LSt.Location = New System.Drawing.Point(7, 396)
        Me.LSt.Name = "LSt"
        Me.LSt.Size = New System.Drawing.Size(92, 17)
        Me.LSt.TabIndex = 3
        Me.LSt.Text = "状态：未就绪"
        '
        'FOpen
        '
        Me.FOpen.FileName = "OpenFileDialog1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 413)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "技术支持：QQ10000000。"
        '
        'LPre
        '
        Me.LPre.AutoSize = True
        Me.LPre.Font = New System.Drawing.Font("Microsoft YaHei", 40.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPre.ForeColor = System.Drawing.Color.Red
        Me.LPre.Location = New System.Drawing.Point(629, 9)
        Me.LPre.Name = "LPre"
        Me.LPre.Size = New System.Drawing.Size(107, 91)
        Me.LPre.TabIndex = 5
        Me.LPre.Text = "字"
        '
        'LPre2
        '
        Me.LPre2.AutoSize = True
        Me.LPre2.Location = New System.Drawing.Point(515, 349)
        Me.LPre2.Name = "LPre2"
        Me.LPre2.Size = New System.Drawing.Size(0, 17)
        Me.LPre2.TabIndex = 6
        '
        'LScale
        '
        Me.LScale.AutoSize = True
        Me.LScale.Font = New System.Drawing.Font("Microsoft YaHei", 40.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LScale.ForeColor = System.Drawing.Color.Red
        Me.LScale.Location = New System.Drawing.Point(629, 97)
        Me.LScale.Name = "LScale"
        Me.LScale.Size = New System.Drawing.Size(1049, 91)
        Me.LScale.TabIndex = 7
        Me.LScale.Text = "在此指定水印文字，最多100个字"
        Me.LScale.Visible = False
        '
        'BStop
        '
        Me.BStop.Location = New System.Drawing.Point(485, 396)
        Me.BStop.Name = "BStop"
        Me.BStop.Size = New System.Drawing.Size(115, 37)
        Me.BStop.TabIndex = 8
        Me.BStop.Text = "终止"
        Me.BStop.UseVisualStyleBackColor = True
        Me.BStop.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 439)
        Me.Controls.Add(Me.BStop)
        Me.Controls.Add(Me.LScale)
        Me.Controls.Add(Me.LPre2)
        Me.Controls.Add(Me.LPre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LSt)
        Me.Controls.Add(Me.Gb)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(650, 486)
        Me.MinimumSize = New System.Drawing.Size(650, 486)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1"
        Me.Text = "亿彩大容量图片裁剪器"
        Me.Gb.ResumeLayout(False)
        Me.Gb.PerformLayout()
        CType(Me.NFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PFontcolor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Gb As System.Windows.Forms.GroupBox
    Friend WithEvents LOutDir As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LInDir As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BCutDo As System.Windows.Forms.Button
    Friend WithEvents BOutDir As System.Windows.Forms.Button
    Friend WithEvents BIndir As System.Windows.Forms.Button
    Friend WithEvents ChOverWr As System.Windows.Forms.CheckBox
    Friend WithEvents ChKeep As System.Windows.Forms.CheckBox
    Friend WithEvents ChWaterMark As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents NRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents NLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents BSY As System.Windows.Forms.Button
    Friend WithEvents LSY As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CmbSY As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents NZoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents LSt As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CmbOut As System.Windows.Forms.ComboBox
    Friend WithEvents FCdg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChSYTxt As System.Windows.Forms.CheckBox
    Friend WithEvents TSY As System.Windows.Forms.TextBox
    Friend WithEvents PFontcolor As System.Windows.Forms.PictureBox
    Friend WithEvents CCdg As System.Windows.Forms.ColorDialog
    Friend WithEvents NFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents LPre As System.Windows.Forms.Label
    Friend WithEvents ChB As System.Windows.Forms.CheckBox
    Friend WithEvents LPre2 As System.Windows.Forms.Label
    Friend WithEvents LTxt As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BTxt As System.Windows.Forms.Button
    Friend WithEvents ChFrom As System.Windows.Forms.CheckBox
    Friend WithEvents CmbSyPos As System.Windows.Forms.ComboBox
    Friend WithEvents LScale As System.Windows.Forms.Label
    Friend WithEvents CmbFontname As System.Windows.Forms.ComboBox
    Friend WithEvents ChFold As System.Windows.Forms.CheckBox
    Friend WithEvents LFold As System.Windows.Forms.Label
    Friend WithEvents ChOmit As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TOutDir As System.Windows.Forms.TextBox
    Friend WithEvents TIndir As System.Windows.Forms.TextBox
    Friend WithEvents TTxtDir As System.Windows.Forms.TextBox
    Friend WithEvents BStop As System.Windows.Forms.Button

End Class
