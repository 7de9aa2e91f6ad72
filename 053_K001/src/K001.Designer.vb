<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K001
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K001))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstID = New System.Windows.Forms.ColumnHeader
        Me.lstC002 = New System.Windows.Forms.ColumnHeader
        Me.lstC003 = New System.Windows.Forms.ColumnHeader
        Me.lstC004 = New System.Windows.Forms.ColumnHeader
        Me.lstC004Customer = New System.Windows.Forms.ColumnHeader
        Me.lstC005 = New System.Windows.Forms.ColumnHeader
        Me.lstC006 = New System.Windows.Forms.ColumnHeader
        Me.lstC007 = New System.Windows.Forms.ColumnHeader
        Me.lstC008 = New System.Windows.Forms.ColumnHeader
        Me.lstC008Name = New System.Windows.Forms.ColumnHeader
        Me.lstC009 = New System.Windows.Forms.ColumnHeader
        Me.lstC010 = New System.Windows.Forms.ColumnHeader
        Me.btnFindC004 = New System.Windows.Forms.Button
        Me.nUpC005 = New System.Windows.Forms.NumericUpDown
        Me.lblC009 = New System.Windows.Forms.Label
        Me.dtC006 = New System.Windows.Forms.DateTimePicker
        Me.lblC007 = New System.Windows.Forms.Label
        Me.lblC008 = New System.Windows.Forms.Label
        Me.txtC007 = New System.Windows.Forms.TextBox
        Me.lblC006 = New System.Windows.Forms.Label
        Me.lblC005 = New System.Windows.Forms.Label
        Me.txtC004 = New System.Windows.Forms.TextBox
        Me.lblC004 = New System.Windows.Forms.Label
        Me.txtC008Name = New System.Windows.Forms.TextBox
        Me.lblC008Name = New System.Windows.Forms.Label
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.btnFindC002 = New System.Windows.Forms.Button
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC002 = New System.Windows.Forms.Label
        Me.txtC008 = New System.Windows.Forms.TextBox
        Me.txtC009 = New System.Windows.Forms.TextBox
        Me.lblC010 = New System.Windows.Forms.Label
        Me.txtC010 = New System.Windows.Forms.TextBox
        Me.lblC004Customer = New System.Windows.Forms.Label
        Me.txtC004Customer = New System.Windows.Forms.TextBox
        Me.btnFindC008 = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nUpC005, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 200)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(672, 294)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(664, 269)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "內容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstID, Me.lstC002, Me.lstC003, Me.lstC004, Me.lstC004Customer, Me.lstC005, Me.lstC006, Me.lstC007, Me.lstC008, Me.lstC008Name, Me.lstC009, Me.lstC010})
        Me.lstResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(3, 3)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(658, 263)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 0
        Me.lstResult.UseCompatibleStateImageBehavior = False
        Me.lstResult.View = System.Windows.Forms.View.Details
        '
        'lstID
        '
        Me.lstID.Text = "序號"
        Me.lstID.Width = 50
        '
        'lstC002
        '
        Me.lstC002.Text = "出貨單號"
        Me.lstC002.Width = 100
        '
        'lstC003
        '
        Me.lstC003.Text = "訂單編號"
        Me.lstC003.Width = 100
        '
        'lstC004
        '
        Me.lstC004.Text = "機種編號"
        Me.lstC004.Width = 100
        '
        'lstC004Customer
        '
        Me.lstC004Customer.Text = "客戶機種"
        Me.lstC004Customer.Width = 100
        '
        'lstC005
        '
        Me.lstC005.Text = "出貨數量"
        Me.lstC005.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstC005.Width = 80
        '
        'lstC006
        '
        Me.lstC006.Text = "出貨日期"
        Me.lstC006.Width = 80
        '
        'lstC007
        '
        Me.lstC007.Text = "出貨地點"
        Me.lstC007.Width = 120
        '
        'lstC008
        '
        Me.lstC008.Text = "客戶編號"
        Me.lstC008.Width = 80
        '
        'lstC008Name
        '
        Me.lstC008Name.Text = "客戶名稱"
        Me.lstC008Name.Width = 100
        '
        'lstC009
        '
        Me.lstC009.Text = "客戶PO"
        Me.lstC009.Width = 100
        '
        'lstC010
        '
        Me.lstC010.Text = "收貨地點"
        Me.lstC010.Width = 120
        '
        'btnFindC004
        '
        Me.btnFindC004.BackgroundImage = CType(resources.GetObject("btnFindC004.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC004.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC004.ImageIndex = 4
        Me.btnFindC004.Location = New System.Drawing.Point(231, 31)
        Me.btnFindC004.Name = "btnFindC004"
        Me.btnFindC004.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC004.TabIndex = 4
        Me.btnFindC004.UseVisualStyleBackColor = True
        '
        'nUpC005
        '
        Me.nUpC005.Location = New System.Drawing.Point(63, 115)
        Me.nUpC005.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nUpC005.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpC005.Name = "nUpC005"
        Me.nUpC005.Size = New System.Drawing.Size(118, 22)
        Me.nUpC005.TabIndex = 9
        Me.nUpC005.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblC009
        '
        Me.lblC009.AutoSize = True
        Me.lblC009.Location = New System.Drawing.Point(418, 92)
        Me.lblC009.Name = "lblC009"
        Me.lblC009.Size = New System.Drawing.Size(43, 12)
        Me.lblC009.TabIndex = 149
        Me.lblC009.Text = "客戶PO"
        '
        'dtC006
        '
        Me.dtC006.Checked = False
        Me.dtC006.CustomFormat = "yyyy-MM-dd"
        Me.dtC006.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtC006.Location = New System.Drawing.Point(63, 87)
        Me.dtC006.Name = "dtC006"
        Me.dtC006.Size = New System.Drawing.Size(118, 22)
        Me.dtC006.TabIndex = 7
        '
        'lblC007
        '
        Me.lblC007.AutoSize = True
        Me.lblC007.Location = New System.Drawing.Point(4, 146)
        Me.lblC007.Name = "lblC007"
        Me.lblC007.Size = New System.Drawing.Size(53, 12)
        Me.lblC007.TabIndex = 148
        Me.lblC007.Text = "出貨地點"
        '
        'lblC008
        '
        Me.lblC008.AutoSize = True
        Me.lblC008.Location = New System.Drawing.Point(408, 36)
        Me.lblC008.Name = "lblC008"
        Me.lblC008.Size = New System.Drawing.Size(53, 12)
        Me.lblC008.TabIndex = 147
        Me.lblC008.Text = "客戶編號"
        '
        'txtC007
        '
        Me.txtC007.Location = New System.Drawing.Point(63, 143)
        Me.txtC007.Multiline = True
        Me.txtC007.Name = "txtC007"
        Me.txtC007.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC007.Size = New System.Drawing.Size(162, 46)
        Me.txtC007.TabIndex = 10
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(4, 92)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(53, 12)
        Me.lblC006.TabIndex = 146
        Me.lblC006.Text = "出貨日期"
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(4, 120)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(53, 12)
        Me.lblC005.TabIndex = 145
        Me.lblC005.Text = "出貨數量"
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(63, 31)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.Size = New System.Drawing.Size(162, 22)
        Me.txtC004.TabIndex = 3
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(4, 36)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(53, 12)
        Me.lblC004.TabIndex = 144
        Me.lblC004.Text = "機種編號"
        '
        'txtC008Name
        '
        Me.txtC008Name.Location = New System.Drawing.Point(467, 59)
        Me.txtC008Name.Name = "txtC008Name"
        Me.txtC008Name.ReadOnly = True
        Me.txtC008Name.Size = New System.Drawing.Size(162, 22)
        Me.txtC008Name.TabIndex = 13
        '
        'lblC008Name
        '
        Me.lblC008Name.AutoSize = True
        Me.lblC008Name.Location = New System.Drawing.Point(408, 64)
        Me.lblC008Name.Name = "lblC008Name"
        Me.lblC008Name.Size = New System.Drawing.Size(53, 12)
        Me.lblC008Name.TabIndex = 143
        Me.lblC008Name.Text = "客戶名稱"
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(467, 3)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(162, 22)
        Me.txtC003.TabIndex = 2
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(408, 8)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(53, 12)
        Me.lblC003.TabIndex = 142
        Me.lblC003.Text = "訂單編號"
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(231, 3)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(63, 3)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(162, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(4, 8)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(53, 12)
        Me.lblC002.TabIndex = 141
        Me.lblC002.Text = "出貨單號"
        '
        'txtC008
        '
        Me.txtC008.Location = New System.Drawing.Point(467, 31)
        Me.txtC008.Name = "txtC008"
        Me.txtC008.Size = New System.Drawing.Size(162, 22)
        Me.txtC008.TabIndex = 5
        '
        'txtC009
        '
        Me.txtC009.Location = New System.Drawing.Point(467, 87)
        Me.txtC009.Name = "txtC009"
        Me.txtC009.Size = New System.Drawing.Size(162, 22)
        Me.txtC009.TabIndex = 8
        '
        'lblC010
        '
        Me.lblC010.AutoSize = True
        Me.lblC010.Location = New System.Drawing.Point(408, 146)
        Me.lblC010.Name = "lblC010"
        Me.lblC010.Size = New System.Drawing.Size(53, 12)
        Me.lblC010.TabIndex = 152
        Me.lblC010.Text = "收貨地點"
        '
        'txtC010
        '
        Me.txtC010.Location = New System.Drawing.Point(467, 143)
        Me.txtC010.Multiline = True
        Me.txtC010.Name = "txtC010"
        Me.txtC010.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC010.Size = New System.Drawing.Size(162, 46)
        Me.txtC010.TabIndex = 11
        '
        'lblC004Customer
        '
        Me.lblC004Customer.AutoSize = True
        Me.lblC004Customer.Location = New System.Drawing.Point(4, 64)
        Me.lblC004Customer.Name = "lblC004Customer"
        Me.lblC004Customer.Size = New System.Drawing.Size(53, 12)
        Me.lblC004Customer.TabIndex = 154
        Me.lblC004Customer.Text = "客戶機種"
        '
        'txtC004Customer
        '
        Me.txtC004Customer.Location = New System.Drawing.Point(63, 59)
        Me.txtC004Customer.Name = "txtC004Customer"
        Me.txtC004Customer.ReadOnly = True
        Me.txtC004Customer.Size = New System.Drawing.Size(162, 22)
        Me.txtC004Customer.TabIndex = 12
        '
        'btnFindC008
        '
        Me.btnFindC008.BackgroundImage = CType(resources.GetObject("btnFindC008.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC008.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC008.ImageIndex = 4
        Me.btnFindC008.Location = New System.Drawing.Point(635, 31)
        Me.btnFindC008.Name = "btnFindC008"
        Me.btnFindC008.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC008.TabIndex = 6
        Me.btnFindC008.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 35)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 197.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(678, 497)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtC002)
        Me.Panel1.Controls.Add(Me.btnFindC008)
        Me.Panel1.Controls.Add(Me.lblC002)
        Me.Panel1.Controls.Add(Me.txtC004Customer)
        Me.Panel1.Controls.Add(Me.btnFindC002)
        Me.Panel1.Controls.Add(Me.lblC004Customer)
        Me.Panel1.Controls.Add(Me.lblC003)
        Me.Panel1.Controls.Add(Me.txtC010)
        Me.Panel1.Controls.Add(Me.txtC003)
        Me.Panel1.Controls.Add(Me.lblC010)
        Me.Panel1.Controls.Add(Me.lblC008Name)
        Me.Panel1.Controls.Add(Me.txtC009)
        Me.Panel1.Controls.Add(Me.txtC008Name)
        Me.Panel1.Controls.Add(Me.txtC008)
        Me.Panel1.Controls.Add(Me.lblC004)
        Me.Panel1.Controls.Add(Me.btnFindC004)
        Me.Panel1.Controls.Add(Me.txtC004)
        Me.Panel1.Controls.Add(Me.nUpC005)
        Me.Panel1.Controls.Add(Me.lblC005)
        Me.Panel1.Controls.Add(Me.lblC009)
        Me.Panel1.Controls.Add(Me.lblC006)
        Me.Panel1.Controls.Add(Me.dtC006)
        Me.Panel1.Controls.Add(Me.txtC007)
        Me.Panel1.Controls.Add(Me.lblC007)
        Me.Panel1.Controls.Add(Me.lblC008)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 191)
        Me.Panel1.TabIndex = 0
        '
        'K001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "K001"
        Me.Text = "K001 出貨單維護"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.nUpC005, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC002 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC003 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC004 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC005 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC006 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC007 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC008 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC009 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnFindC004 As System.Windows.Forms.Button
    Friend WithEvents nUpC005 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblC009 As System.Windows.Forms.Label
    Friend WithEvents dtC006 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblC007 As System.Windows.Forms.Label
    Friend WithEvents lblC008 As System.Windows.Forms.Label
    Friend WithEvents txtC007 As System.Windows.Forms.TextBox
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents txtC008Name As System.Windows.Forms.TextBox
    Friend WithEvents lblC008Name As System.Windows.Forms.Label
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents txtC008 As System.Windows.Forms.TextBox
    Friend WithEvents txtC009 As System.Windows.Forms.TextBox
    Friend WithEvents lblC010 As System.Windows.Forms.Label
    Friend WithEvents txtC010 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004Customer As System.Windows.Forms.Label
    Friend WithEvents txtC004Customer As System.Windows.Forms.TextBox
    Friend WithEvents btnFindC008 As System.Windows.Forms.Button
    Friend WithEvents lstC004Customer As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC008Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC010 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
