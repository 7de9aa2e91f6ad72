<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class D005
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(D005))
        Me.txtC011 = New System.Windows.Forms.TextBox()
        Me.lblC010 = New System.Windows.Forms.Label()
        Me.dtC009 = New System.Windows.Forms.DateTimePicker()
        Me.lblC009 = New System.Windows.Forms.Label()
        Me.dtC008 = New System.Windows.Forms.DateTimePicker()
        Me.lblC008 = New System.Windows.Forms.Label()
        Me.txtC007 = New System.Windows.Forms.TextBox()
        Me.lblC007 = New System.Windows.Forms.Label()
        Me.txtC006 = New System.Windows.Forms.TextBox()
        Me.lblC006 = New System.Windows.Forms.Label()
        Me.txtC005 = New System.Windows.Forms.TextBox()
        Me.lblC005 = New System.Windows.Forms.Label()
        Me.txtC004 = New System.Windows.Forms.TextBox()
        Me.lblC004 = New System.Windows.Forms.Label()
        Me.txtC003Name = New System.Windows.Forms.TextBox()
        Me.lblC003Name = New System.Windows.Forms.Label()
        Me.btnFindC003 = New System.Windows.Forms.Button()
        Me.txtC003 = New System.Windows.Forms.TextBox()
        Me.lblC003 = New System.Windows.Forms.Label()
        Me.btnFindC002 = New System.Windows.Forms.Button()
        Me.txtC002 = New System.Windows.Forms.TextBox()
        Me.lblC002 = New System.Windows.Forms.Label()
        Me.cboC010 = New System.Windows.Forms.ComboBox()
        Me.lblC011 = New System.Windows.Forms.Label()
        Me.txtC012 = New System.Windows.Forms.TextBox()
        Me.lblC012 = New System.Windows.Forms.Label()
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
        'txtC011
        '
        Me.txtC011.Location = New System.Drawing.Point(359, 187)
        Me.txtC011.Name = "txtC011"
        Me.txtC011.Size = New System.Drawing.Size(162, 22)
        Me.txtC011.TabIndex = 11
        '
        'lblC010
        '
        Me.lblC010.AutoSize = True
        Me.lblC010.Location = New System.Drawing.Point(12, 192)
        Me.lblC010.Name = "lblC010"
        Me.lblC010.Size = New System.Drawing.Size(53, 12)
        Me.lblC010.TabIndex = 99
        Me.lblC010.Text = "刮刀類型"
        '
        'dtC009
        '
        Me.dtC009.Checked = False
        Me.dtC009.CustomFormat = "yyyy-MM-dd"
        Me.dtC009.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtC009.Location = New System.Drawing.Point(359, 159)
        Me.dtC009.Name = "dtC009"
        Me.dtC009.ShowCheckBox = True
        Me.dtC009.Size = New System.Drawing.Size(162, 22)
        Me.dtC009.TabIndex = 9
        '
        'lblC009
        '
        Me.lblC009.AutoSize = True
        Me.lblC009.Location = New System.Drawing.Point(300, 164)
        Me.lblC009.Name = "lblC009"
        Me.lblC009.Size = New System.Drawing.Size(53, 12)
        Me.lblC009.TabIndex = 98
        Me.lblC009.Text = "購買日期"
        '
        'dtC008
        '
        Me.dtC008.Checked = False
        Me.dtC008.CustomFormat = "yyyy-MM-dd"
        Me.dtC008.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtC008.Location = New System.Drawing.Point(71, 159)
        Me.dtC008.Name = "dtC008"
        Me.dtC008.ShowCheckBox = True
        Me.dtC008.Size = New System.Drawing.Size(162, 22)
        Me.dtC008.TabIndex = 8
        '
        'lblC008
        '
        Me.lblC008.AutoSize = True
        Me.lblC008.Location = New System.Drawing.Point(12, 164)
        Me.lblC008.Name = "lblC008"
        Me.lblC008.Size = New System.Drawing.Size(53, 12)
        Me.lblC008.TabIndex = 97
        Me.lblC008.Text = "出廠日期"
        '
        'txtC007
        '
        Me.txtC007.Location = New System.Drawing.Point(71, 131)
        Me.txtC007.Name = "txtC007"
        Me.txtC007.Size = New System.Drawing.Size(162, 22)
        Me.txtC007.TabIndex = 7
        '
        'lblC007
        '
        Me.lblC007.AutoSize = True
        Me.lblC007.Location = New System.Drawing.Point(36, 136)
        Me.lblC007.Name = "lblC007"
        Me.lblC007.Size = New System.Drawing.Size(29, 12)
        Me.lblC007.TabIndex = 96
        Me.lblC007.Text = "壓力"
        '
        'txtC006
        '
        Me.txtC006.Location = New System.Drawing.Point(359, 103)
        Me.txtC006.Name = "txtC006"
        Me.txtC006.Size = New System.Drawing.Size(162, 22)
        Me.txtC006.TabIndex = 6
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(324, 108)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(29, 12)
        Me.lblC006.TabIndex = 95
        Me.lblC006.Text = "規格"
        '
        'txtC005
        '
        Me.txtC005.Location = New System.Drawing.Point(71, 103)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.Size = New System.Drawing.Size(162, 22)
        Me.txtC005.TabIndex = 5
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(36, 108)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(29, 12)
        Me.lblC005.TabIndex = 94
        Me.lblC005.Text = "型號"
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(71, 75)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.Size = New System.Drawing.Size(162, 22)
        Me.txtC004.TabIndex = 4
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(36, 80)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(29, 12)
        Me.lblC004.TabIndex = 93
        Me.lblC004.Text = "品牌"
        '
        'txtC003Name
        '
        Me.txtC003Name.Location = New System.Drawing.Point(359, 75)
        Me.txtC003Name.Name = "txtC003Name"
        Me.txtC003Name.ReadOnly = True
        Me.txtC003Name.Size = New System.Drawing.Size(162, 22)
        Me.txtC003Name.TabIndex = 13
        '
        'lblC003Name
        '
        Me.lblC003Name.AutoSize = True
        Me.lblC003Name.Location = New System.Drawing.Point(288, 80)
        Me.lblC003Name.Name = "lblC003Name"
        Me.lblC003Name.Size = New System.Drawing.Size(65, 12)
        Me.lblC003Name.TabIndex = 92
        Me.lblC003Name.Text = "供應商名稱"
        '
        'btnFindC003
        '
        Me.btnFindC003.BackgroundImage = CType(resources.GetObject("btnFindC003.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC003.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC003.ImageIndex = 4
        Me.btnFindC003.Location = New System.Drawing.Point(527, 47)
        Me.btnFindC003.Name = "btnFindC003"
        Me.btnFindC003.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC003.TabIndex = 3
        Me.btnFindC003.UseVisualStyleBackColor = True
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(359, 47)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(162, 22)
        Me.txtC003.TabIndex = 2
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(288, 52)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(65, 12)
        Me.lblC003.TabIndex = 91
        Me.lblC003.Text = "供應商編號"
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(239, 47)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(71, 47)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(162, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(12, 52)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(53, 12)
        Me.lblC002.TabIndex = 90
        Me.lblC002.Text = "刮刀編號"
        '
        'cboC010
        '
        Me.cboC010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC010.FormattingEnabled = True
        Me.cboC010.Location = New System.Drawing.Point(71, 188)
        Me.cboC010.Name = "cboC010"
        Me.cboC010.Size = New System.Drawing.Size(162, 20)
        Me.cboC010.TabIndex = 10
        '
        'lblC011
        '
        Me.lblC011.AutoSize = True
        Me.lblC011.Location = New System.Drawing.Point(324, 192)
        Me.lblC011.Name = "lblC011"
        Me.lblC011.Size = New System.Drawing.Size(29, 12)
        Me.lblC011.TabIndex = 101
        Me.lblC011.Text = "速度"
        '
        'txtC012
        '
        Me.txtC012.Location = New System.Drawing.Point(71, 214)
        Me.txtC012.Multiline = True
        Me.txtC012.Name = "txtC012"
        Me.txtC012.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC012.Size = New System.Drawing.Size(162, 64)
        Me.txtC012.TabIndex = 12
        '
        'lblC012
        '
        Me.lblC012.AutoSize = True
        Me.lblC012.Location = New System.Drawing.Point(36, 217)
        Me.lblC012.Name = "lblC012"
        Me.lblC012.Size = New System.Drawing.Size(29, 12)
        Me.lblC012.TabIndex = 103
        Me.lblC012.Text = "備註"
        '
        'D005
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(562, 310)
        Me.Controls.Add(Me.txtC012)
        Me.Controls.Add(Me.lblC012)
        Me.Controls.Add(Me.lblC011)
        Me.Controls.Add(Me.cboC010)
        Me.Controls.Add(Me.txtC011)
        Me.Controls.Add(Me.lblC010)
        Me.Controls.Add(Me.dtC009)
        Me.Controls.Add(Me.lblC009)
        Me.Controls.Add(Me.dtC008)
        Me.Controls.Add(Me.lblC008)
        Me.Controls.Add(Me.txtC007)
        Me.Controls.Add(Me.lblC007)
        Me.Controls.Add(Me.txtC006)
        Me.Controls.Add(Me.lblC006)
        Me.Controls.Add(Me.txtC005)
        Me.Controls.Add(Me.lblC005)
        Me.Controls.Add(Me.txtC004)
        Me.Controls.Add(Me.lblC004)
        Me.Controls.Add(Me.txtC003Name)
        Me.Controls.Add(Me.lblC003Name)
        Me.Controls.Add(Me.btnFindC003)
        Me.Controls.Add(Me.txtC003)
        Me.Controls.Add(Me.lblC003)
        Me.Controls.Add(Me.btnFindC002)
        Me.Controls.Add(Me.txtC002)
        Me.Controls.Add(Me.lblC002)
        Me.Name = "D005"
        Me.Text = "刮刀資料"
        Me.Controls.SetChildIndex(Me.lblC002, 0)
        Me.Controls.SetChildIndex(Me.txtC002, 0)
        Me.Controls.SetChildIndex(Me.btnFindC002, 0)
        Me.Controls.SetChildIndex(Me.lblC003, 0)
        Me.Controls.SetChildIndex(Me.txtC003, 0)
        Me.Controls.SetChildIndex(Me.btnFindC003, 0)
        Me.Controls.SetChildIndex(Me.lblC003Name, 0)
        Me.Controls.SetChildIndex(Me.txtC003Name, 0)
        Me.Controls.SetChildIndex(Me.lblC004, 0)
        Me.Controls.SetChildIndex(Me.txtC004, 0)
        Me.Controls.SetChildIndex(Me.lblC005, 0)
        Me.Controls.SetChildIndex(Me.txtC005, 0)
        Me.Controls.SetChildIndex(Me.lblC006, 0)
        Me.Controls.SetChildIndex(Me.txtC006, 0)
        Me.Controls.SetChildIndex(Me.lblC007, 0)
        Me.Controls.SetChildIndex(Me.txtC007, 0)
        Me.Controls.SetChildIndex(Me.lblC008, 0)
        Me.Controls.SetChildIndex(Me.dtC008, 0)
        Me.Controls.SetChildIndex(Me.lblC009, 0)
        Me.Controls.SetChildIndex(Me.dtC009, 0)
        Me.Controls.SetChildIndex(Me.lblC010, 0)
        Me.Controls.SetChildIndex(Me.txtC011, 0)
        Me.Controls.SetChildIndex(Me.cboC010, 0)
        Me.Controls.SetChildIndex(Me.lblC011, 0)
        Me.Controls.SetChildIndex(Me.lblC012, 0)
        Me.Controls.SetChildIndex(Me.txtC012, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtC011 As System.Windows.Forms.TextBox
    Friend WithEvents lblC010 As System.Windows.Forms.Label
    Friend WithEvents dtC009 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblC009 As System.Windows.Forms.Label
    Friend WithEvents dtC008 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblC008 As System.Windows.Forms.Label
    Friend WithEvents txtC007 As System.Windows.Forms.TextBox
    Friend WithEvents lblC007 As System.Windows.Forms.Label
    Friend WithEvents txtC006 As System.Windows.Forms.TextBox
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents txtC003Name As System.Windows.Forms.TextBox
    Friend WithEvents lblC003Name As System.Windows.Forms.Label
    Friend WithEvents btnFindC003 As System.Windows.Forms.Button
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents cboC010 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC011 As System.Windows.Forms.Label
    Friend WithEvents txtC012 As System.Windows.Forms.TextBox
    Friend WithEvents lblC012 As System.Windows.Forms.Label

End Class
