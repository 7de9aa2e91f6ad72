<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C011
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C011))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.btnFindC002 = New System.Windows.Forms.Button
        Me.lblC002 = New System.Windows.Forms.Label
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.btnFindC003 = New System.Windows.Forms.Button
        Me.lblC003 = New System.Windows.Forms.Label
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dgvResult = New System.Windows.Forms.DataGridView
        Me.colC003 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colC004 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colC004Select = New System.Windows.Forms.DataGridViewButtonColumn
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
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
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(266, 3)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(3, 8)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(65, 12)
        Me.lblC002.TabIndex = 15
        Me.lblC002.Text = "料棧表編號"
        '
        'txtC002
        '
        Me.txtC002.Location = New System.Drawing.Point(74, 3)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(185, 22)
        Me.txtC002.TabIndex = 0
        '
        'btnFindC003
        '
        Me.btnFindC003.BackgroundImage = CType(resources.GetObject("btnFindC003.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC003.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC003.ImageIndex = 4
        Me.btnFindC003.Location = New System.Drawing.Point(563, 3)
        Me.btnFindC003.Name = "btnFindC003"
        Me.btnFindC003.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC003.TabIndex = 3
        Me.btnFindC003.UseVisualStyleBackColor = True
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(313, 8)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(53, 12)
        Me.lblC003.TabIndex = 18
        Me.lblC003.Text = "機種編號"
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(372, 3)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(185, 22)
        Me.txtC003.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(600, 409)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(592, 384)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "明細"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvResult
        '
        Me.dgvResult.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvResult.ColumnHeadersHeight = 20
        Me.dgvResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colC003, Me.colC004, Me.colC004Select})
        Me.dgvResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResult.Location = New System.Drawing.Point(3, 3)
        Me.dgvResult.MultiSelect = False
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.RowHeadersWidth = 35
        Me.dgvResult.RowTemplate.Height = 24
        Me.dgvResult.Size = New System.Drawing.Size(586, 378)
        Me.dgvResult.TabIndex = 0
        '
        'colC003
        '
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colC003.DefaultCellStyle = DataGridViewCellStyle1
        Me.colC003.HeaderText = "插槽編號"
        Me.colC003.Name = "colC003"
        '
        'colC004
        '
        Me.colC004.HeaderText = "料號"
        Me.colC004.Name = "colC004"
        Me.colC004.Width = 200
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(606, 448)
        Me.TableLayoutPanel1.TabIndex = 19
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblC003)
        Me.Panel1.Controls.Add(Me.btnFindC003)
        Me.Panel1.Controls.Add(Me.txtC002)
        Me.Panel1.Controls.Add(Me.lblC002)
        Me.Panel1.Controls.Add(Me.txtC003)
        Me.Panel1.Controls.Add(Me.btnFindC002)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 27)
        Me.Panel1.TabIndex = 0
        '
        'C011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(606, 505)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "C011"
        Me.Text = "C011 料棧表設置"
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
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents btnFindC003 As System.Windows.Forms.Button
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvResult As System.Windows.Forms.DataGridView
    Friend WithEvents colC003 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colC004 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colC004Select As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
