<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class H002
    Inherits sysPublic.frmBaseForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(H002))
        Me.TimerTin = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnFindNG = New System.Windows.Forms.Button
        Me.btnFindOK = New System.Windows.Forms.Button
        Me.btnFindCount = New System.Windows.Forms.Button
        Me.btnFindCur = New System.Windows.Forms.Button
        Me.txtISNCur = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtRateOK = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtRateNG = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtISNNG = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtISNOK = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtISNCount = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstC1 = New System.Windows.Forms.ColumnHeader
        Me.lstC2 = New System.Windows.Forms.ColumnHeader
        Me.lstC3 = New System.Windows.Forms.ColumnHeader
        Me.lstC4 = New System.Windows.Forms.ColumnHeader
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.lblC002Old = New System.Windows.Forms.Label
        Me.lblC002State = New System.Windows.Forms.Label
        Me.btnNG = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC002 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtC007 = New System.Windows.Forms.TextBox
        Me.lblC007 = New System.Windows.Forms.Label
        Me.txtC006 = New System.Windows.Forms.TextBox
        Me.lblC006 = New System.Windows.Forms.Label
        Me.btnOpen = New System.Windows.Forms.Button
        Me.txtC005OpenTime = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblOpenTime = New System.Windows.Forms.Label
        Me.txtC005 = New System.Windows.Forms.TextBox
        Me.lblC005 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.Images.SetKeyName(0, "bullet_pink.png")
        Me.imgLst.Images.SetKeyName(1, "bullet_orange.png")
        Me.imgLst.Images.SetKeyName(2, "bullet_arrow_down.png")
        Me.imgLst.Images.SetKeyName(3, "bullet_delete.png")
        Me.imgLst.Images.SetKeyName(4, "Find.png")
        '
        'TimerTin
        '
        Me.TimerTin.Interval = 1000
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnFindNG)
        Me.GroupBox1.Controls.Add(Me.btnFindOK)
        Me.GroupBox1.Controls.Add(Me.btnFindCount)
        Me.GroupBox1.Controls.Add(Me.btnFindCur)
        Me.GroupBox1.Controls.Add(Me.txtISNCur)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtRateOK)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtRateNG)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtISNNG)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtISNOK)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtISNCount)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 233)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(357, 292)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(44, 226)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(260, 50)
        Me.PictureBox1.TabIndex = 74
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(281, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 12)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "%"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(281, 156)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 12)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "%"
        '
        'btnFindNG
        '
        Me.btnFindNG.BackgroundImage = CType(resources.GetObject("btnFindNG.BackgroundImage"), System.Drawing.Image)
        Me.btnFindNG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindNG.ImageIndex = 4
        Me.btnFindNG.Location = New System.Drawing.Point(281, 119)
        Me.btnFindNG.Name = "btnFindNG"
        Me.btnFindNG.Size = New System.Drawing.Size(23, 23)
        Me.btnFindNG.TabIndex = 3
        Me.btnFindNG.UseVisualStyleBackColor = True
        '
        'btnFindOK
        '
        Me.btnFindOK.BackgroundImage = CType(resources.GetObject("btnFindOK.BackgroundImage"), System.Drawing.Image)
        Me.btnFindOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindOK.ImageIndex = 4
        Me.btnFindOK.Location = New System.Drawing.Point(281, 87)
        Me.btnFindOK.Name = "btnFindOK"
        Me.btnFindOK.Size = New System.Drawing.Size(23, 23)
        Me.btnFindOK.TabIndex = 2
        Me.btnFindOK.UseVisualStyleBackColor = True
        '
        'btnFindCount
        '
        Me.btnFindCount.BackgroundImage = CType(resources.GetObject("btnFindCount.BackgroundImage"), System.Drawing.Image)
        Me.btnFindCount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindCount.ImageIndex = 4
        Me.btnFindCount.Location = New System.Drawing.Point(281, 55)
        Me.btnFindCount.Name = "btnFindCount"
        Me.btnFindCount.Size = New System.Drawing.Size(23, 23)
        Me.btnFindCount.TabIndex = 1
        Me.btnFindCount.UseVisualStyleBackColor = True
        '
        'btnFindCur
        '
        Me.btnFindCur.BackgroundImage = CType(resources.GetObject("btnFindCur.BackgroundImage"), System.Drawing.Image)
        Me.btnFindCur.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindCur.ImageIndex = 4
        Me.btnFindCur.Location = New System.Drawing.Point(281, 23)
        Me.btnFindCur.Name = "btnFindCur"
        Me.btnFindCur.Size = New System.Drawing.Size(23, 23)
        Me.btnFindCur.TabIndex = 0
        Me.btnFindCur.UseVisualStyleBackColor = True
        '
        'txtISNCur
        '
        Me.txtISNCur.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtISNCur.Location = New System.Drawing.Point(101, 21)
        Me.txtISNCur.Name = "txtISNCur"
        Me.txtISNCur.ReadOnly = True
        Me.txtISNCur.Size = New System.Drawing.Size(174, 26)
        Me.txtISNCur.TabIndex = 4
        Me.txtISNCur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(42, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "當前數量"
        '
        'txtRateOK
        '
        Me.txtRateOK.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtRateOK.Location = New System.Drawing.Point(101, 181)
        Me.txtRateOK.Name = "txtRateOK"
        Me.txtRateOK.ReadOnly = True
        Me.txtRateOK.Size = New System.Drawing.Size(174, 26)
        Me.txtRateOK.TabIndex = 9
        Me.txtRateOK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(54, 188)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "直通率"
        '
        'txtRateNG
        '
        Me.txtRateNG.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtRateNG.Location = New System.Drawing.Point(101, 149)
        Me.txtRateNG.Name = "txtRateNG"
        Me.txtRateNG.ReadOnly = True
        Me.txtRateNG.Size = New System.Drawing.Size(174, 26)
        Me.txtRateNG.TabIndex = 8
        Me.txtRateNG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(54, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "不良率"
        '
        'txtISNNG
        '
        Me.txtISNNG.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtISNNG.Location = New System.Drawing.Point(101, 117)
        Me.txtISNNG.Name = "txtISNNG"
        Me.txtISNNG.ReadOnly = True
        Me.txtISNNG.Size = New System.Drawing.Size(174, 26)
        Me.txtISNNG.TabIndex = 7
        Me.txtISNNG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(42, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "不良數量"
        '
        'txtISNOK
        '
        Me.txtISNOK.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtISNOK.Location = New System.Drawing.Point(101, 85)
        Me.txtISNOK.Name = "txtISNOK"
        Me.txtISNOK.ReadOnly = True
        Me.txtISNOK.Size = New System.Drawing.Size(174, 26)
        Me.txtISNOK.TabIndex = 6
        Me.txtISNOK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(42, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "良品數量"
        '
        'txtISNCount
        '
        Me.txtISNCount.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtISNCount.Location = New System.Drawing.Point(101, 53)
        Me.txtISNCount.Name = "txtISNCount"
        Me.txtISNCount.ReadOnly = True
        Me.txtISNCount.Size = New System.Drawing.Size(174, 26)
        Me.txtISNCount.TabIndex = 5
        Me.txtISNCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(42, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "條碼數量"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(375, 233)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(389, 296)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Controls.Add(Me.btnSave)
        Me.TabPage1.Controls.Add(Me.txtC003)
        Me.TabPage1.Controls.Add(Me.lblC003)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(381, 271)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "不良內容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstC1, Me.lstC2, Me.lstC3, Me.lstC4})
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(8, 43)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(367, 222)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 2
        Me.lstResult.UseCompatibleStateImageBehavior = False
        Me.lstResult.View = System.Windows.Forms.View.Details
        '
        'lstC1
        '
        Me.lstC1.Text = "序號"
        Me.lstC1.Width = 43
        '
        'lstC2
        '
        Me.lstC2.Text = "不良代碼"
        Me.lstC2.Width = 88
        '
        'lstC3
        '
        Me.lstC3.Text = "不良名稱"
        Me.lstC3.Width = 229
        '
        'lstC4
        '
        Me.lstC4.Text = "不良ID"
        Me.lstC4.Width = 0
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(300, 9)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtC003
        '
        Me.txtC003.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC003.Location = New System.Drawing.Point(65, 10)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(211, 22)
        Me.txtC003.TabIndex = 0
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(6, 14)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(53, 12)
        Me.lblC003.TabIndex = 0
        Me.lblC003.Text = "不良代碼"
        '
        'lblC002Old
        '
        Me.lblC002Old.BackColor = System.Drawing.Color.Olive
        Me.lblC002Old.Font = New System.Drawing.Font("SimSun", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblC002Old.ForeColor = System.Drawing.Color.Yellow
        Me.lblC002Old.Location = New System.Drawing.Point(375, 105)
        Me.lblC002Old.Name = "lblC002Old"
        Me.lblC002Old.Size = New System.Drawing.Size(389, 41)
        Me.lblC002Old.TabIndex = 47
        Me.lblC002Old.Text = "ABCDFIGLIGLIKG167892ADEGLPITU5A32"
        Me.lblC002Old.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblC002State
        '
        Me.lblC002State.BackColor = System.Drawing.Color.Olive
        Me.lblC002State.Font = New System.Drawing.Font("SimSun", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblC002State.ForeColor = System.Drawing.Color.Yellow
        Me.lblC002State.Location = New System.Drawing.Point(375, 140)
        Me.lblC002State.Name = "lblC002State"
        Me.lblC002State.Size = New System.Drawing.Size(389, 30)
        Me.lblC002State.TabIndex = 48
        Me.lblC002State.Text = "OK"
        Me.lblC002State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNG
        '
        Me.btnNG.Location = New System.Drawing.Point(584, 179)
        Me.btnNG.Name = "btnNG"
        Me.btnNG.Size = New System.Drawing.Size(75, 38)
        Me.btnNG.TabIndex = 3
        Me.btnNG.Text = "NG"
        Me.btnNG.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(454, 179)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 38)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Font = New System.Drawing.Font("SimSun", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtC002.ForeColor = System.Drawing.Color.Black
        Me.txtC002.Location = New System.Drawing.Point(375, 73)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(389, 29)
        Me.txtC002.TabIndex = 1
        Me.txtC002.Text = "ABCDFIGLIGLIKG167892ADEGLPITU5A32"
        '
        'lblC002
        '
        Me.lblC002.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblC002.Location = New System.Drawing.Point(375, 47)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(389, 23)
        Me.lblC002.TabIndex = 46
        Me.lblC002.Text = "條碼編號"
        Me.lblC002.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtC007)
        Me.GroupBox2.Controls.Add(Me.lblC007)
        Me.GroupBox2.Controls.Add(Me.txtC006)
        Me.GroupBox2.Controls.Add(Me.lblC006)
        Me.GroupBox2.Controls.Add(Me.btnOpen)
        Me.GroupBox2.Controls.Add(Me.txtC005OpenTime)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.lblOpenTime)
        Me.GroupBox2.Controls.Add(Me.txtC005)
        Me.GroupBox2.Controls.Add(Me.lblC005)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(357, 177)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'txtC007
        '
        Me.txtC007.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC007.Location = New System.Drawing.Point(101, 145)
        Me.txtC007.Name = "txtC007"
        Me.txtC007.Size = New System.Drawing.Size(174, 22)
        Me.txtC007.TabIndex = 2
        '
        'lblC007
        '
        Me.lblC007.AutoSize = True
        Me.lblC007.Location = New System.Drawing.Point(42, 150)
        Me.lblC007.Name = "lblC007"
        Me.lblC007.Size = New System.Drawing.Size(53, 12)
        Me.lblC007.TabIndex = 18
        Me.lblC007.Text = "刮刀編號"
        '
        'txtC006
        '
        Me.txtC006.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC006.Location = New System.Drawing.Point(101, 116)
        Me.txtC006.Name = "txtC006"
        Me.txtC006.Size = New System.Drawing.Size(174, 22)
        Me.txtC006.TabIndex = 1
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(42, 121)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(53, 12)
        Me.lblC006.TabIndex = 16
        Me.lblC006.Text = "鋼網編號"
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(283, 145)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(68, 23)
        Me.btnOpen.TabIndex = 3
        Me.btnOpen.Text = "確定"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'txtC005OpenTime
        '
        Me.txtC005OpenTime.Location = New System.Drawing.Point(101, 88)
        Me.txtC005OpenTime.Name = "txtC005OpenTime"
        Me.txtC005OpenTime.ReadOnly = True
        Me.txtC005OpenTime.Size = New System.Drawing.Size(174, 22)
        Me.txtC005OpenTime.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(42, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "開封時間"
        '
        'lblOpenTime
        '
        Me.lblOpenTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblOpenTime.Font = New System.Drawing.Font("SimSun", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblOpenTime.ForeColor = System.Drawing.Color.White
        Me.lblOpenTime.Location = New System.Drawing.Point(101, 18)
        Me.lblOpenTime.Name = "lblOpenTime"
        Me.lblOpenTime.Size = New System.Drawing.Size(174, 39)
        Me.lblOpenTime.TabIndex = 5
        Me.lblOpenTime.Text = "20:15:30"
        Me.lblOpenTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtC005
        '
        Me.txtC005.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC005.Location = New System.Drawing.Point(101, 60)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.Size = New System.Drawing.Size(174, 22)
        Me.txtC005.TabIndex = 0
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(42, 65)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(53, 12)
        Me.lblC005.TabIndex = 3
        Me.lblC005.Text = "錫膏編號"
        '
        'H002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(776, 554)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblC002Old)
        Me.Controls.Add(Me.lblC002State)
        Me.Controls.Add(Me.btnNG)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtC002)
        Me.Controls.Add(Me.lblC002)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "H002"
        Me.Text = "錫膏印刷-錫膏"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.lblC002, 0)
        Me.Controls.SetChildIndex(Me.txtC002, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnNG, 0)
        Me.Controls.SetChildIndex(Me.lblC002State, 0)
        Me.Controls.SetChildIndex(Me.lblC002Old, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TimerTin As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFindNG As System.Windows.Forms.Button
    Friend WithEvents btnFindOK As System.Windows.Forms.Button
    Friend WithEvents btnFindCount As System.Windows.Forms.Button
    Friend WithEvents btnFindCur As System.Windows.Forms.Button
    Friend WithEvents txtISNCur As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtRateOK As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRateNG As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtISNNG As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtISNOK As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtISNCount As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstC1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents lblC002Old As System.Windows.Forms.Label
    Friend WithEvents lblC002State As System.Windows.Forms.Label
    Friend WithEvents btnNG As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents txtC005OpenTime As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblOpenTime As System.Windows.Forms.Label
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC007 As System.Windows.Forms.TextBox
    Friend WithEvents lblC007 As System.Windows.Forms.Label
    Friend WithEvents txtC006 As System.Windows.Forms.TextBox
    Friend WithEvents lblC006 As System.Windows.Forms.Label

End Class
