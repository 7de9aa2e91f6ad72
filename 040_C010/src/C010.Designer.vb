<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C010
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
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C010))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblC002 = New System.Windows.Forms.Label()
        Me.txtC002 = New System.Windows.Forms.TextBox()
        Me.btnFindC002 = New System.Windows.Forms.Button()
        Me.lblC003 = New System.Windows.Forms.Label()
        Me.txtC003 = New System.Windows.Forms.TextBox()
        Me.lblC004 = New System.Windows.Forms.Label()
        Me.dtC004 = New System.Windows.Forms.DateTimePicker()
        Me.lblC005 = New System.Windows.Forms.Label()
        Me.txtC005 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvResult = New System.Windows.Forms.DataGridView()
        Me.colC003 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colC004 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colC004Select = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colC005 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colC006 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colC007 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colC007Select = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colC008 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(3, 8)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(53, 12)
        Me.lblC002.TabIndex = 12
        Me.lblC002.Text = "機種編號"
        '
        'txtC002
        '
        Me.txtC002.Location = New System.Drawing.Point(62, 3)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(185, 22)
        Me.txtC002.TabIndex = 0
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(254, 3)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(298, 8)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(53, 12)
        Me.lblC003.TabIndex = 15
        Me.lblC003.Text = "版本編號"
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(357, 3)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(124, 22)
        Me.txtC003.TabIndex = 2
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(514, 8)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(53, 12)
        Me.lblC004.TabIndex = 17
        Me.lblC004.Text = "發行日期"
        '
        'dtC004
        '
        Me.dtC004.Checked = False
        Me.dtC004.CustomFormat = "yyyy-MM-dd"
        Me.dtC004.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtC004.Location = New System.Drawing.Point(573, 3)
        Me.dtC004.Name = "dtC004"
        Me.dtC004.Size = New System.Drawing.Size(124, 22)
        Me.dtC004.TabIndex = 3
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(27, 34)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(29, 12)
        Me.lblC005.TabIndex = 19
        Me.lblC005.Text = "備註"
        '
        'txtC005
        '
        Me.txtC005.Location = New System.Drawing.Point(62, 31)
        Me.txtC005.Multiline = True
        Me.txtC005.Name = "txtC005"
        Me.txtC005.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC005.Size = New System.Drawing.Size(185, 46)
        Me.txtC005.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 88)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(700, 416)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(692, 391)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "明細"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvResult
        '
        Me.dgvResult.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvResult.ColumnHeadersHeight = 20
        Me.dgvResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colC003, Me.colC004, Me.colC004Select, Me.colC005, Me.colC006, Me.colC007, Me.colC007Select, Me.colC008})
        Me.dgvResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResult.Location = New System.Drawing.Point(3, 3)
        Me.dgvResult.MultiSelect = False
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.RowHeadersWidth = 35
        Me.dgvResult.RowTemplate.Height = 24
        Me.dgvResult.Size = New System.Drawing.Size(686, 385)
        Me.dgvResult.TabIndex = 0
        '
        'colC003
        '
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colC003.DefaultCellStyle = DataGridViewCellStyle1
        Me.colC003.HeaderText = "項次"
        Me.colC003.Name = "colC003"
        Me.colC003.Width = 80
        '
        'colC004
        '
        Me.colC004.HeaderText = "料號"
        Me.colC004.Name = "colC004"
        Me.colC004.Width = 205
        '
        'colC004Select
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = "..."
        Me.colC004Select.DefaultCellStyle = DataGridViewCellStyle2
        Me.colC004Select.HeaderText = ""
        Me.colC004Select.Name = "colC004Select"
        Me.colC004Select.Text = "..."
        Me.colC004Select.Width = 20
        '
        'colC005
        '
        Me.colC005.HeaderText = "主料"
        Me.colC005.Name = "colC005"
        Me.colC005.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colC005.Width = 35
        '
        'colC006
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colC006.DefaultCellStyle = DataGridViewCellStyle3
        Me.colC006.HeaderText = "單位用量"
        Me.colC006.Name = "colC006"
        '
        'colC007
        '
        Me.colC007.HeaderText = "計量單位"
        Me.colC007.Name = "colC007"
        Me.colC007.Width = 68
        '
        'colC007Select
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = "..."
        Me.colC007Select.DefaultCellStyle = DataGridViewCellStyle4
        Me.colC007Select.HeaderText = ""
        Me.colC007Select.Name = "colC007Select"
        Me.colC007Select.Text = "..."
        Me.colC007Select.Width = 20
        '
        'colC008
        '
        Me.colC008.HeaderText = "位置編號"
        Me.colC008.Name = "colC008"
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(706, 507)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtC002)
        Me.Panel1.Controls.Add(Me.txtC005)
        Me.Panel1.Controls.Add(Me.lblC002)
        Me.Panel1.Controls.Add(Me.lblC005)
        Me.Panel1.Controls.Add(Me.btnFindC002)
        Me.Panel1.Controls.Add(Me.dtC004)
        Me.Panel1.Controls.Add(Me.lblC003)
        Me.Panel1.Controls.Add(Me.lblC004)
        Me.Panel1.Controls.Add(Me.txtC003)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(700, 79)
        Me.Panel1.TabIndex = 0
        '
        'C010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(706, 564)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "C010"
        Me.Text = "C010 BOM設置"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents dtC004 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvResult As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents colC003 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colC004 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colC004Select As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colC005 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colC006 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colC007 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colC007Select As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colC008 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
