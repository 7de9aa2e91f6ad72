<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class L002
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(L002))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnFindWoNo = New System.Windows.Forms.Button()
        Me.txtWoNo = New System.Windows.Forms.TextBox()
        Me.lblWoNo = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tbpWIP = New System.Windows.Forms.TabPage()
        Me.dgvWIP = New System.Windows.Forms.DataGridView()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tbpList = New System.Windows.Forms.TabPage()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbpWIP.SuspendLayout()
        CType(Me.dgvWIP, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.25275!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.74725!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(678, 497)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnFindWoNo)
        Me.Panel1.Controls.Add(Me.txtWoNo)
        Me.Panel1.Controls.Add(Me.lblWoNo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 31)
        Me.Panel1.TabIndex = 0
        '
        'btnFindWoNo
        '
        Me.btnFindWoNo.BackgroundImage = CType(resources.GetObject("btnFindWoNo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindWoNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindWoNo.ImageIndex = 4
        Me.btnFindWoNo.Location = New System.Drawing.Point(210, 7)
        Me.btnFindWoNo.Name = "btnFindWoNo"
        Me.btnFindWoNo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindWoNo.TabIndex = 1
        Me.btnFindWoNo.UseVisualStyleBackColor = True
        '
        'txtWoNo
        '
        Me.txtWoNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtWoNo.Location = New System.Drawing.Point(68, 7)
        Me.txtWoNo.Name = "txtWoNo"
        Me.txtWoNo.Size = New System.Drawing.Size(136, 22)
        Me.txtWoNo.TabIndex = 0
        '
        'lblWoNo
        '
        Me.lblWoNo.AutoSize = True
        Me.lblWoNo.Location = New System.Drawing.Point(9, 12)
        Me.lblWoNo.Name = "lblWoNo"
        Me.lblWoNo.Size = New System.Drawing.Size(53, 12)
        Me.lblWoNo.TabIndex = 0
        Me.lblWoNo.Text = "工單編號"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbpWIP)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(672, 211)
        Me.TabControl1.TabIndex = 1
        '
        'tbpWIP
        '
        Me.tbpWIP.Controls.Add(Me.dgvWIP)
        Me.tbpWIP.Location = New System.Drawing.Point(4, 21)
        Me.tbpWIP.Name = "tbpWIP"
        Me.tbpWIP.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpWIP.Size = New System.Drawing.Size(664, 186)
        Me.tbpWIP.TabIndex = 0
        Me.tbpWIP.Text = "WIP 資料"
        Me.tbpWIP.UseVisualStyleBackColor = True
        '
        'dgvWIP
        '
        Me.dgvWIP.AllowUserToAddRows = False
        Me.dgvWIP.AllowUserToDeleteRows = False
        Me.dgvWIP.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvWIP.ColumnHeadersHeight = 20
        Me.dgvWIP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvWIP.Location = New System.Drawing.Point(3, 3)
        Me.dgvWIP.Name = "dgvWIP"
        Me.dgvWIP.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvWIP.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvWIP.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvWIP.RowTemplate.Height = 20
        Me.dgvWIP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvWIP.Size = New System.Drawing.Size(658, 180)
        Me.dgvWIP.TabIndex = 35
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tbpList)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 257)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(672, 237)
        Me.TabControl2.TabIndex = 2
        '
        'tbpList
        '
        Me.tbpList.Controls.Add(Me.dgvList)
        Me.tbpList.Location = New System.Drawing.Point(4, 21)
        Me.tbpList.Name = "tbpList"
        Me.tbpList.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpList.Size = New System.Drawing.Size(664, 212)
        Me.tbpList.TabIndex = 0
        Me.tbpList.Text = "過帳明細"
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvList.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvList.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvList.RowTemplate.Height = 20
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(658, 206)
        Me.dgvList.TabIndex = 35
        '
        'L002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "L002"
        Me.Text = "L002 工單WIP過帳信息"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tbpWIP.ResumeLayout(False)
        CType(Me.dgvWIP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.tbpList.ResumeLayout(False)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblWoNo As System.Windows.Forms.Label
    Friend WithEvents txtWoNo As System.Windows.Forms.TextBox
    Friend WithEvents btnFindWoNo As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbpWIP As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tbpList As System.Windows.Forms.TabPage
    Public WithEvents dgvWIP As System.Windows.Forms.DataGridView
    Public WithEvents dgvList As System.Windows.Forms.DataGridView

End Class
