<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B003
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B003))
        Me.cboC005 = New System.Windows.Forms.ComboBox
        Me.lblC006 = New System.Windows.Forms.Label
        Me.txtC004 = New System.Windows.Forms.TextBox
        Me.lblC004 = New System.Windows.Forms.Label
        Me.chkC006 = New System.Windows.Forms.CheckBox
        Me.lblC005 = New System.Windows.Forms.Label
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.lblC002 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstID = New System.Windows.Forms.ColumnHeader
        Me.lstC002 = New System.Windows.Forms.ColumnHeader
        Me.lstC003 = New System.Windows.Forms.ColumnHeader
        Me.lstC004 = New System.Windows.Forms.ColumnHeader
        Me.lstC005 = New System.Windows.Forms.ColumnHeader
        Me.btnFindC002 = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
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
        Me.imgLst.Images.SetKeyName(4, "Find-24.png")
        '
        'cboC005
        '
        Me.cboC005.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC005.FormattingEnabled = True
        Me.cboC005.Location = New System.Drawing.Point(342, 32)
        Me.cboC005.Name = "cboC005"
        Me.cboC005.Size = New System.Drawing.Size(182, 20)
        Me.cboC005.TabIndex = 4
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(15, 60)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(29, 12)
        Me.lblC006.TabIndex = 9
        Me.lblC006.Text = "停用"
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(50, 31)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.Size = New System.Drawing.Size(182, 22)
        Me.txtC004.TabIndex = 3
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(15, 36)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(29, 12)
        Me.lblC004.TabIndex = 7
        Me.lblC004.Text = "姓名"
        '
        'chkC006
        '
        Me.chkC006.AutoSize = True
        Me.chkC006.Location = New System.Drawing.Point(50, 59)
        Me.chkC006.Name = "chkC006"
        Me.chkC006.Size = New System.Drawing.Size(15, 14)
        Me.chkC006.TabIndex = 5
        Me.chkC006.UseVisualStyleBackColor = True
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(307, 36)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(29, 12)
        Me.lblC005.TabIndex = 8
        Me.lblC005.Text = "部門"
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(342, 3)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtC003.Size = New System.Drawing.Size(182, 22)
        Me.txtC003.TabIndex = 2
        '
        'txtC002
        '
        Me.txtC002.Location = New System.Drawing.Point(50, 3)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(182, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(307, 8)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(29, 12)
        Me.lblC003.TabIndex = 6
        Me.lblC003.Text = "密碼"
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(3, 8)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(41, 12)
        Me.lblC002.TabIndex = 5
        Me.lblC002.Text = "用戶名"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 84)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(527, 273)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(519, 248)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "內容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstID, Me.lstC002, Me.lstC003, Me.lstC004, Me.lstC005})
        Me.lstResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(3, 3)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(513, 242)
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
        Me.lstC002.Text = "用戶名"
        Me.lstC002.Width = 110
        '
        'lstC003
        '
        Me.lstC003.Text = "姓名"
        Me.lstC003.Width = 125
        '
        'lstC004
        '
        Me.lstC004.Text = "部門"
        Me.lstC004.Width = 150
        '
        'lstC005
        '
        Me.lstC005.Text = "停用"
        Me.lstC005.Width = 72
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageKey = "(none)"
        Me.btnFindC002.Location = New System.Drawing.Point(239, 3)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(22, 22)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(533, 360)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtC002)
        Me.Panel1.Controls.Add(Me.chkC006)
        Me.Panel1.Controls.Add(Me.lblC003)
        Me.Panel1.Controls.Add(Me.lblC006)
        Me.Panel1.Controls.Add(Me.txtC003)
        Me.Panel1.Controls.Add(Me.cboC005)
        Me.Panel1.Controls.Add(Me.lblC002)
        Me.Panel1.Controls.Add(Me.btnFindC002)
        Me.Panel1.Controls.Add(Me.lblC004)
        Me.Panel1.Controls.Add(Me.txtC004)
        Me.Panel1.Controls.Add(Me.lblC005)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 75)
        Me.Panel1.TabIndex = 0
        '
        'B003
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(533, 417)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "B003"
        Me.Text = "B003 用戶名稱設置"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboC005 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents chkC006 As System.Windows.Forms.CheckBox
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC002 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC003 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC004 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC005 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
