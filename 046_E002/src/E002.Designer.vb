<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class E002
    Inherits sysPublic.frmBaseForm

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(E002))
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
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.lblBegin = New System.Windows.Forms.Label()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnBegin = New System.Windows.Forms.Button()
        Me.grpBox = New System.Windows.Forms.GroupBox()
        Me.btxtC008 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btxtC007 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtC015 = New System.Windows.Forms.TextBox()
        Me.lblC015 = New System.Windows.Forms.Label()
        Me.txtC014 = New System.Windows.Forms.TextBox()
        Me.lblC014 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nUpC010 = New System.Windows.Forms.NumericUpDown()
        Me.lblC010 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nUpC009 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtC008 = New System.Windows.Forms.TextBox()
        Me.lblC008 = New System.Windows.Forms.Label()
        Me.txtC003Name = New System.Windows.Forms.TextBox()
        Me.lblC003Name = New System.Windows.Forms.Label()
        Me.txtC002 = New System.Windows.Forms.TextBox()
        Me.lblC002 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpBox.SuspendLayout()
        CType(Me.nUpC010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpC009, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabControl1.TabIndex = 3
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
        Me.TabPage1.Text = "需保養料架"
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
        Me.TabPage2.Text = "保養中料架"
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
        Me.TabPage3.Text = "未結束保養料架"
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
        'lblEnd
        '
        Me.lblEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblEnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEnd.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblEnd.ForeColor = System.Drawing.Color.White
        Me.lblEnd.Location = New System.Drawing.Point(494, 427)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(156, 35)
        Me.lblEnd.TabIndex = 31
        Me.lblEnd.Text = "15:13:01"
        Me.lblEnd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBegin
        '
        Me.lblBegin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblBegin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBegin.Font = New System.Drawing.Font("SimSun", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblBegin.ForeColor = System.Drawing.Color.White
        Me.lblBegin.Location = New System.Drawing.Point(302, 427)
        Me.lblBegin.Name = "lblBegin"
        Me.lblBegin.Size = New System.Drawing.Size(156, 35)
        Me.lblBegin.TabIndex = 30
        Me.lblBegin.Text = "2010-11-16"
        Me.lblBegin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(494, 478)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(156, 41)
        Me.btnEnd.TabIndex = 2
        Me.btnEnd.Text = "结束保養"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnBegin
        '
        Me.btnBegin.Location = New System.Drawing.Point(302, 478)
        Me.btnBegin.Name = "btnBegin"
        Me.btnBegin.Size = New System.Drawing.Size(156, 41)
        Me.btnBegin.TabIndex = 1
        Me.btnBegin.Text = "开始保養"
        Me.btnBegin.UseVisualStyleBackColor = True
        '
        'grpBox
        '
        Me.grpBox.Controls.Add(Me.btxtC008)
        Me.grpBox.Controls.Add(Me.Label7)
        Me.grpBox.Controls.Add(Me.btxtC007)
        Me.grpBox.Controls.Add(Me.Label6)
        Me.grpBox.Controls.Add(Me.txtC015)
        Me.grpBox.Controls.Add(Me.lblC015)
        Me.grpBox.Controls.Add(Me.txtC014)
        Me.grpBox.Controls.Add(Me.lblC014)
        Me.grpBox.Controls.Add(Me.Label3)
        Me.grpBox.Controls.Add(Me.nUpC010)
        Me.grpBox.Controls.Add(Me.lblC010)
        Me.grpBox.Controls.Add(Me.Label2)
        Me.grpBox.Controls.Add(Me.nUpC009)
        Me.grpBox.Controls.Add(Me.Label1)
        Me.grpBox.Controls.Add(Me.txtC008)
        Me.grpBox.Controls.Add(Me.lblC008)
        Me.grpBox.Controls.Add(Me.txtC003Name)
        Me.grpBox.Controls.Add(Me.lblC003Name)
        Me.grpBox.Controls.Add(Me.txtC002)
        Me.grpBox.Controls.Add(Me.lblC002)
        Me.grpBox.Location = New System.Drawing.Point(286, 59)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(380, 346)
        Me.grpBox.TabIndex = 0
        Me.grpBox.TabStop = False
        '
        'btxtC008
        '
        Me.btxtC008.Location = New System.Drawing.Point(153, 244)
        Me.btxtC008.Multiline = True
        Me.btxtC008.Name = "btxtC008"
        Me.btxtC008.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.btxtC008.Size = New System.Drawing.Size(162, 96)
        Me.btxtC008.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(94, 247)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 142
        Me.Label7.Text = "保養說明"
        '
        'btxtC007
        '
        Me.btxtC007.Location = New System.Drawing.Point(153, 216)
        Me.btxtC007.Name = "btxtC007"
        Me.btxtC007.Size = New System.Drawing.Size(100, 22)
        Me.btxtC007.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(106, 221)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 140
        Me.Label6.Text = "保養人"
        '
        'txtC015
        '
        Me.txtC015.Location = New System.Drawing.Point(153, 188)
        Me.txtC015.Name = "txtC015"
        Me.txtC015.ReadOnly = True
        Me.txtC015.Size = New System.Drawing.Size(100, 22)
        Me.txtC015.TabIndex = 8
        '
        'lblC015
        '
        Me.lblC015.AutoSize = True
        Me.lblC015.Location = New System.Drawing.Point(46, 193)
        Me.lblC015.Name = "lblC015"
        Me.lblC015.Size = New System.Drawing.Size(101, 12)
        Me.lblC015.TabIndex = 138
        Me.lblC015.Text = "上次保養結束日期"
        '
        'txtC014
        '
        Me.txtC014.Location = New System.Drawing.Point(153, 160)
        Me.txtC014.Name = "txtC014"
        Me.txtC014.ReadOnly = True
        Me.txtC014.Size = New System.Drawing.Size(100, 22)
        Me.txtC014.TabIndex = 7
        '
        'lblC014
        '
        Me.lblC014.AutoSize = True
        Me.lblC014.Location = New System.Drawing.Point(46, 165)
        Me.lblC014.Name = "lblC014"
        Me.lblC014.Size = New System.Drawing.Size(101, 12)
        Me.lblC014.TabIndex = 136
        Me.lblC014.Text = "上次保養開始日期"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(244, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "天"
        '
        'nUpC010
        '
        Me.nUpC010.Enabled = False
        Me.nUpC010.Location = New System.Drawing.Point(153, 132)
        Me.nUpC010.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nUpC010.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpC010.Name = "nUpC010"
        Me.nUpC010.Size = New System.Drawing.Size(85, 22)
        Me.nUpC010.TabIndex = 6
        Me.nUpC010.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblC010
        '
        Me.lblC010.AutoSize = True
        Me.lblC010.Location = New System.Drawing.Point(94, 137)
        Me.lblC010.Name = "lblC010"
        Me.lblC010.Size = New System.Drawing.Size(53, 12)
        Me.lblC010.TabIndex = 134
        Me.lblC010.Text = "保養週期"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(244, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "天"
        '
        'nUpC009
        '
        Me.nUpC009.Enabled = False
        Me.nUpC009.Location = New System.Drawing.Point(153, 104)
        Me.nUpC009.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nUpC009.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpC009.Name = "nUpC009"
        Me.nUpC009.Size = New System.Drawing.Size(85, 22)
        Me.nUpC009.TabIndex = 5
        Me.nUpC009.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(94, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "工作週期"
        '
        'txtC008
        '
        Me.txtC008.Location = New System.Drawing.Point(153, 76)
        Me.txtC008.Name = "txtC008"
        Me.txtC008.ReadOnly = True
        Me.txtC008.Size = New System.Drawing.Size(100, 22)
        Me.txtC008.TabIndex = 4
        '
        'lblC008
        '
        Me.lblC008.AutoSize = True
        Me.lblC008.Location = New System.Drawing.Point(70, 79)
        Me.lblC008.Name = "lblC008"
        Me.lblC008.Size = New System.Drawing.Size(77, 12)
        Me.lblC008.TabIndex = 59
        Me.lblC008.Text = "保養啟用日期"
        '
        'txtC003Name
        '
        Me.txtC003Name.Location = New System.Drawing.Point(153, 48)
        Me.txtC003Name.Name = "txtC003Name"
        Me.txtC003Name.ReadOnly = True
        Me.txtC003Name.Size = New System.Drawing.Size(162, 22)
        Me.txtC003Name.TabIndex = 3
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
        Me.txtC002.TabIndex = 2
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(94, 25)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(53, 12)
        Me.lblC002.TabIndex = 15
        Me.lblC002.Text = "料架編號"
        '
        'E002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.lblBegin)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnBegin)
        Me.Controls.Add(Me.grpBox)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "E002"
        Me.Text = "E002 料架保養"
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
        CType(Me.nUpC010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpC009, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnFindBegin As System.Windows.Forms.Button
    Friend WithEvents tvwBegin As System.Windows.Forms.TreeView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnFindResult As System.Windows.Forms.Button
    Friend WithEvents tvwResult As System.Windows.Forms.TreeView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnFindEnd As System.Windows.Forms.Button
    Friend WithEvents tvwEnd As System.Windows.Forms.TreeView
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents lblBegin As System.Windows.Forms.Label
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnBegin As System.Windows.Forms.Button
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox
    Friend WithEvents txtC003Name As System.Windows.Forms.TextBox
    Friend WithEvents lblC003Name As System.Windows.Forms.Label
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtC008 As System.Windows.Forms.TextBox
    Friend WithEvents lblC008 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nUpC009 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nUpC010 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblC010 As System.Windows.Forms.Label
    Friend WithEvents btxtC007 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtC015 As System.Windows.Forms.TextBox
    Friend WithEvents lblC015 As System.Windows.Forms.Label
    Friend WithEvents txtC014 As System.Windows.Forms.TextBox
    Friend WithEvents lblC014 As System.Windows.Forms.Label
    Friend WithEvents btxtC008 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
