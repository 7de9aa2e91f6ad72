<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class D001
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(D001))
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC002 = New System.Windows.Forms.Label
        Me.btnFindC002 = New System.Windows.Forms.Button
        Me.lblC003 = New System.Windows.Forms.Label
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.btnFindC003 = New System.Windows.Forms.Button
        Me.txtC004 = New System.Windows.Forms.TextBox
        Me.lblC004 = New System.Windows.Forms.Label
        Me.txtC005 = New System.Windows.Forms.TextBox
        Me.lblC005 = New System.Windows.Forms.Label
        Me.txtC006 = New System.Windows.Forms.TextBox
        Me.lblC006 = New System.Windows.Forms.Label
        Me.txtC007 = New System.Windows.Forms.TextBox
        Me.lblC007 = New System.Windows.Forms.Label
        Me.txtC009 = New System.Windows.Forms.TextBox
        Me.lblC009 = New System.Windows.Forms.Label
        Me.txtC008 = New System.Windows.Forms.TextBox
        Me.lblC008 = New System.Windows.Forms.Label
        Me.dtC011 = New System.Windows.Forms.DateTimePicker
        Me.lblC011 = New System.Windows.Forms.Label
        Me.dtC012 = New System.Windows.Forms.DateTimePicker
        Me.lblC012 = New System.Windows.Forms.Label
        Me.chkC010 = New System.Windows.Forms.CheckBox
        Me.lblC010 = New System.Windows.Forms.Label
        Me.chkC013 = New System.Windows.Forms.CheckBox
        Me.lblC013 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.nUDC015 = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.nUDC014 = New System.Windows.Forms.NumericUpDown
        Me.lblC014 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.nUDC018 = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.nUDC017 = New System.Windows.Forms.NumericUpDown
        Me.lblC017 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.nUDC016 = New System.Windows.Forms.NumericUpDown
        Me.lblC016 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.nUDC019 = New System.Windows.Forms.NumericUpDown
        Me.lblC019 = New System.Windows.Forms.Label
        Me.txtC020 = New System.Windows.Forms.TextBox
        Me.lblC020 = New System.Windows.Forms.Label
        Me.lblC003Name = New System.Windows.Forms.Label
        Me.txtC003Name = New System.Windows.Forms.TextBox
        CType(Me.nUDC015, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDC014, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDC018, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDC017, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDC016, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDC019, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(71, 50)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(162, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(12, 55)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(53, 12)
        Me.lblC002.TabIndex = 13
        Me.lblC002.Text = "錫膏編號"
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(239, 50)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(345, 55)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(65, 12)
        Me.lblC003.TabIndex = 15
        Me.lblC003.Text = "供應商編號"
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(416, 50)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(162, 22)
        Me.txtC003.TabIndex = 2
        '
        'btnFindC003
        '
        Me.btnFindC003.BackgroundImage = CType(resources.GetObject("btnFindC003.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC003.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC003.ImageIndex = 4
        Me.btnFindC003.Location = New System.Drawing.Point(584, 50)
        Me.btnFindC003.Name = "btnFindC003"
        Me.btnFindC003.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC003.TabIndex = 3
        Me.btnFindC003.UseVisualStyleBackColor = True
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(71, 78)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.Size = New System.Drawing.Size(162, 22)
        Me.txtC004.TabIndex = 4
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(24, 83)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(38, 12)
        Me.lblC004.TabIndex = 19
        Me.lblC004.Text = "Lot No"
        '
        'txtC005
        '
        Me.txtC005.Location = New System.Drawing.Point(71, 106)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.Size = New System.Drawing.Size(162, 22)
        Me.txtC005.TabIndex = 5
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(36, 111)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(29, 12)
        Me.lblC005.TabIndex = 21
        Me.lblC005.Text = "型號"
        '
        'txtC006
        '
        Me.txtC006.Location = New System.Drawing.Point(416, 106)
        Me.txtC006.Name = "txtC006"
        Me.txtC006.Size = New System.Drawing.Size(162, 22)
        Me.txtC006.TabIndex = 6
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(381, 111)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(29, 12)
        Me.lblC006.TabIndex = 23
        Me.lblC006.Text = "合金"
        '
        'txtC007
        '
        Me.txtC007.Location = New System.Drawing.Point(71, 134)
        Me.txtC007.Name = "txtC007"
        Me.txtC007.Size = New System.Drawing.Size(162, 22)
        Me.txtC007.TabIndex = 7
        '
        'lblC007
        '
        Me.lblC007.AutoSize = True
        Me.lblC007.Location = New System.Drawing.Point(12, 139)
        Me.lblC007.Name = "lblC007"
        Me.lblC007.Size = New System.Drawing.Size(53, 12)
        Me.lblC007.TabIndex = 25
        Me.lblC007.Text = "溶解溫度"
        '
        'txtC009
        '
        Me.txtC009.Location = New System.Drawing.Point(71, 162)
        Me.txtC009.Name = "txtC009"
        Me.txtC009.Size = New System.Drawing.Size(162, 22)
        Me.txtC009.TabIndex = 9
        '
        'lblC009
        '
        Me.lblC009.AutoSize = True
        Me.lblC009.Location = New System.Drawing.Point(12, 167)
        Me.lblC009.Name = "lblC009"
        Me.lblC009.Size = New System.Drawing.Size(53, 12)
        Me.lblC009.TabIndex = 27
        Me.lblC009.Text = "冷藏溫度"
        '
        'txtC008
        '
        Me.txtC008.Location = New System.Drawing.Point(416, 134)
        Me.txtC008.Name = "txtC008"
        Me.txtC008.Size = New System.Drawing.Size(162, 22)
        Me.txtC008.TabIndex = 8
        '
        'lblC008
        '
        Me.lblC008.AutoSize = True
        Me.lblC008.Location = New System.Drawing.Point(333, 139)
        Me.lblC008.Name = "lblC008"
        Me.lblC008.Size = New System.Drawing.Size(77, 12)
        Me.lblC008.TabIndex = 29
        Me.lblC008.Text = "回流峰值溫度"
        '
        'dtC011
        '
        Me.dtC011.Checked = False
        Me.dtC011.CustomFormat = "yyyy-MM-dd"
        Me.dtC011.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtC011.Location = New System.Drawing.Point(71, 190)
        Me.dtC011.Name = "dtC011"
        Me.dtC011.ShowCheckBox = True
        Me.dtC011.Size = New System.Drawing.Size(129, 22)
        Me.dtC011.TabIndex = 11
        '
        'lblC011
        '
        Me.lblC011.AutoSize = True
        Me.lblC011.Location = New System.Drawing.Point(12, 195)
        Me.lblC011.Name = "lblC011"
        Me.lblC011.Size = New System.Drawing.Size(53, 12)
        Me.lblC011.TabIndex = 31
        Me.lblC011.Text = "出廠日期"
        '
        'dtC012
        '
        Me.dtC012.Checked = False
        Me.dtC012.CustomFormat = "yyyy-MM-dd"
        Me.dtC012.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtC012.Location = New System.Drawing.Point(71, 218)
        Me.dtC012.Name = "dtC012"
        Me.dtC012.ShowCheckBox = True
        Me.dtC012.Size = New System.Drawing.Size(129, 22)
        Me.dtC012.TabIndex = 13
        '
        'lblC012
        '
        Me.lblC012.AutoSize = True
        Me.lblC012.Location = New System.Drawing.Point(12, 223)
        Me.lblC012.Name = "lblC012"
        Me.lblC012.Size = New System.Drawing.Size(53, 12)
        Me.lblC012.TabIndex = 33
        Me.lblC012.Text = "購買日期"
        '
        'chkC010
        '
        Me.chkC010.AutoSize = True
        Me.chkC010.Location = New System.Drawing.Point(416, 166)
        Me.chkC010.Name = "chkC010"
        Me.chkC010.Size = New System.Drawing.Size(15, 14)
        Me.chkC010.TabIndex = 10
        Me.chkC010.UseVisualStyleBackColor = True
        '
        'lblC010
        '
        Me.lblC010.AutoSize = True
        Me.lblC010.Location = New System.Drawing.Point(381, 167)
        Me.lblC010.Name = "lblC010"
        Me.lblC010.Size = New System.Drawing.Size(29, 12)
        Me.lblC010.TabIndex = 35
        Me.lblC010.Text = "含鉛"
        '
        'chkC013
        '
        Me.chkC013.AutoSize = True
        Me.chkC013.Location = New System.Drawing.Point(416, 194)
        Me.chkC013.Name = "chkC013"
        Me.chkC013.Size = New System.Drawing.Size(15, 14)
        Me.chkC013.TabIndex = 12
        Me.chkC013.UseVisualStyleBackColor = True
        '
        'lblC013
        '
        Me.lblC013.AutoSize = True
        Me.lblC013.Location = New System.Drawing.Point(321, 195)
        Me.lblC013.Name = "lblC013"
        Me.lblC013.Size = New System.Drawing.Size(89, 12)
        Me.lblC013.TabIndex = 37
        Me.lblC013.Text = "監控回溫、攪拌"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(584, 223)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 12)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "(H)"
        '
        'nUDC015
        '
        Me.nUDC015.Location = New System.Drawing.Point(512, 218)
        Me.nUDC015.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDC015.Name = "nUDC015"
        Me.nUDC015.Size = New System.Drawing.Size(66, 22)
        Me.nUDC015.TabIndex = 15
        Me.nUDC015.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(488, 223)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "至"
        '
        'nUDC014
        '
        Me.nUDC014.Location = New System.Drawing.Point(416, 218)
        Me.nUDC014.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDC014.Name = "nUDC014"
        Me.nUDC014.Size = New System.Drawing.Size(66, 22)
        Me.nUDC014.TabIndex = 14
        Me.nUDC014.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lblC014
        '
        Me.lblC014.AutoSize = True
        Me.lblC014.Location = New System.Drawing.Point(356, 223)
        Me.lblC014.Name = "lblC014"
        Me.lblC014.Size = New System.Drawing.Size(53, 12)
        Me.lblC014.TabIndex = 40
        Me.lblC014.Text = "回溫時間"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(584, 253)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 12)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "(mi)"
        '
        'nUDC018
        '
        Me.nUDC018.Location = New System.Drawing.Point(512, 248)
        Me.nUDC018.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDC018.Name = "nUDC018"
        Me.nUDC018.Size = New System.Drawing.Size(66, 22)
        Me.nUDC018.TabIndex = 17
        Me.nUDC018.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(488, 253)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "至"
        '
        'nUDC017
        '
        Me.nUDC017.Location = New System.Drawing.Point(416, 248)
        Me.nUDC017.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDC017.Name = "nUDC017"
        Me.nUDC017.Size = New System.Drawing.Size(66, 22)
        Me.nUDC017.TabIndex = 16
        Me.nUDC017.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblC017
        '
        Me.lblC017.AutoSize = True
        Me.lblC017.Location = New System.Drawing.Point(357, 253)
        Me.lblC017.Name = "lblC017"
        Me.lblC017.Size = New System.Drawing.Size(53, 12)
        Me.lblC017.TabIndex = 45
        Me.lblC017.Text = "攪拌時間"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(488, 309)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 12)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "(H)"
        '
        'nUDC016
        '
        Me.nUDC016.Location = New System.Drawing.Point(416, 304)
        Me.nUDC016.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nUDC016.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDC016.Name = "nUDC016"
        Me.nUDC016.Size = New System.Drawing.Size(66, 22)
        Me.nUDC016.TabIndex = 19
        Me.nUDC016.Value = New Decimal(New Integer() {168, 0, 0, 0})
        '
        'lblC016
        '
        Me.lblC016.AutoSize = True
        Me.lblC016.Location = New System.Drawing.Point(285, 309)
        Me.lblC016.Name = "lblC016"
        Me.lblC016.Size = New System.Drawing.Size(125, 12)
        Me.lblC016.TabIndex = 49
        Me.lblC016.Text = "回溫後未使用報廢時間"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(488, 281)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(21, 12)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = "(H)"
        '
        'nUDC019
        '
        Me.nUDC019.Location = New System.Drawing.Point(416, 276)
        Me.nUDC019.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDC019.Name = "nUDC019"
        Me.nUDC019.Size = New System.Drawing.Size(66, 22)
        Me.nUDC019.TabIndex = 18
        Me.nUDC019.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'lblC019
        '
        Me.lblC019.AutoSize = True
        Me.lblC019.Location = New System.Drawing.Point(321, 281)
        Me.lblC019.Name = "lblC019"
        Me.lblC019.Size = New System.Drawing.Size(89, 12)
        Me.lblC019.TabIndex = 52
        Me.lblC019.Text = "開封後使用時間"
        '
        'txtC020
        '
        Me.txtC020.Location = New System.Drawing.Point(70, 248)
        Me.txtC020.Multiline = True
        Me.txtC020.Name = "txtC020"
        Me.txtC020.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC020.Size = New System.Drawing.Size(163, 78)
        Me.txtC020.TabIndex = 20
        '
        'lblC020
        '
        Me.lblC020.AutoSize = True
        Me.lblC020.Location = New System.Drawing.Point(36, 253)
        Me.lblC020.Name = "lblC020"
        Me.lblC020.Size = New System.Drawing.Size(29, 12)
        Me.lblC020.TabIndex = 55
        Me.lblC020.Text = "備註"
        '
        'lblC003Name
        '
        Me.lblC003Name.AutoSize = True
        Me.lblC003Name.Location = New System.Drawing.Point(345, 83)
        Me.lblC003Name.Name = "lblC003Name"
        Me.lblC003Name.Size = New System.Drawing.Size(65, 12)
        Me.lblC003Name.TabIndex = 56
        Me.lblC003Name.Text = "供應商名稱"
        '
        'txtC003Name
        '
        Me.txtC003Name.Location = New System.Drawing.Point(416, 78)
        Me.txtC003Name.Name = "txtC003Name"
        Me.txtC003Name.ReadOnly = True
        Me.txtC003Name.Size = New System.Drawing.Size(162, 22)
        Me.txtC003Name.TabIndex = 21
        '
        'D001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(619, 359)
        Me.Controls.Add(Me.txtC003Name)
        Me.Controls.Add(Me.lblC003Name)
        Me.Controls.Add(Me.txtC020)
        Me.Controls.Add(Me.lblC020)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.nUDC019)
        Me.Controls.Add(Me.lblC019)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.nUDC016)
        Me.Controls.Add(Me.lblC016)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.nUDC018)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.nUDC017)
        Me.Controls.Add(Me.lblC017)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.nUDC015)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.nUDC014)
        Me.Controls.Add(Me.lblC014)
        Me.Controls.Add(Me.chkC013)
        Me.Controls.Add(Me.lblC013)
        Me.Controls.Add(Me.chkC010)
        Me.Controls.Add(Me.lblC010)
        Me.Controls.Add(Me.dtC012)
        Me.Controls.Add(Me.lblC012)
        Me.Controls.Add(Me.dtC011)
        Me.Controls.Add(Me.lblC011)
        Me.Controls.Add(Me.txtC008)
        Me.Controls.Add(Me.lblC008)
        Me.Controls.Add(Me.txtC009)
        Me.Controls.Add(Me.lblC009)
        Me.Controls.Add(Me.txtC007)
        Me.Controls.Add(Me.lblC007)
        Me.Controls.Add(Me.txtC006)
        Me.Controls.Add(Me.lblC006)
        Me.Controls.Add(Me.txtC005)
        Me.Controls.Add(Me.lblC005)
        Me.Controls.Add(Me.txtC004)
        Me.Controls.Add(Me.lblC004)
        Me.Controls.Add(Me.btnFindC003)
        Me.Controls.Add(Me.txtC003)
        Me.Controls.Add(Me.lblC003)
        Me.Controls.Add(Me.btnFindC002)
        Me.Controls.Add(Me.txtC002)
        Me.Controls.Add(Me.lblC002)
        Me.Name = "D001"
        Me.Text = "D001 錫膏資料設置"
        Me.Controls.SetChildIndex(Me.lblC002, 0)
        Me.Controls.SetChildIndex(Me.txtC002, 0)
        Me.Controls.SetChildIndex(Me.btnFindC002, 0)
        Me.Controls.SetChildIndex(Me.lblC003, 0)
        Me.Controls.SetChildIndex(Me.txtC003, 0)
        Me.Controls.SetChildIndex(Me.btnFindC003, 0)
        Me.Controls.SetChildIndex(Me.lblC004, 0)
        Me.Controls.SetChildIndex(Me.txtC004, 0)
        Me.Controls.SetChildIndex(Me.lblC005, 0)
        Me.Controls.SetChildIndex(Me.txtC005, 0)
        Me.Controls.SetChildIndex(Me.lblC006, 0)
        Me.Controls.SetChildIndex(Me.txtC006, 0)
        Me.Controls.SetChildIndex(Me.lblC007, 0)
        Me.Controls.SetChildIndex(Me.txtC007, 0)
        Me.Controls.SetChildIndex(Me.lblC009, 0)
        Me.Controls.SetChildIndex(Me.txtC009, 0)
        Me.Controls.SetChildIndex(Me.lblC008, 0)
        Me.Controls.SetChildIndex(Me.txtC008, 0)
        Me.Controls.SetChildIndex(Me.lblC011, 0)
        Me.Controls.SetChildIndex(Me.dtC011, 0)
        Me.Controls.SetChildIndex(Me.lblC012, 0)
        Me.Controls.SetChildIndex(Me.dtC012, 0)
        Me.Controls.SetChildIndex(Me.lblC010, 0)
        Me.Controls.SetChildIndex(Me.chkC010, 0)
        Me.Controls.SetChildIndex(Me.lblC013, 0)
        Me.Controls.SetChildIndex(Me.chkC013, 0)
        Me.Controls.SetChildIndex(Me.lblC014, 0)
        Me.Controls.SetChildIndex(Me.nUDC014, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.nUDC015, 0)
        Me.Controls.SetChildIndex(Me.Label11, 0)
        Me.Controls.SetChildIndex(Me.lblC017, 0)
        Me.Controls.SetChildIndex(Me.nUDC017, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.nUDC018, 0)
        Me.Controls.SetChildIndex(Me.Label14, 0)
        Me.Controls.SetChildIndex(Me.lblC016, 0)
        Me.Controls.SetChildIndex(Me.nUDC016, 0)
        Me.Controls.SetChildIndex(Me.Label13, 0)
        Me.Controls.SetChildIndex(Me.lblC019, 0)
        Me.Controls.SetChildIndex(Me.nUDC019, 0)
        Me.Controls.SetChildIndex(Me.Label18, 0)
        Me.Controls.SetChildIndex(Me.lblC020, 0)
        Me.Controls.SetChildIndex(Me.txtC020, 0)
        Me.Controls.SetChildIndex(Me.lblC003Name, 0)
        Me.Controls.SetChildIndex(Me.txtC003Name, 0)
        CType(Me.nUDC015, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDC014, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDC018, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDC017, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDC016, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDC019, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents btnFindC003 As System.Windows.Forms.Button
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC006 As System.Windows.Forms.TextBox
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents txtC007 As System.Windows.Forms.TextBox
    Friend WithEvents lblC007 As System.Windows.Forms.Label
    Friend WithEvents txtC009 As System.Windows.Forms.TextBox
    Friend WithEvents lblC009 As System.Windows.Forms.Label
    Friend WithEvents txtC008 As System.Windows.Forms.TextBox
    Friend WithEvents lblC008 As System.Windows.Forms.Label
    Friend WithEvents dtC011 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblC011 As System.Windows.Forms.Label
    Friend WithEvents dtC012 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblC012 As System.Windows.Forms.Label
    Friend WithEvents chkC010 As System.Windows.Forms.CheckBox
    Friend WithEvents lblC010 As System.Windows.Forms.Label
    Friend WithEvents chkC013 As System.Windows.Forms.CheckBox
    Friend WithEvents lblC013 As System.Windows.Forms.Label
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
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nUDC019 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblC019 As System.Windows.Forms.Label
    Friend WithEvents txtC020 As System.Windows.Forms.TextBox
    Friend WithEvents lblC020 As System.Windows.Forms.Label
    Friend WithEvents lblC003Name As System.Windows.Forms.Label
    Friend WithEvents txtC003Name As System.Windows.Forms.TextBox

End Class
