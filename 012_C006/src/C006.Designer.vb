<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C006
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C006))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tvwResult = New System.Windows.Forms.TreeView
        Me.grpBox = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkC011 = New System.Windows.Forms.CheckBox
        Me.txtC010 = New System.Windows.Forms.TextBox
        Me.txtC009 = New System.Windows.Forms.TextBox
        Me.txtC008 = New System.Windows.Forms.TextBox
        Me.chkC007 = New System.Windows.Forms.CheckBox
        Me.chkC006 = New System.Windows.Forms.CheckBox
        Me.rdoC004_2 = New System.Windows.Forms.RadioButton
        Me.rdoC004_1 = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblC010 = New System.Windows.Forms.Label
        Me.lblC009 = New System.Windows.Forms.Label
        Me.lblC008 = New System.Windows.Forms.Label
        Me.lblC006 = New System.Windows.Forms.Label
        Me.lblC005 = New System.Windows.Forms.Label
        Me.lblC004 = New System.Windows.Forms.Label
        Me.chkC005 = New System.Windows.Forms.CheckBox
        Me.lblC007 = New System.Windows.Forms.Label
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.lblC002 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.Images.SetKeyName(0, "bullet_pink.png")
        Me.imgLst.Images.SetKeyName(1, "bullet_orange.png")
        Me.imgLst.Images.SetKeyName(2, "bullet_arrow_down.png")
        Me.imgLst.Images.SetKeyName(3, "bullet_delete.png")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl1.Location = New System.Drawing.Point(0, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(268, 497)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tvwResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(260, 472)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "內容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tvwResult
        '
        Me.tvwResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwResult.ImageIndex = 0
        Me.tvwResult.ImageList = Me.imgLst
        Me.tvwResult.Location = New System.Drawing.Point(3, 3)
        Me.tvwResult.Name = "tvwResult"
        Me.tvwResult.SelectedImageIndex = 2
        Me.tvwResult.ShowRootLines = False
        Me.tvwResult.Size = New System.Drawing.Size(254, 466)
        Me.tvwResult.TabIndex = 0
        '
        'grpBox
        '
        Me.grpBox.Controls.Add(Me.Label8)
        Me.grpBox.Controls.Add(Me.Label7)
        Me.grpBox.Controls.Add(Me.chkC011)
        Me.grpBox.Controls.Add(Me.txtC010)
        Me.grpBox.Controls.Add(Me.txtC009)
        Me.grpBox.Controls.Add(Me.txtC008)
        Me.grpBox.Controls.Add(Me.chkC007)
        Me.grpBox.Controls.Add(Me.chkC006)
        Me.grpBox.Controls.Add(Me.rdoC004_2)
        Me.grpBox.Controls.Add(Me.rdoC004_1)
        Me.grpBox.Controls.Add(Me.Label6)
        Me.grpBox.Controls.Add(Me.lblC010)
        Me.grpBox.Controls.Add(Me.lblC009)
        Me.grpBox.Controls.Add(Me.lblC008)
        Me.grpBox.Controls.Add(Me.lblC006)
        Me.grpBox.Controls.Add(Me.lblC005)
        Me.grpBox.Controls.Add(Me.lblC004)
        Me.grpBox.Controls.Add(Me.chkC005)
        Me.grpBox.Controls.Add(Me.lblC007)
        Me.grpBox.Controls.Add(Me.txtC003)
        Me.grpBox.Controls.Add(Me.txtC002)
        Me.grpBox.Controls.Add(Me.lblC003)
        Me.grpBox.Controls.Add(Me.lblC002)
        Me.grpBox.Location = New System.Drawing.Point(274, 56)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(392, 272)
        Me.grpBox.TabIndex = 0
        Me.grpBox.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(260, 220)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 12)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "H"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(260, 164)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 12)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "%"
        '
        'chkC011
        '
        Me.chkC011.AutoSize = True
        Me.chkC011.Location = New System.Drawing.Point(154, 243)
        Me.chkC011.Name = "chkC011"
        Me.chkC011.Size = New System.Drawing.Size(15, 14)
        Me.chkC011.TabIndex = 10
        Me.chkC011.UseVisualStyleBackColor = True
        '
        'txtC010
        '
        Me.txtC010.Location = New System.Drawing.Point(154, 215)
        Me.txtC010.Name = "txtC010"
        Me.txtC010.Size = New System.Drawing.Size(100, 22)
        Me.txtC010.TabIndex = 9
        '
        'txtC009
        '
        Me.txtC009.Location = New System.Drawing.Point(154, 187)
        Me.txtC009.Name = "txtC009"
        Me.txtC009.Size = New System.Drawing.Size(100, 22)
        Me.txtC009.TabIndex = 8
        '
        'txtC008
        '
        Me.txtC008.Location = New System.Drawing.Point(154, 159)
        Me.txtC008.Name = "txtC008"
        Me.txtC008.Size = New System.Drawing.Size(100, 22)
        Me.txtC008.TabIndex = 7
        '
        'chkC007
        '
        Me.chkC007.AutoSize = True
        Me.chkC007.Location = New System.Drawing.Point(154, 139)
        Me.chkC007.Name = "chkC007"
        Me.chkC007.Size = New System.Drawing.Size(15, 14)
        Me.chkC007.TabIndex = 6
        Me.chkC007.UseVisualStyleBackColor = True
        '
        'chkC006
        '
        Me.chkC006.AutoSize = True
        Me.chkC006.Location = New System.Drawing.Point(154, 119)
        Me.chkC006.Name = "chkC006"
        Me.chkC006.Size = New System.Drawing.Size(15, 14)
        Me.chkC006.TabIndex = 5
        Me.chkC006.UseVisualStyleBackColor = True
        '
        'rdoC004_2
        '
        Me.rdoC004_2.AutoSize = True
        Me.rdoC004_2.Location = New System.Drawing.Point(207, 77)
        Me.rdoC004_2.Name = "rdoC004_2"
        Me.rdoC004_2.Size = New System.Drawing.Size(47, 16)
        Me.rdoC004_2.TabIndex = 3
        Me.rdoC004_2.Text = "抽检"
        Me.rdoC004_2.UseVisualStyleBackColor = True
        '
        'rdoC004_1
        '
        Me.rdoC004_1.AutoSize = True
        Me.rdoC004_1.Checked = True
        Me.rdoC004_1.Location = New System.Drawing.Point(154, 77)
        Me.rdoC004_1.Name = "rdoC004_1"
        Me.rdoC004_1.Size = New System.Drawing.Size(47, 16)
        Me.rdoC004_1.TabIndex = 2
        Me.rdoC004_1.TabStop = True
        Me.rdoC004_1.Text = "全检"
        Me.rdoC004_1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(119, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "停用"
        '
        'lblC010
        '
        Me.lblC010.AutoSize = True
        Me.lblC010.Location = New System.Drawing.Point(35, 220)
        Me.lblC010.Name = "lblC010"
        Me.lblC010.Size = New System.Drawing.Size(113, 12)
        Me.lblC010.TabIndex = 19
        Me.lblC010.Text = "解鎖後重新計算時間"
        '
        'lblC009
        '
        Me.lblC009.AutoSize = True
        Me.lblC009.Location = New System.Drawing.Point(35, 192)
        Me.lblC009.Name = "lblC009"
        Me.lblC009.Size = New System.Drawing.Size(113, 12)
        Me.lblC009.TabIndex = 18
        Me.lblC009.Text = "不良率開始計算數量"
        '
        'lblC008
        '
        Me.lblC008.AutoSize = True
        Me.lblC008.Location = New System.Drawing.Point(107, 164)
        Me.lblC008.Name = "lblC008"
        Me.lblC008.Size = New System.Drawing.Size(41, 12)
        Me.lblC008.TabIndex = 17
        Me.lblC008.Text = "不良率"
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(95, 120)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(53, 12)
        Me.lblC006.TabIndex = 15
        Me.lblC006.Text = "重複過帳"
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(95, 100)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(53, 12)
        Me.lblC005.TabIndex = 14
        Me.lblC005.Text = "可以重工"
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(95, 79)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(53, 12)
        Me.lblC004.TabIndex = 13
        Me.lblC004.Text = "檢驗方式"
        '
        'chkC005
        '
        Me.chkC005.AutoSize = True
        Me.chkC005.Location = New System.Drawing.Point(154, 99)
        Me.chkC005.Name = "chkC005"
        Me.chkC005.Size = New System.Drawing.Size(15, 14)
        Me.chkC005.TabIndex = 4
        Me.chkC005.UseVisualStyleBackColor = True
        '
        'lblC007
        '
        Me.lblC007.AutoSize = True
        Me.lblC007.Location = New System.Drawing.Point(95, 140)
        Me.lblC007.Name = "lblC007"
        Me.lblC007.Size = New System.Drawing.Size(57, 12)
        Me.lblC007.TabIndex = 16
        Me.lblC007.Text = "有NG操作"
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(154, 49)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(184, 22)
        Me.txtC003.TabIndex = 1
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(154, 21)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(100, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(119, 54)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(29, 12)
        Me.lblC003.TabIndex = 12
        Me.lblC003.Text = "名稱"
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(119, 26)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(29, 12)
        Me.lblC002.TabIndex = 11
        Me.lblC002.Text = "編號"
        '
        'C006
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.grpBox)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "C006"
        Me.Text = "C006 工藝別設置"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.grpBox, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpBox.ResumeLayout(False)
        Me.grpBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tvwResult As System.Windows.Forms.TreeView
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkC011 As System.Windows.Forms.CheckBox
    Friend WithEvents txtC010 As System.Windows.Forms.TextBox
    Friend WithEvents txtC009 As System.Windows.Forms.TextBox
    Friend WithEvents txtC008 As System.Windows.Forms.TextBox
    Friend WithEvents chkC007 As System.Windows.Forms.CheckBox
    Friend WithEvents chkC006 As System.Windows.Forms.CheckBox
    Friend WithEvents rdoC004_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoC004_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblC010 As System.Windows.Forms.Label
    Friend WithEvents lblC009 As System.Windows.Forms.Label
    Friend WithEvents lblC008 As System.Windows.Forms.Label
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents chkC005 As System.Windows.Forms.CheckBox
    Friend WithEvents lblC007 As System.Windows.Forms.Label
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents lblC002 As System.Windows.Forms.Label

End Class
