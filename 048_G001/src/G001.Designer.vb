<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class G001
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

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(G001))
        Me.cboC005 = New System.Windows.Forms.ComboBox()
        Me.lblC009 = New System.Windows.Forms.Label()
        Me.dtC007 = New System.Windows.Forms.DateTimePicker()
        Me.lblC007 = New System.Windows.Forms.Label()
        Me.dtC008 = New System.Windows.Forms.DateTimePicker()
        Me.lblC008 = New System.Windows.Forms.Label()
        Me.txtC006 = New System.Windows.Forms.TextBox()
        Me.lblC006 = New System.Windows.Forms.Label()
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
        Me.nUpC009 = New System.Windows.Forms.NumericUpDown()
        Me.btnFindC006 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lstResult = New System.Windows.Forms.ListView()
        Me.lstID = New System.Windows.Forms.ColumnHeader()
        Me.lstC002 = New System.Windows.Forms.ColumnHeader()
        Me.lstC003 = New System.Windows.Forms.ColumnHeader()
        Me.lstC003Name = New System.Windows.Forms.ColumnHeader()
        Me.lstC004 = New System.Windows.Forms.ColumnHeader()
        Me.lstC005 = New System.Windows.Forms.ColumnHeader()
        Me.lstC006 = New System.Windows.Forms.ColumnHeader()
        Me.lstC007 = New System.Windows.Forms.ColumnHeader()
        Me.lstC008 = New System.Windows.Forms.ColumnHeader()
        Me.lstC009 = New System.Windows.Forms.ColumnHeader()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.nUpC009, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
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
        'cboC005
        '
        Me.cboC005.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC005.FormattingEnabled = True
        Me.cboC005.Location = New System.Drawing.Point(64, 32)
        Me.cboC005.Name = "cboC005"
        Me.cboC005.Size = New System.Drawing.Size(162, 20)
        Me.cboC005.TabIndex = 4
        '
        'lblC009
        '
        Me.lblC009.AutoSize = True
        Me.lblC009.Location = New System.Drawing.Point(5, 120)
        Me.lblC009.Name = "lblC009"
        Me.lblC009.Size = New System.Drawing.Size(53, 12)
        Me.lblC009.TabIndex = 127
        Me.lblC009.Text = "生產數量"
        '
        'dtC007
        '
        Me.dtC007.Checked = False
        Me.dtC007.CustomFormat = "yyyy-MM-dd"
        Me.dtC007.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtC007.Location = New System.Drawing.Point(64, 87)
        Me.dtC007.Name = "dtC007"
        Me.dtC007.Size = New System.Drawing.Size(118, 22)
        Me.dtC007.TabIndex = 8
        '
        'lblC007
        '
        Me.lblC007.AutoSize = True
        Me.lblC007.Location = New System.Drawing.Point(5, 92)
        Me.lblC007.Name = "lblC007"
        Me.lblC007.Size = New System.Drawing.Size(53, 12)
        Me.lblC007.TabIndex = 126
        Me.lblC007.Text = "投入日期"
        '
        'dtC008
        '
        Me.dtC008.Checked = False
        Me.dtC008.CustomFormat = "yyyy-MM-dd"
        Me.dtC008.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtC008.Location = New System.Drawing.Point(468, 87)
        Me.dtC008.Name = "dtC008"
        Me.dtC008.Size = New System.Drawing.Size(118, 22)
        Me.dtC008.TabIndex = 9
        '
        'lblC008
        '
        Me.lblC008.AutoSize = True
        Me.lblC008.Location = New System.Drawing.Point(409, 92)
        Me.lblC008.Name = "lblC008"
        Me.lblC008.Size = New System.Drawing.Size(53, 12)
        Me.lblC008.TabIndex = 125
        Me.lblC008.Text = "產出日期"
        '
        'txtC006
        '
        Me.txtC006.Location = New System.Drawing.Point(64, 59)
        Me.txtC006.Name = "txtC006"
        Me.txtC006.Size = New System.Drawing.Size(162, 22)
        Me.txtC006.TabIndex = 5
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(5, 64)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(53, 12)
        Me.lblC006.TabIndex = 123
        Me.lblC006.Text = "機種編號"
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(5, 36)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(53, 12)
        Me.lblC005.TabIndex = 122
        Me.lblC005.Text = "工單類型"
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(468, 59)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.Size = New System.Drawing.Size(162, 22)
        Me.txtC004.TabIndex = 7
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(419, 64)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(43, 12)
        Me.lblC004.TabIndex = 121
        Me.lblC004.Text = "客戶PO"
        '
        'txtC003Name
        '
        Me.txtC003Name.Location = New System.Drawing.Point(468, 31)
        Me.txtC003Name.Name = "txtC003Name"
        Me.txtC003Name.ReadOnly = True
        Me.txtC003Name.Size = New System.Drawing.Size(162, 22)
        Me.txtC003Name.TabIndex = 11
        '
        'lblC003Name
        '
        Me.lblC003Name.AutoSize = True
        Me.lblC003Name.Location = New System.Drawing.Point(409, 36)
        Me.lblC003Name.Name = "lblC003Name"
        Me.lblC003Name.Size = New System.Drawing.Size(53, 12)
        Me.lblC003Name.TabIndex = 120
        Me.lblC003Name.Text = "客戶名稱"
        '
        'btnFindC003
        '
        Me.btnFindC003.BackgroundImage = CType(resources.GetObject("btnFindC003.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC003.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC003.ImageIndex = 4
        Me.btnFindC003.Location = New System.Drawing.Point(636, 3)
        Me.btnFindC003.Name = "btnFindC003"
        Me.btnFindC003.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC003.TabIndex = 3
        Me.btnFindC003.UseVisualStyleBackColor = True
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(468, 3)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(162, 22)
        Me.txtC003.TabIndex = 2
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(409, 8)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(53, 12)
        Me.lblC003.TabIndex = 119
        Me.lblC003.Text = "客戶編號"
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(232, 3)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(64, 3)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(162, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(5, 8)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(53, 12)
        Me.lblC002.TabIndex = 118
        Me.lblC002.Text = "工單編號"
        '
        'nUpC009
        '
        Me.nUpC009.Location = New System.Drawing.Point(64, 115)
        Me.nUpC009.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nUpC009.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpC009.Name = "nUpC009"
        Me.nUpC009.Size = New System.Drawing.Size(118, 22)
        Me.nUpC009.TabIndex = 10
        Me.nUpC009.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnFindC006
        '
        Me.btnFindC006.BackgroundImage = CType(resources.GetObject("btnFindC006.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC006.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC006.ImageIndex = 4
        Me.btnFindC006.Location = New System.Drawing.Point(232, 59)
        Me.btnFindC006.Name = "btnFindC006"
        Me.btnFindC006.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC006.TabIndex = 6
        Me.btnFindC006.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 148)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(672, 346)
        Me.TabControl1.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(664, 321)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "內容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstID, Me.lstC002, Me.lstC003, Me.lstC003Name, Me.lstC004, Me.lstC005, Me.lstC006, Me.lstC007, Me.lstC008, Me.lstC009})
        Me.lstResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(3, 3)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(658, 315)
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
        Me.lstC002.Text = "工單編號"
        Me.lstC002.Width = 110
        '
        'lstC003
        '
        Me.lstC003.Text = "客戶編號"
        Me.lstC003.Width = 85
        '
        'lstC003Name
        '
        Me.lstC003Name.Text = "客戶名稱"
        Me.lstC003Name.Width = 150
        '
        'lstC004
        '
        Me.lstC004.Text = "客戶PO"
        Me.lstC004.Width = 110
        '
        'lstC005
        '
        Me.lstC005.Text = "工單類型"
        Me.lstC005.Width = 80
        '
        'lstC006
        '
        Me.lstC006.Text = "機種編號"
        Me.lstC006.Width = 110
        '
        'lstC007
        '
        Me.lstC007.Text = "投入日期"
        Me.lstC007.Width = 80
        '
        'lstC008
        '
        Me.lstC008.Text = "產出日期"
        Me.lstC008.Width = 80
        '
        'lstC009
        '
        Me.lstC009.Text = "生產數量"
        Me.lstC009.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstC009.Width = 80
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(678, 497)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtC002)
        Me.Panel1.Controls.Add(Me.btnFindC006)
        Me.Panel1.Controls.Add(Me.lblC002)
        Me.Panel1.Controls.Add(Me.nUpC009)
        Me.Panel1.Controls.Add(Me.btnFindC002)
        Me.Panel1.Controls.Add(Me.cboC005)
        Me.Panel1.Controls.Add(Me.lblC003)
        Me.Panel1.Controls.Add(Me.lblC009)
        Me.Panel1.Controls.Add(Me.txtC003)
        Me.Panel1.Controls.Add(Me.dtC007)
        Me.Panel1.Controls.Add(Me.btnFindC003)
        Me.Panel1.Controls.Add(Me.lblC007)
        Me.Panel1.Controls.Add(Me.lblC003Name)
        Me.Panel1.Controls.Add(Me.dtC008)
        Me.Panel1.Controls.Add(Me.txtC003Name)
        Me.Panel1.Controls.Add(Me.lblC008)
        Me.Panel1.Controls.Add(Me.lblC004)
        Me.Panel1.Controls.Add(Me.txtC006)
        Me.Panel1.Controls.Add(Me.txtC004)
        Me.Panel1.Controls.Add(Me.lblC006)
        Me.Panel1.Controls.Add(Me.lblC005)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 139)
        Me.Panel1.TabIndex = 0
        '
        'G001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "G001"
        Me.Text = "G001 工單維護"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        CType(Me.nUpC009, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboC005 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC009 As System.Windows.Forms.Label
    Friend WithEvents dtC007 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtC008 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblC008 As System.Windows.Forms.Label
    Friend WithEvents lblC007 As System.Windows.Forms.Label
    Friend WithEvents txtC006 As System.Windows.Forms.TextBox
    Friend WithEvents lblC006 As System.Windows.Forms.Label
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
    Friend WithEvents nUpC009 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnFindC006 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC002 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC003 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC003Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC004 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC005 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC006 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC007 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC008 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC009 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
