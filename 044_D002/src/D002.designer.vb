<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class D002
    Inherits sysPublic.frmBaseForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(D002))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnFindBegin = New System.Windows.Forms.Button()
        Me.tvwBegin = New System.Windows.Forms.TreeView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnFindResult = New System.Windows.Forms.Button()
        Me.tvwResult = New System.Windows.Forms.TreeView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnFindEnd = New System.Windows.Forms.Button()
        Me.tvwEnd = New System.Windows.Forms.TreeView()
        Me.grpBox = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nUDC016 = New System.Windows.Forms.NumericUpDown()
        Me.lblC016 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nUDC018 = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nUDC017 = New System.Windows.Forms.NumericUpDown()
        Me.lblC017 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nUDC015 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nUDC014 = New System.Windows.Forms.NumericUpDown()
        Me.lblC014 = New System.Windows.Forms.Label()
        Me.chkC013 = New System.Windows.Forms.CheckBox()
        Me.lblC013 = New System.Windows.Forms.Label()
        Me.chkC010 = New System.Windows.Forms.CheckBox()
        Me.lblC010 = New System.Windows.Forms.Label()
        Me.txtC005 = New System.Windows.Forms.TextBox()
        Me.lblC005 = New System.Windows.Forms.Label()
        Me.txtC004 = New System.Windows.Forms.TextBox()
        Me.lblC004 = New System.Windows.Forms.Label()
        Me.txtC003Name = New System.Windows.Forms.TextBox()
        Me.lblC003Name = New System.Windows.Forms.Label()
        Me.txtC002 = New System.Windows.Forms.TextBox()
        Me.lblC002 = New System.Windows.Forms.Label()
        Me.TimerEnd = New System.Windows.Forms.Timer(Me.components)
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.lblBegin = New System.Windows.Forms.Label()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnBegin = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpBox.SuspendLayout()
        CType(Me.nUDC016, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDC018, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDC017, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDC015, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDC014, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.Images.SetKeyName(0, "bullet_pink.png")
        Me.imgLst.Images.SetKeyName(1, "bullet_orange.png")
        Me.imgLst.Images.SetKeyName(2, "bullet_arrow_down.png")
        Me.imgLst.Images.SetKeyName(3, "bullet_delete.png")
        Me.imgLst.Images.SetKeyName(4, "bullet_green.png")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 38)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(268, 491)
        Me.TabControl1.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnFindBegin)
        Me.TabPage1.Controls.Add(Me.tvwBegin)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(260, 466)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "回溫錫膏"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnFindBegin
        '
        Me.btnFindBegin.Location = New System.Drawing.Point(93, 437)
        Me.btnFindBegin.Name = "btnFindBegin"
        Me.btnFindBegin.Size = New System.Drawing.Size(75, 23)
        Me.btnFindBegin.TabIndex = 1
        Me.btnFindBegin.Text = "查詢"
        Me.btnFindBegin.UseVisualStyleBackColor = True
        '
        'tvwBegin
        '
        Me.tvwBegin.ImageIndex = 0
        Me.tvwBegin.ImageList = Me.imgLst
        Me.tvwBegin.Location = New System.Drawing.Point(6, 6)
        Me.tvwBegin.Name = "tvwBegin"
        Me.tvwBegin.SelectedImageIndex = 2
        Me.tvwBegin.ShowRootLines = False
        Me.tvwBegin.Size = New System.Drawing.Size(248, 425)
        Me.tvwBegin.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnFindResult)
        Me.TabPage2.Controls.Add(Me.tvwResult)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(260, 466)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "回溫中錫膏"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnFindResult
        '
        Me.btnFindResult.Location = New System.Drawing.Point(93, 437)
        Me.btnFindResult.Name = "btnFindResult"
        Me.btnFindResult.Size = New System.Drawing.Size(75, 23)
        Me.btnFindResult.TabIndex = 3
        Me.btnFindResult.Text = "查詢"
        Me.btnFindResult.UseVisualStyleBackColor = True
        '
        'tvwResult
        '
        Me.tvwResult.ImageIndex = 1
        Me.tvwResult.ImageList = Me.imgLst
        Me.tvwResult.Location = New System.Drawing.Point(6, 6)
        Me.tvwResult.Name = "tvwResult"
        Me.tvwResult.SelectedImageIndex = 2
        Me.tvwResult.ShowRootLines = False
        Me.tvwResult.Size = New System.Drawing.Size(248, 425)
        Me.tvwResult.TabIndex = 2
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnFindEnd)
        Me.TabPage3.Controls.Add(Me.tvwEnd)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(260, 466)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "未結束回溫錫膏"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnFindEnd
        '
        Me.btnFindEnd.Location = New System.Drawing.Point(93, 437)
        Me.btnFindEnd.Name = "btnFindEnd"
        Me.btnFindEnd.Size = New System.Drawing.Size(75, 23)
        Me.btnFindEnd.TabIndex = 3
        Me.btnFindEnd.Text = "查詢"
        Me.btnFindEnd.UseVisualStyleBackColor = True
        '
        'tvwEnd
        '
        Me.tvwEnd.ImageIndex = 4
        Me.tvwEnd.ImageList = Me.imgLst
        Me.tvwEnd.Location = New System.Drawing.Point(6, 6)
        Me.tvwEnd.Name = "tvwEnd"
        Me.tvwEnd.SelectedImageIndex = 2
        Me.tvwEnd.ShowRootLines = False
        Me.tvwEnd.Size = New System.Drawing.Size(248, 425)
        Me.tvwEnd.TabIndex = 2
        '
        'grpBox
        '
        Me.grpBox.Controls.Add(Me.Label13)
        Me.grpBox.Controls.Add(Me.nUDC016)
        Me.grpBox.Controls.Add(Me.lblC016)
        Me.grpBox.Controls.Add(Me.Label14)
        Me.grpBox.Controls.Add(Me.nUDC018)
        Me.grpBox.Controls.Add(Me.Label15)
        Me.grpBox.Controls.Add(Me.nUDC017)
        Me.grpBox.Controls.Add(Me.lblC017)
        Me.grpBox.Controls.Add(Me.Label11)
        Me.grpBox.Controls.Add(Me.nUDC015)
        Me.grpBox.Controls.Add(Me.Label10)
        Me.grpBox.Controls.Add(Me.nUDC014)
        Me.grpBox.Controls.Add(Me.lblC014)
        Me.grpBox.Controls.Add(Me.chkC013)
        Me.grpBox.Controls.Add(Me.lblC013)
        Me.grpBox.Controls.Add(Me.chkC010)
        Me.grpBox.Controls.Add(Me.lblC010)
        Me.grpBox.Controls.Add(Me.txtC005)
        Me.grpBox.Controls.Add(Me.lblC005)
        Me.grpBox.Controls.Add(Me.txtC004)
        Me.grpBox.Controls.Add(Me.lblC004)
        Me.grpBox.Controls.Add(Me.txtC003Name)
        Me.grpBox.Controls.Add(Me.lblC003Name)
        Me.grpBox.Controls.Add(Me.txtC002)
        Me.grpBox.Controls.Add(Me.lblC002)
        Me.grpBox.Location = New System.Drawing.Point(286, 59)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(380, 266)
        Me.grpBox.TabIndex = 13
        Me.grpBox.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(225, 233)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 12)
        Me.Label13.TabIndex = 79
        Me.Label13.Text = "(H)"
        '
        'nUDC016
        '
        Me.nUDC016.Enabled = False
        Me.nUDC016.Location = New System.Drawing.Point(153, 228)
        Me.nUDC016.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nUDC016.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDC016.Name = "nUDC016"
        Me.nUDC016.Size = New System.Drawing.Size(66, 22)
        Me.nUDC016.TabIndex = 77
        Me.nUDC016.Value = New Decimal(New Integer() {168, 0, 0, 0})
        '
        'lblC016
        '
        Me.lblC016.AutoSize = True
        Me.lblC016.Location = New System.Drawing.Point(22, 233)
        Me.lblC016.Name = "lblC016"
        Me.lblC016.Size = New System.Drawing.Size(125, 12)
        Me.lblC016.TabIndex = 78
        Me.lblC016.Text = "回溫後未使用報廢時間"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(321, 205)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 12)
        Me.Label14.TabIndex = 76
        Me.Label14.Text = "(mi)"
        '
        'nUDC018
        '
        Me.nUDC018.Enabled = False
        Me.nUDC018.Location = New System.Drawing.Point(249, 200)
        Me.nUDC018.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDC018.Name = "nUDC018"
        Me.nUDC018.Size = New System.Drawing.Size(66, 22)
        Me.nUDC018.TabIndex = 73
        Me.nUDC018.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(225, 205)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "至"
        '
        'nUDC017
        '
        Me.nUDC017.Enabled = False
        Me.nUDC017.Location = New System.Drawing.Point(153, 200)
        Me.nUDC017.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDC017.Name = "nUDC017"
        Me.nUDC017.Size = New System.Drawing.Size(66, 22)
        Me.nUDC017.TabIndex = 72
        Me.nUDC017.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblC017
        '
        Me.lblC017.AutoSize = True
        Me.lblC017.Location = New System.Drawing.Point(94, 205)
        Me.lblC017.Name = "lblC017"
        Me.lblC017.Size = New System.Drawing.Size(53, 12)
        Me.lblC017.TabIndex = 74
        Me.lblC017.Text = "攪拌時間"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(321, 177)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 12)
        Me.Label11.TabIndex = 71
        Me.Label11.Text = "(H)"
        '
        'nUDC015
        '
        Me.nUDC015.Enabled = False
        Me.nUDC015.Location = New System.Drawing.Point(249, 172)
        Me.nUDC015.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDC015.Name = "nUDC015"
        Me.nUDC015.Size = New System.Drawing.Size(66, 22)
        Me.nUDC015.TabIndex = 68
        Me.nUDC015.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(225, 177)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "至"
        '
        'nUDC014
        '
        Me.nUDC014.Enabled = False
        Me.nUDC014.Location = New System.Drawing.Point(153, 172)
        Me.nUDC014.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDC014.Name = "nUDC014"
        Me.nUDC014.Size = New System.Drawing.Size(66, 22)
        Me.nUDC014.TabIndex = 67
        Me.nUDC014.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lblC014
        '
        Me.lblC014.AutoSize = True
        Me.lblC014.Location = New System.Drawing.Point(93, 177)
        Me.lblC014.Name = "lblC014"
        Me.lblC014.Size = New System.Drawing.Size(53, 12)
        Me.lblC014.TabIndex = 69
        Me.lblC014.Text = "回溫時間"
        '
        'chkC013
        '
        Me.chkC013.AutoSize = True
        Me.chkC013.Enabled = False
        Me.chkC013.Location = New System.Drawing.Point(153, 152)
        Me.chkC013.Name = "chkC013"
        Me.chkC013.Size = New System.Drawing.Size(15, 14)
        Me.chkC013.TabIndex = 64
        Me.chkC013.UseVisualStyleBackColor = True
        '
        'lblC013
        '
        Me.lblC013.AutoSize = True
        Me.lblC013.Location = New System.Drawing.Point(58, 153)
        Me.lblC013.Name = "lblC013"
        Me.lblC013.Size = New System.Drawing.Size(89, 12)
        Me.lblC013.TabIndex = 66
        Me.lblC013.Text = "監控回溫、攪拌"
        '
        'chkC010
        '
        Me.chkC010.AutoSize = True
        Me.chkC010.Enabled = False
        Me.chkC010.Location = New System.Drawing.Point(153, 132)
        Me.chkC010.Name = "chkC010"
        Me.chkC010.Size = New System.Drawing.Size(15, 14)
        Me.chkC010.TabIndex = 63
        Me.chkC010.UseVisualStyleBackColor = True
        '
        'lblC010
        '
        Me.lblC010.AutoSize = True
        Me.lblC010.Location = New System.Drawing.Point(118, 133)
        Me.lblC010.Name = "lblC010"
        Me.lblC010.Size = New System.Drawing.Size(29, 12)
        Me.lblC010.TabIndex = 65
        Me.lblC010.Text = "含鉛"
        '
        'txtC005
        '
        Me.txtC005.Location = New System.Drawing.Point(153, 104)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.ReadOnly = True
        Me.txtC005.Size = New System.Drawing.Size(162, 22)
        Me.txtC005.TabIndex = 60
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(118, 109)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(29, 12)
        Me.lblC005.TabIndex = 62
        Me.lblC005.Text = "型號"
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(153, 76)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.ReadOnly = True
        Me.txtC004.Size = New System.Drawing.Size(162, 22)
        Me.txtC004.TabIndex = 59
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(106, 81)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(38, 12)
        Me.lblC004.TabIndex = 61
        Me.lblC004.Text = "Lot No"
        '
        'txtC003Name
        '
        Me.txtC003Name.Location = New System.Drawing.Point(153, 48)
        Me.txtC003Name.Name = "txtC003Name"
        Me.txtC003Name.ReadOnly = True
        Me.txtC003Name.Size = New System.Drawing.Size(162, 22)
        Me.txtC003Name.TabIndex = 57
        '
        'lblC003Name
        '
        Me.lblC003Name.AutoSize = True
        Me.lblC003Name.Location = New System.Drawing.Point(82, 53)
        Me.lblC003Name.Name = "lblC003Name"
        Me.lblC003Name.Size = New System.Drawing.Size(65, 12)
        Me.lblC003Name.TabIndex = 58
        Me.lblC003Name.Text = "供應商名稱"
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(153, 20)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.ReadOnly = True
        Me.txtC002.Size = New System.Drawing.Size(162, 22)
        Me.txtC002.TabIndex = 14
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(94, 25)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(53, 12)
        Me.lblC002.TabIndex = 15
        Me.lblC002.Text = "錫膏編號"
        '
        'TimerEnd
        '
        Me.TimerEnd.Interval = 1000
        '
        'lblEnd
        '
        Me.lblEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblEnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEnd.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblEnd.ForeColor = System.Drawing.Color.White
        Me.lblEnd.Location = New System.Drawing.Point(478, 356)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(188, 47)
        Me.lblEnd.TabIndex = 26
        Me.lblEnd.Text = "15:13:01"
        Me.lblEnd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBegin
        '
        Me.lblBegin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblBegin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBegin.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBegin.ForeColor = System.Drawing.Color.White
        Me.lblBegin.Location = New System.Drawing.Point(286, 356)
        Me.lblBegin.Name = "lblBegin"
        Me.lblBegin.Size = New System.Drawing.Size(188, 47)
        Me.lblBegin.TabIndex = 25
        Me.lblBegin.Text = "2010-11-16 15:13:01"
        Me.lblBegin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(494, 429)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(156, 61)
        Me.btnEnd.TabIndex = 24
        Me.btnEnd.Text = "结束回温"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnBegin
        '
        Me.btnBegin.Location = New System.Drawing.Point(302, 429)
        Me.btnBegin.Name = "btnBegin"
        Me.btnBegin.Size = New System.Drawing.Size(156, 61)
        Me.btnBegin.TabIndex = 23
        Me.btnBegin.Text = "开始回温"
        Me.btnBegin.UseVisualStyleBackColor = True
        '
        'D002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.lblBegin)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnBegin)
        Me.Controls.Add(Me.grpBox)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "D002"
        Me.Text = "D002 錫膏回溫"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.grpBox, 0)
        Me.Controls.SetChildIndex(Me.btnBegin, 0)
        Me.Controls.SetChildIndex(Me.btnEnd, 0)
        Me.Controls.SetChildIndex(Me.lblBegin, 0)
        Me.Controls.SetChildIndex(Me.lblEnd, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.grpBox.ResumeLayout(False)
        Me.grpBox.PerformLayout()
        CType(Me.nUDC016, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDC018, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDC017, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDC015, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDC014, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tvwBegin As System.Windows.Forms.TreeView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnFindBegin As System.Windows.Forms.Button
    Friend WithEvents btnFindResult As System.Windows.Forms.Button
    Friend WithEvents tvwResult As System.Windows.Forms.TreeView
    Friend WithEvents btnFindEnd As System.Windows.Forms.Button
    Friend WithEvents tvwEnd As System.Windows.Forms.TreeView
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox
    Friend WithEvents TimerEnd As System.Windows.Forms.Timer
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents txtC003Name As System.Windows.Forms.TextBox
    Friend WithEvents lblC003Name As System.Windows.Forms.Label
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents chkC013 As System.Windows.Forms.CheckBox
    Friend WithEvents lblC013 As System.Windows.Forms.Label
    Friend WithEvents chkC010 As System.Windows.Forms.CheckBox
    Friend WithEvents lblC010 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nUDC015 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nUDC014 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblC014 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nUDC018 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nUDC017 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblC017 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nUDC016 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblC016 As System.Windows.Forms.Label
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents lblBegin As System.Windows.Forms.Label
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnBegin As System.Windows.Forms.Button
End Class
