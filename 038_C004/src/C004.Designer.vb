<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C004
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C004))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblC002 = New System.Windows.Forms.Label()
        Me.txtC002 = New System.Windows.Forms.TextBox()
        Me.lblC004 = New System.Windows.Forms.Label()
        Me.txtC004 = New System.Windows.Forms.TextBox()
        Me.cboC003 = New System.Windows.Forms.ComboBox()
        Me.chkC005 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnFindC002 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvISNResult = New System.Windows.Forms.DataGridView()
        Me.colIsnNo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colIsnLen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsnDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvTrayResult = New System.Windows.Forms.DataGridView()
        Me.colTrayNo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colTrayLen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTrayDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvPkgResult = New System.Windows.Forms.DataGridView()
        Me.colPkgNo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colPkgLen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPkgDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvISNResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvTrayResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvPkgResult, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblC002.Size = New System.Drawing.Size(29, 12)
        Me.lblC002.TabIndex = 12
        Me.lblC002.Text = "編號"
        '
        'txtC002
        '
        Me.txtC002.Location = New System.Drawing.Point(38, 3)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(167, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(3, 35)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(29, 12)
        Me.lblC004.TabIndex = 14
        Me.lblC004.Text = "名稱"
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(38, 30)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.Size = New System.Drawing.Size(167, 22)
        Me.txtC004.TabIndex = 3
        '
        'cboC003
        '
        Me.cboC003.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC003.FormattingEnabled = True
        Me.cboC003.Location = New System.Drawing.Point(318, 4)
        Me.cboC003.Name = "cboC003"
        Me.cboC003.Size = New System.Drawing.Size(90, 20)
        Me.cboC003.TabIndex = 2
        '
        'chkC005
        '
        Me.chkC005.AutoSize = True
        Me.chkC005.Location = New System.Drawing.Point(318, 34)
        Me.chkC005.Name = "chkC005"
        Me.chkC005.Size = New System.Drawing.Size(15, 14)
        Me.chkC005.TabIndex = 4
        Me.chkC005.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(279, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "停用"
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.Location = New System.Drawing.Point(211, 2)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 64)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(630, 369)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvISNResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(622, 344)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ISN 條碼"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvISNResult
        '
        Me.dgvISNResult.AllowUserToResizeColumns = False
        Me.dgvISNResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvISNResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIsnNo, Me.colIsnLen, Me.colIsnDesc})
        Me.dgvISNResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvISNResult.Location = New System.Drawing.Point(3, 3)
        Me.dgvISNResult.MultiSelect = False
        Me.dgvISNResult.Name = "dgvISNResult"
        Me.dgvISNResult.RowTemplate.Height = 24
        Me.dgvISNResult.Size = New System.Drawing.Size(616, 338)
        Me.dgvISNResult.TabIndex = 0
        '
        'colIsnNo
        '
        Me.colIsnNo.HeaderText = "規則編號"
        Me.colIsnNo.Name = "colIsnNo"
        '
        'colIsnLen
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colIsnLen.DefaultCellStyle = DataGridViewCellStyle1
        Me.colIsnLen.HeaderText = "位數"
        Me.colIsnLen.Name = "colIsnLen"
        Me.colIsnLen.ReadOnly = True
        Me.colIsnLen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colIsnDesc
        '
        Me.colIsnDesc.HeaderText = "說明"
        Me.colIsnDesc.Name = "colIsnDesc"
        Me.colIsnDesc.ReadOnly = True
        Me.colIsnDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvTrayResult)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(622, 344)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tray 盤條碼"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvTrayResult
        '
        Me.dgvTrayResult.AllowUserToResizeColumns = False
        Me.dgvTrayResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTrayResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTrayNo, Me.colTrayLen, Me.colTrayDesc})
        Me.dgvTrayResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTrayResult.Location = New System.Drawing.Point(3, 3)
        Me.dgvTrayResult.MultiSelect = False
        Me.dgvTrayResult.Name = "dgvTrayResult"
        Me.dgvTrayResult.RowTemplate.Height = 24
        Me.dgvTrayResult.Size = New System.Drawing.Size(616, 338)
        Me.dgvTrayResult.TabIndex = 3
        '
        'colTrayNo
        '
        Me.colTrayNo.HeaderText = "規則編號"
        Me.colTrayNo.Name = "colTrayNo"
        '
        'colTrayLen
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTrayLen.DefaultCellStyle = DataGridViewCellStyle2
        Me.colTrayLen.HeaderText = "位數"
        Me.colTrayLen.Name = "colTrayLen"
        Me.colTrayLen.ReadOnly = True
        Me.colTrayLen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colTrayDesc
        '
        Me.colTrayDesc.HeaderText = "說明"
        Me.colTrayDesc.Name = "colTrayDesc"
        Me.colTrayDesc.ReadOnly = True
        Me.colTrayDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvPkgResult)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(622, 344)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "包裝條碼"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvPkgResult
        '
        Me.dgvPkgResult.AllowUserToResizeColumns = False
        Me.dgvPkgResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPkgResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPkgNo, Me.colPkgLen, Me.colPkgDesc})
        Me.dgvPkgResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPkgResult.Location = New System.Drawing.Point(3, 3)
        Me.dgvPkgResult.MultiSelect = False
        Me.dgvPkgResult.Name = "dgvPkgResult"
        Me.dgvPkgResult.RowTemplate.Height = 24
        Me.dgvPkgResult.Size = New System.Drawing.Size(616, 338)
        Me.dgvPkgResult.TabIndex = 3
        '
        'colPkgNo
        '
        Me.colPkgNo.HeaderText = "規則編號"
        Me.colPkgNo.Name = "colPkgNo"
        '
        'colPkgLen
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPkgLen.DefaultCellStyle = DataGridViewCellStyle3
        Me.colPkgLen.HeaderText = "位數"
        Me.colPkgLen.Name = "colPkgLen"
        Me.colPkgLen.ReadOnly = True
        Me.colPkgLen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colPkgDesc
        '
        Me.colPkgDesc.HeaderText = "說明"
        Me.colPkgDesc.Name = "colPkgDesc"
        Me.colPkgDesc.ReadOnly = True
        Me.colPkgDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(279, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "類別"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 35)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(636, 436)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtC002)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblC004)
        Me.Panel1.Controls.Add(Me.txtC004)
        Me.Panel1.Controls.Add(Me.btnFindC002)
        Me.Panel1.Controls.Add(Me.cboC003)
        Me.Panel1.Controls.Add(Me.lblC002)
        Me.Panel1.Controls.Add(Me.chkC005)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(630, 55)
        Me.Panel1.TabIndex = 0
        '
        'C004
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(636, 493)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "C004"
        Me.Text = "C004 業務夥伴設置"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvISNResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvTrayResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvPkgResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents cboC003 As System.Windows.Forms.ComboBox
    Friend WithEvents chkC005 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvISNResult As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents colIsnNo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colIsnLen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsnDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvTrayResult As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgvPkgResult As System.Windows.Forms.DataGridView
    Friend WithEvents colTrayNo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colTrayLen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTrayDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPkgNo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colPkgLen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPkgDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
