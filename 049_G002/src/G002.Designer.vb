<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class G002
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(G002))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtSC005 = New System.Windows.Forms.TextBox
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstID = New System.Windows.Forms.ColumnHeader
        Me.lstC002 = New System.Windows.Forms.ColumnHeader
        Me.lstC003 = New System.Windows.Forms.ColumnHeader
        Me.lstC003Name = New System.Windows.Forms.ColumnHeader
        Me.lstC004 = New System.Windows.Forms.ColumnHeader
        Me.nupSC006 = New System.Windows.Forms.NumericUpDown
        Me.lblSC006 = New System.Windows.Forms.Label
        Me.lblSC005 = New System.Windows.Forms.Label
        Me.txtSC004 = New System.Windows.Forms.TextBox
        Me.lblSC004 = New System.Windows.Forms.Label
        Me.txtSC003 = New System.Windows.Forms.TextBox
        Me.lblSC003 = New System.Windows.Forms.Label
        Me.lblC009 = New System.Windows.Forms.Label
        Me.lblC006 = New System.Windows.Forms.Label
        Me.lblC005 = New System.Windows.Forms.Label
        Me.txtC006 = New System.Windows.Forms.TextBox
        Me.txtC003Name = New System.Windows.Forms.TextBox
        Me.lblC003Name = New System.Windows.Forms.Label
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.btnFindC002 = New System.Windows.Forms.Button
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC002 = New System.Windows.Forms.Label
        Me.txtC005 = New System.Windows.Forms.TextBox
        Me.txtC009 = New System.Windows.Forms.TextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nupSC006, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabControl1.Location = New System.Drawing.Point(12, 134)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(569, 316)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtSC005)
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Controls.Add(Me.nupSC006)
        Me.TabPage1.Controls.Add(Me.lblSC006)
        Me.TabPage1.Controls.Add(Me.lblSC005)
        Me.TabPage1.Controls.Add(Me.txtSC004)
        Me.TabPage1.Controls.Add(Me.lblSC004)
        Me.TabPage1.Controls.Add(Me.txtSC003)
        Me.TabPage1.Controls.Add(Me.lblSC003)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(561, 291)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "條碼明細"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtSC005
        '
        Me.txtSC005.Location = New System.Drawing.Point(403, 6)
        Me.txtSC005.Name = "txtSC005"
        Me.txtSC005.ReadOnly = True
        Me.txtSC005.Size = New System.Drawing.Size(152, 22)
        Me.txtSC005.TabIndex = 3
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstID, Me.lstC002, Me.lstC003, Me.lstC003Name, Me.lstC004})
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(6, 62)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(549, 223)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 4
        Me.lstResult.UseCompatibleStateImageBehavior = False
        Me.lstResult.View = System.Windows.Forms.View.Details
        '
        'lstID
        '
        Me.lstID.Text = "序號"
        Me.lstID.Width = 40
        '
        'lstC002
        '
        Me.lstC002.Text = "開始條碼編號"
        Me.lstC002.Width = 200
        '
        'lstC003
        '
        Me.lstC003.Text = "結束條碼編號"
        Me.lstC003.Width = 200
        '
        'lstC003Name
        '
        Me.lstC003Name.Text = "長度"
        Me.lstC003Name.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstC003Name.Width = 40
        '
        'lstC004
        '
        Me.lstC004.Text = "數量"
        Me.lstC004.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nupSC006
        '
        Me.nupSC006.Location = New System.Drawing.Point(403, 34)
        Me.nupSC006.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupSC006.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupSC006.Name = "nupSC006"
        Me.nupSC006.Size = New System.Drawing.Size(152, 22)
        Me.nupSC006.TabIndex = 2
        Me.nupSC006.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblSC006
        '
        Me.lblSC006.AutoSize = True
        Me.lblSC006.Location = New System.Drawing.Point(344, 39)
        Me.lblSC006.Name = "lblSC006"
        Me.lblSC006.Size = New System.Drawing.Size(53, 12)
        Me.lblSC006.TabIndex = 140
        Me.lblSC006.Text = "條碼數量"
        '
        'lblSC005
        '
        Me.lblSC005.AutoSize = True
        Me.lblSC005.Location = New System.Drawing.Point(344, 11)
        Me.lblSC005.Name = "lblSC005"
        Me.lblSC005.Size = New System.Drawing.Size(53, 12)
        Me.lblSC005.TabIndex = 4
        Me.lblSC005.Text = "條碼長度"
        '
        'txtSC004
        '
        Me.txtSC004.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSC004.Location = New System.Drawing.Point(89, 34)
        Me.txtSC004.Name = "txtSC004"
        Me.txtSC004.Size = New System.Drawing.Size(220, 22)
        Me.txtSC004.TabIndex = 1
        Me.txtSC004.Text = "1AIGOWUJH245854UIOPWIUFHVBGNSG"
        '
        'lblSC004
        '
        Me.lblSC004.AutoSize = True
        Me.lblSC004.Location = New System.Drawing.Point(6, 39)
        Me.lblSC004.Name = "lblSC004"
        Me.lblSC004.Size = New System.Drawing.Size(77, 12)
        Me.lblSC004.TabIndex = 2
        Me.lblSC004.Text = "結束條碼編號"
        '
        'txtSC003
        '
        Me.txtSC003.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSC003.Location = New System.Drawing.Point(89, 6)
        Me.txtSC003.Name = "txtSC003"
        Me.txtSC003.Size = New System.Drawing.Size(220, 22)
        Me.txtSC003.TabIndex = 0
        Me.txtSC003.Text = "1AIGOWUJH245854UIOPWIUFHVBGNSG"
        '
        'lblSC003
        '
        Me.lblSC003.AutoSize = True
        Me.lblSC003.Location = New System.Drawing.Point(6, 11)
        Me.lblSC003.Name = "lblSC003"
        Me.lblSC003.Size = New System.Drawing.Size(77, 12)
        Me.lblSC003.TabIndex = 0
        Me.lblSC003.Text = "開始條碼編號"
        '
        'lblC009
        '
        Me.lblC009.AutoSize = True
        Me.lblC009.Location = New System.Drawing.Point(360, 108)
        Me.lblC009.Name = "lblC009"
        Me.lblC009.Size = New System.Drawing.Size(53, 12)
        Me.lblC009.TabIndex = 149
        Me.lblC009.Text = "生產數量"
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(12, 108)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(53, 12)
        Me.lblC006.TabIndex = 146
        Me.lblC006.Text = "機種編號"
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(12, 80)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(53, 12)
        Me.lblC005.TabIndex = 145
        Me.lblC005.Text = "工單類型"
        '
        'txtC006
        '
        Me.txtC006.Location = New System.Drawing.Point(71, 103)
        Me.txtC006.Name = "txtC006"
        Me.txtC006.ReadOnly = True
        Me.txtC006.Size = New System.Drawing.Size(162, 22)
        Me.txtC006.TabIndex = 6
        '
        'txtC003Name
        '
        Me.txtC003Name.Location = New System.Drawing.Point(419, 75)
        Me.txtC003Name.Name = "txtC003Name"
        Me.txtC003Name.ReadOnly = True
        Me.txtC003Name.Size = New System.Drawing.Size(162, 22)
        Me.txtC003Name.TabIndex = 5
        '
        'lblC003Name
        '
        Me.lblC003Name.AutoSize = True
        Me.lblC003Name.Location = New System.Drawing.Point(360, 80)
        Me.lblC003Name.Name = "lblC003Name"
        Me.lblC003Name.Size = New System.Drawing.Size(53, 12)
        Me.lblC003Name.TabIndex = 143
        Me.lblC003Name.Text = "客戶名稱"
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(419, 47)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.ReadOnly = True
        Me.txtC003.Size = New System.Drawing.Size(162, 22)
        Me.txtC003.TabIndex = 3
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(360, 52)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(53, 12)
        Me.lblC003.TabIndex = 142
        Me.lblC003.Text = "客戶編號"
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
        Me.lblC002.TabIndex = 141
        Me.lblC002.Text = "工單編號"
        '
        'txtC005
        '
        Me.txtC005.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC005.Location = New System.Drawing.Point(71, 75)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.ReadOnly = True
        Me.txtC005.Size = New System.Drawing.Size(162, 22)
        Me.txtC005.TabIndex = 4
        '
        'txtC009
        '
        Me.txtC009.Location = New System.Drawing.Point(419, 103)
        Me.txtC009.Name = "txtC009"
        Me.txtC009.ReadOnly = True
        Me.txtC009.Size = New System.Drawing.Size(162, 22)
        Me.txtC009.TabIndex = 7
        '
        'G002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(593, 475)
        Me.Controls.Add(Me.txtC009)
        Me.Controls.Add(Me.txtC005)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblC009)
        Me.Controls.Add(Me.lblC006)
        Me.Controls.Add(Me.lblC005)
        Me.Controls.Add(Me.txtC006)
        Me.Controls.Add(Me.txtC003Name)
        Me.Controls.Add(Me.lblC003Name)
        Me.Controls.Add(Me.txtC003)
        Me.Controls.Add(Me.lblC003)
        Me.Controls.Add(Me.btnFindC002)
        Me.Controls.Add(Me.txtC002)
        Me.Controls.Add(Me.lblC002)
        Me.Name = "G002"
        Me.Text = "G002 工單條碼明細"
        Me.Controls.SetChildIndex(Me.lblC002, 0)
        Me.Controls.SetChildIndex(Me.txtC002, 0)
        Me.Controls.SetChildIndex(Me.btnFindC002, 0)
        Me.Controls.SetChildIndex(Me.lblC003, 0)
        Me.Controls.SetChildIndex(Me.txtC003, 0)
        Me.Controls.SetChildIndex(Me.lblC003Name, 0)
        Me.Controls.SetChildIndex(Me.txtC003Name, 0)
        Me.Controls.SetChildIndex(Me.txtC006, 0)
        Me.Controls.SetChildIndex(Me.lblC005, 0)
        Me.Controls.SetChildIndex(Me.lblC006, 0)
        Me.Controls.SetChildIndex(Me.lblC009, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.txtC005, 0)
        Me.Controls.SetChildIndex(Me.txtC009, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nupSC006, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lblC009 As System.Windows.Forms.Label
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC006 As System.Windows.Forms.TextBox
    Friend WithEvents txtC003Name As System.Windows.Forms.TextBox
    Friend WithEvents lblC003Name As System.Windows.Forms.Label
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents txtSC003 As System.Windows.Forms.TextBox
    Friend WithEvents lblSC003 As System.Windows.Forms.Label
    Friend WithEvents txtSC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblSC004 As System.Windows.Forms.Label
    Friend WithEvents nupSC006 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSC006 As System.Windows.Forms.Label
    Friend WithEvents lblSC005 As System.Windows.Forms.Label
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC002 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC003 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC003Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC004 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents txtC009 As System.Windows.Forms.TextBox
    Friend WithEvents txtSC005 As System.Windows.Forms.TextBox
End Class
