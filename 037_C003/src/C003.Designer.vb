<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C003
    Inherits sysPublic.frmBaseForm

    'Form 重寫 Dispose 以清除元件清單。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C003))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.nUpC004 = New System.Windows.Forms.NumericUpDown
        Me.txtC007 = New System.Windows.Forms.TextBox
        Me.lblC007 = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btxtC005 = New System.Windows.Forms.TextBox
        Me.bLblC005 = New System.Windows.Forms.Label
        Me.rdoC006_4 = New System.Windows.Forms.RadioButton
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstC1 = New System.Windows.Forms.ColumnHeader
        Me.lstC2 = New System.Windows.Forms.ColumnHeader
        Me.lstC3 = New System.Windows.Forms.ColumnHeader
        Me.lstC4 = New System.Windows.Forms.ColumnHeader
        Me.lstC5 = New System.Windows.Forms.ColumnHeader
        Me.lstC6 = New System.Windows.Forms.ColumnHeader
        Me.lstC7 = New System.Windows.Forms.ColumnHeader
        Me.rdoC006_3 = New System.Windows.Forms.RadioButton
        Me.rdoC006_2 = New System.Windows.Forms.RadioButton
        Me.rdoC006_1 = New System.Windows.Forms.RadioButton
        Me.lblC006 = New System.Windows.Forms.Label
        Me.txtC005 = New System.Windows.Forms.TextBox
        Me.lblC005 = New System.Windows.Forms.Label
        Me.lblC004 = New System.Windows.Forms.Label
        Me.cboC003 = New System.Windows.Forms.ComboBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.lblMC002 = New System.Windows.Forms.Label
        Me.txtMC002 = New System.Windows.Forms.TextBox
        Me.lblMC003 = New System.Windows.Forms.Label
        Me.lblMC004 = New System.Windows.Forms.Label
        Me.txtMC004 = New System.Windows.Forms.TextBox
        Me.btnFindMC002 = New System.Windows.Forms.Button
        Me.nUpMC003 = New System.Windows.Forms.NumericUpDown
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nUpC004, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpMC003, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 116)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(563, 368)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.nUpC004)
        Me.TabPage1.Controls.Add(Me.txtC007)
        Me.TabPage1.Controls.Add(Me.lblC007)
        Me.TabPage1.Controls.Add(Me.btnAdd)
        Me.TabPage1.Controls.Add(Me.btxtC005)
        Me.TabPage1.Controls.Add(Me.bLblC005)
        Me.TabPage1.Controls.Add(Me.rdoC006_4)
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Controls.Add(Me.rdoC006_3)
        Me.TabPage1.Controls.Add(Me.rdoC006_2)
        Me.TabPage1.Controls.Add(Me.rdoC006_1)
        Me.TabPage1.Controls.Add(Me.lblC006)
        Me.TabPage1.Controls.Add(Me.txtC005)
        Me.TabPage1.Controls.Add(Me.lblC005)
        Me.TabPage1.Controls.Add(Me.lblC004)
        Me.TabPage1.Controls.Add(Me.cboC003)
        Me.TabPage1.Controls.Add(Me.lblC003)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(555, 343)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "編碼規則"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'nUpC004
        '
        Me.nUpC004.Location = New System.Drawing.Point(65, 34)
        Me.nUpC004.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpC004.Name = "nUpC004"
        Me.nUpC004.Size = New System.Drawing.Size(164, 22)
        Me.nUpC004.TabIndex = 1
        Me.nUpC004.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtC007
        '
        Me.txtC007.Location = New System.Drawing.Point(65, 150)
        Me.txtC007.Multiline = True
        Me.txtC007.Name = "txtC007"
        Me.txtC007.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC007.Size = New System.Drawing.Size(164, 39)
        Me.txtC007.TabIndex = 7
        '
        'lblC007
        '
        Me.lblC007.AutoSize = True
        Me.lblC007.Location = New System.Drawing.Point(30, 150)
        Me.lblC007.Name = "lblC007"
        Me.lblC007.Size = New System.Drawing.Size(29, 12)
        Me.lblC007.TabIndex = 14
        Me.lblC007.Text = "備註"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(474, 166)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 8
        Me.btnAdd.Text = "添加"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btxtC005
        '
        Me.btxtC005.Location = New System.Drawing.Point(385, 6)
        Me.btxtC005.Name = "btxtC005"
        Me.btxtC005.ReadOnly = True
        Me.btxtC005.Size = New System.Drawing.Size(164, 22)
        Me.btxtC005.TabIndex = 9
        '
        'bLblC005
        '
        Me.bLblC005.AutoSize = True
        Me.bLblC005.Location = New System.Drawing.Point(326, 11)
        Me.bLblC005.Name = "bLblC005"
        Me.bLblC005.Size = New System.Drawing.Size(53, 12)
        Me.bLblC005.TabIndex = 15
        Me.bLblC005.Text = "剩餘位數"
        '
        'rdoC006_4
        '
        Me.rdoC006_4.AutoSize = True
        Me.rdoC006_4.Location = New System.Drawing.Point(65, 128)
        Me.rdoC006_4.Name = "rdoC006_4"
        Me.rdoC006_4.Size = New System.Drawing.Size(109, 16)
        Me.rdoC006_4.TabIndex = 6
        Me.rdoC006_4.Tag = "36進制"
        Me.rdoC006_4.Text = "36進制(0~9;A~Z)"
        Me.rdoC006_4.UseVisualStyleBackColor = True
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstC1, Me.lstC2, Me.lstC3, Me.lstC4, Me.lstC5, Me.lstC6, Me.lstC7})
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(8, 195)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(541, 142)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 10
        Me.lstResult.UseCompatibleStateImageBehavior = False
        Me.lstResult.View = System.Windows.Forms.View.Details
        '
        'lstC1
        '
        Me.lstC1.Text = "序號"
        Me.lstC1.Width = 45
        '
        'lstC2
        '
        Me.lstC2.Text = "規則項次"
        Me.lstC2.Width = 100
        '
        'lstC3
        '
        Me.lstC3.Text = "使用位數"
        Me.lstC3.Width = 70
        '
        'lstC4
        '
        Me.lstC4.Text = "字符"
        Me.lstC4.Width = 90
        '
        'lstC5
        '
        Me.lstC5.Text = "進制"
        Me.lstC5.Width = 70
        '
        'lstC6
        '
        Me.lstC6.Text = "備註"
        Me.lstC6.Width = 160
        '
        'lstC7
        '
        Me.lstC7.Text = "C003_ID"
        Me.lstC7.Width = 0
        '
        'rdoC006_3
        '
        Me.rdoC006_3.AutoSize = True
        Me.rdoC006_3.Location = New System.Drawing.Point(65, 106)
        Me.rdoC006_3.Name = "rdoC006_3"
        Me.rdoC006_3.Size = New System.Drawing.Size(148, 16)
        Me.rdoC006_3.TabIndex = 5
        Me.rdoC006_3.Tag = "34進制"
        Me.rdoC006_3.Text = "34進制(0~9;A~Z;無O、I)"
        Me.rdoC006_3.UseVisualStyleBackColor = True
        '
        'rdoC006_2
        '
        Me.rdoC006_2.AutoSize = True
        Me.rdoC006_2.Location = New System.Drawing.Point(65, 84)
        Me.rdoC006_2.Name = "rdoC006_2"
        Me.rdoC006_2.Size = New System.Drawing.Size(108, 16)
        Me.rdoC006_2.TabIndex = 4
        Me.rdoC006_2.Tag = "16進制"
        Me.rdoC006_2.Text = "16進制(0~9;A~F)"
        Me.rdoC006_2.UseVisualStyleBackColor = True
        '
        'rdoC006_1
        '
        Me.rdoC006_1.AutoSize = True
        Me.rdoC006_1.Checked = True
        Me.rdoC006_1.Location = New System.Drawing.Point(65, 62)
        Me.rdoC006_1.Name = "rdoC006_1"
        Me.rdoC006_1.Size = New System.Drawing.Size(85, 16)
        Me.rdoC006_1.TabIndex = 3
        Me.rdoC006_1.TabStop = True
        Me.rdoC006_1.Tag = "10進制"
        Me.rdoC006_1.Text = "10進制(0~9)"
        Me.rdoC006_1.UseVisualStyleBackColor = True
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(30, 64)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(29, 12)
        Me.lblC006.TabIndex = 13
        Me.lblC006.Text = "進制"
        '
        'txtC005
        '
        Me.txtC005.Location = New System.Drawing.Point(385, 34)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.Size = New System.Drawing.Size(164, 22)
        Me.txtC005.TabIndex = 2
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(350, 39)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(29, 12)
        Me.lblC005.TabIndex = 16
        Me.lblC005.Text = "字符"
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(6, 39)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(53, 12)
        Me.lblC004.TabIndex = 12
        Me.lblC004.Text = "使用位數"
        '
        'cboC003
        '
        Me.cboC003.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC003.FormattingEnabled = True
        Me.cboC003.Location = New System.Drawing.Point(65, 7)
        Me.cboC003.Name = "cboC003"
        Me.cboC003.Size = New System.Drawing.Size(164, 20)
        Me.cboC003.TabIndex = 0
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(6, 11)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(53, 12)
        Me.lblC003.TabIndex = 11
        Me.lblC003.Text = "規則項次"
        '
        'lblMC002
        '
        Me.lblMC002.AutoSize = True
        Me.lblMC002.Location = New System.Drawing.Point(46, 55)
        Me.lblMC002.Name = "lblMC002"
        Me.lblMC002.Size = New System.Drawing.Size(29, 12)
        Me.lblMC002.TabIndex = 4
        Me.lblMC002.Text = "編號"
        '
        'txtMC002
        '
        Me.txtMC002.Location = New System.Drawing.Point(81, 50)
        Me.txtMC002.Name = "txtMC002"
        Me.txtMC002.Size = New System.Drawing.Size(164, 22)
        Me.txtMC002.TabIndex = 0
        '
        'lblMC003
        '
        Me.lblMC003.AutoSize = True
        Me.lblMC003.Location = New System.Drawing.Point(342, 55)
        Me.lblMC003.Name = "lblMC003"
        Me.lblMC003.Size = New System.Drawing.Size(53, 12)
        Me.lblMC003.TabIndex = 6
        Me.lblMC003.Text = "條碼長度"
        '
        'lblMC004
        '
        Me.lblMC004.AutoSize = True
        Me.lblMC004.Location = New System.Drawing.Point(46, 83)
        Me.lblMC004.Name = "lblMC004"
        Me.lblMC004.Size = New System.Drawing.Size(29, 12)
        Me.lblMC004.TabIndex = 5
        Me.lblMC004.Text = "備註"
        '
        'txtMC004
        '
        Me.txtMC004.Location = New System.Drawing.Point(81, 78)
        Me.txtMC004.Name = "txtMC004"
        Me.txtMC004.Size = New System.Drawing.Size(164, 22)
        Me.txtMC004.TabIndex = 3
        '
        'btnFindMC002
        '
        Me.btnFindMC002.BackgroundImage = CType(resources.GetObject("btnFindMC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindMC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindMC002.ImageIndex = 4
        Me.btnFindMC002.Location = New System.Drawing.Point(251, 50)
        Me.btnFindMC002.Name = "btnFindMC002"
        Me.btnFindMC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindMC002.TabIndex = 1
        Me.btnFindMC002.UseVisualStyleBackColor = True
        '
        'nUpMC003
        '
        Me.nUpMC003.Location = New System.Drawing.Point(401, 50)
        Me.nUpMC003.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpMC003.Name = "nUpMC003"
        Me.nUpMC003.Size = New System.Drawing.Size(164, 22)
        Me.nUpMC003.TabIndex = 2
        Me.nUpMC003.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'C003
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(587, 509)
        Me.Controls.Add(Me.nUpMC003)
        Me.Controls.Add(Me.btnFindMC002)
        Me.Controls.Add(Me.txtMC004)
        Me.Controls.Add(Me.lblMC004)
        Me.Controls.Add(Me.lblMC003)
        Me.Controls.Add(Me.txtMC002)
        Me.Controls.Add(Me.lblMC002)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "C003"
        Me.Text = "C003 條碼編碼規範設置"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.lblMC002, 0)
        Me.Controls.SetChildIndex(Me.txtMC002, 0)
        Me.Controls.SetChildIndex(Me.lblMC003, 0)
        Me.Controls.SetChildIndex(Me.lblMC004, 0)
        Me.Controls.SetChildIndex(Me.txtMC004, 0)
        Me.Controls.SetChildIndex(Me.btnFindMC002, 0)
        Me.Controls.SetChildIndex(Me.nUpMC003, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nUpC004, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpMC003, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtC007 As System.Windows.Forms.TextBox
    Friend WithEvents lblC007 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btxtC005 As System.Windows.Forms.TextBox
    Friend WithEvents bLblC005 As System.Windows.Forms.Label
    Friend WithEvents rdoC006_4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoC006_3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoC006_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoC006_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents cboC003 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstC1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblMC002 As System.Windows.Forms.Label
    Friend WithEvents txtMC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblMC003 As System.Windows.Forms.Label
    Friend WithEvents lblMC004 As System.Windows.Forms.Label
    Friend WithEvents txtMC004 As System.Windows.Forms.TextBox
    Friend WithEvents btnFindMC002 As System.Windows.Forms.Button
    Friend WithEvents nUpMC003 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpC004 As System.Windows.Forms.NumericUpDown
End Class
