<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class L005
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
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(L005))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnFindPkg = New System.Windows.Forms.Button
        Me.txtPkg = New System.Windows.Forms.TextBox
        Me.chkPkg = New System.Windows.Forms.CheckBox
        Me.btnFindModelNo = New System.Windows.Forms.Button
        Me.btnFindCustomerNo = New System.Windows.Forms.Button
        Me.txtModelNo = New System.Windows.Forms.TextBox
        Me.chkModelNo = New System.Windows.Forms.CheckBox
        Me.txtCustomerNo = New System.Windows.Forms.TextBox
        Me.chkCustomerNo = New System.Windows.Forms.CheckBox
        Me.btnFindWo = New System.Windows.Forms.Button
        Me.txtWo = New System.Windows.Forms.TextBox
        Me.chkWo = New System.Windows.Forms.CheckBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbpPkg = New System.Windows.Forms.TabPage
        Me.dgvPkg = New System.Windows.Forms.DataGridView
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.tbpList = New System.Windows.Forms.TabPage
        Me.dgvList = New System.Windows.Forms.DataGridView
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbpPkg.SuspendLayout()
        CType(Me.dgvPkg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.tbpList.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 35)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.25275!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.74725!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(678, 497)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnFindPkg)
        Me.Panel1.Controls.Add(Me.txtPkg)
        Me.Panel1.Controls.Add(Me.chkPkg)
        Me.Panel1.Controls.Add(Me.btnFindModelNo)
        Me.Panel1.Controls.Add(Me.btnFindCustomerNo)
        Me.Panel1.Controls.Add(Me.txtModelNo)
        Me.Panel1.Controls.Add(Me.chkModelNo)
        Me.Panel1.Controls.Add(Me.txtCustomerNo)
        Me.Panel1.Controls.Add(Me.chkCustomerNo)
        Me.Panel1.Controls.Add(Me.btnFindWo)
        Me.Panel1.Controls.Add(Me.txtWo)
        Me.Panel1.Controls.Add(Me.chkWo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 55)
        Me.Panel1.TabIndex = 0
        '
        'btnFindPkg
        '
        Me.btnFindPkg.BackgroundImage = CType(resources.GetObject("btnFindPkg.BackgroundImage"), System.Drawing.Image)
        Me.btnFindPkg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindPkg.ImageIndex = 4
        Me.btnFindPkg.Location = New System.Drawing.Point(640, 31)
        Me.btnFindPkg.Name = "btnFindPkg"
        Me.btnFindPkg.Size = New System.Drawing.Size(23, 23)
        Me.btnFindPkg.TabIndex = 11
        Me.btnFindPkg.UseVisualStyleBackColor = True
        '
        'txtPkg
        '
        Me.txtPkg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPkg.Location = New System.Drawing.Point(428, 31)
        Me.txtPkg.Name = "txtPkg"
        Me.txtPkg.Size = New System.Drawing.Size(206, 22)
        Me.txtPkg.TabIndex = 10
        '
        'chkPkg
        '
        Me.chkPkg.AutoSize = True
        Me.chkPkg.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPkg.Location = New System.Drawing.Point(374, 34)
        Me.chkPkg.Name = "chkPkg"
        Me.chkPkg.Size = New System.Drawing.Size(48, 16)
        Me.chkPkg.TabIndex = 9
        Me.chkPkg.Text = "箱號"
        Me.chkPkg.UseVisualStyleBackColor = True
        '
        'btnFindModelNo
        '
        Me.btnFindModelNo.BackgroundImage = CType(resources.GetObject("btnFindModelNo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindModelNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindModelNo.ImageIndex = 4
        Me.btnFindModelNo.Location = New System.Drawing.Point(640, 3)
        Me.btnFindModelNo.Name = "btnFindModelNo"
        Me.btnFindModelNo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindModelNo.TabIndex = 5
        Me.btnFindModelNo.UseVisualStyleBackColor = True
        '
        'btnFindCustomerNo
        '
        Me.btnFindCustomerNo.BackgroundImage = CType(resources.GetObject("btnFindCustomerNo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindCustomerNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindCustomerNo.ImageIndex = 4
        Me.btnFindCustomerNo.Location = New System.Drawing.Point(252, 31)
        Me.btnFindCustomerNo.Name = "btnFindCustomerNo"
        Me.btnFindCustomerNo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindCustomerNo.TabIndex = 8
        Me.btnFindCustomerNo.UseVisualStyleBackColor = True
        '
        'txtModelNo
        '
        Me.txtModelNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtModelNo.Location = New System.Drawing.Point(428, 3)
        Me.txtModelNo.Name = "txtModelNo"
        Me.txtModelNo.Size = New System.Drawing.Size(206, 22)
        Me.txtModelNo.TabIndex = 4
        '
        'chkModelNo
        '
        Me.chkModelNo.AutoSize = True
        Me.chkModelNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkModelNo.Location = New System.Drawing.Point(350, 6)
        Me.chkModelNo.Name = "chkModelNo"
        Me.chkModelNo.Size = New System.Drawing.Size(72, 16)
        Me.chkModelNo.TabIndex = 3
        Me.chkModelNo.Text = "機種編號"
        Me.chkModelNo.UseVisualStyleBackColor = True
        '
        'txtCustomerNo
        '
        Me.txtCustomerNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCustomerNo.Location = New System.Drawing.Point(87, 31)
        Me.txtCustomerNo.Name = "txtCustomerNo"
        Me.txtCustomerNo.Size = New System.Drawing.Size(159, 22)
        Me.txtCustomerNo.TabIndex = 7
        '
        'chkCustomerNo
        '
        Me.chkCustomerNo.AutoSize = True
        Me.chkCustomerNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCustomerNo.Location = New System.Drawing.Point(9, 34)
        Me.chkCustomerNo.Name = "chkCustomerNo"
        Me.chkCustomerNo.Size = New System.Drawing.Size(72, 16)
        Me.chkCustomerNo.TabIndex = 6
        Me.chkCustomerNo.Text = "客戶編號"
        Me.chkCustomerNo.UseVisualStyleBackColor = True
        '
        'btnFindWo
        '
        Me.btnFindWo.BackgroundImage = CType(resources.GetObject("btnFindWo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindWo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindWo.ImageIndex = 4
        Me.btnFindWo.Location = New System.Drawing.Point(252, 3)
        Me.btnFindWo.Name = "btnFindWo"
        Me.btnFindWo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindWo.TabIndex = 2
        Me.btnFindWo.UseVisualStyleBackColor = True
        '
        'txtWo
        '
        Me.txtWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtWo.Location = New System.Drawing.Point(87, 3)
        Me.txtWo.Name = "txtWo"
        Me.txtWo.Size = New System.Drawing.Size(159, 22)
        Me.txtWo.TabIndex = 1
        '
        'chkWo
        '
        Me.chkWo.AutoSize = True
        Me.chkWo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWo.Location = New System.Drawing.Point(9, 6)
        Me.chkWo.Name = "chkWo"
        Me.chkWo.Size = New System.Drawing.Size(72, 16)
        Me.chkWo.TabIndex = 0
        Me.chkWo.Text = "工單編號"
        Me.chkWo.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbpPkg)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 64)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(672, 200)
        Me.TabControl1.TabIndex = 1
        '
        'tbpPkg
        '
        Me.tbpPkg.Controls.Add(Me.dgvPkg)
        Me.tbpPkg.Location = New System.Drawing.Point(4, 21)
        Me.tbpPkg.Name = "tbpPkg"
        Me.tbpPkg.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPkg.Size = New System.Drawing.Size(664, 175)
        Me.tbpPkg.TabIndex = 0
        Me.tbpPkg.Text = "包裝資料"
        Me.tbpPkg.UseVisualStyleBackColor = True
        '
        'dgvPkg
        '
        Me.dgvPkg.AllowUserToAddRows = False
        Me.dgvPkg.AllowUserToDeleteRows = False
        Me.dgvPkg.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPkg.ColumnHeadersHeight = 20
        Me.dgvPkg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPkg.Location = New System.Drawing.Point(3, 3)
        Me.dgvPkg.Name = "dgvPkg"
        Me.dgvPkg.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvPkg.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPkg.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvPkg.RowTemplate.Height = 20
        Me.dgvPkg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPkg.Size = New System.Drawing.Size(658, 169)
        Me.dgvPkg.TabIndex = 35
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tbpList)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 270)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(672, 224)
        Me.TabControl2.TabIndex = 2
        '
        'tbpList
        '
        Me.tbpList.Controls.Add(Me.dgvList)
        Me.tbpList.Location = New System.Drawing.Point(4, 21)
        Me.tbpList.Name = "tbpList"
        Me.tbpList.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpList.Size = New System.Drawing.Size(664, 199)
        Me.tbpList.TabIndex = 0
        Me.tbpList.Text = "條碼明細"
        Me.tbpList.UseVisualStyleBackColor = True
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvList.ColumnHeadersHeight = 20
        Me.dgvList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvList.Location = New System.Drawing.Point(3, 3)
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvList.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvList.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvList.RowTemplate.Height = 20
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(658, 193)
        Me.dgvList.TabIndex = 35
        '
        'L005
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "L005"
        Me.Text = "L005 包裝信息查詢"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tbpPkg.ResumeLayout(False)
        CType(Me.dgvPkg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.tbpList.ResumeLayout(False)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbpPkg As System.Windows.Forms.TabPage
    Public WithEvents dgvPkg As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tbpList As System.Windows.Forms.TabPage
    Public WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents btnFindCustomerNo As System.Windows.Forms.Button
    Friend WithEvents txtCustomerNo As System.Windows.Forms.TextBox
    Friend WithEvents chkCustomerNo As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindWo As System.Windows.Forms.Button
    Friend WithEvents txtWo As System.Windows.Forms.TextBox
    Friend WithEvents chkWo As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindModelNo As System.Windows.Forms.Button
    Friend WithEvents txtModelNo As System.Windows.Forms.TextBox
    Friend WithEvents chkModelNo As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindPkg As System.Windows.Forms.Button
    Friend WithEvents txtPkg As System.Windows.Forms.TextBox
    Friend WithEvents chkPkg As System.Windows.Forms.CheckBox
End Class
