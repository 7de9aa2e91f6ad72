<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I003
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(I003))
        Me.lblIsnType = New System.Windows.Forms.Label
        Me.txtC005 = New System.Windows.Forms.TextBox
        Me.lblC005 = New System.Windows.Forms.Label
        Me.cboC004 = New System.Windows.Forms.ComboBox
        Me.lblC004 = New System.Windows.Forms.Label
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.txtMdl = New System.Windows.Forms.TextBox
        Me.lblMdl = New System.Windows.Forms.Label
        Me.txtWo = New System.Windows.Forms.TextBox
        Me.lblWo = New System.Windows.Forms.Label
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC002 = New System.Windows.Forms.Label
        Me.cboIsnType = New System.Windows.Forms.ComboBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstC1 = New System.Windows.Forms.ColumnHeader
        Me.lstC2 = New System.Windows.Forms.ColumnHeader
        Me.lstC3 = New System.Windows.Forms.ColumnHeader
        Me.lstC4 = New System.Windows.Forms.ColumnHeader
        Me.lstC5 = New System.Windows.Forms.ColumnHeader
        Me.lstC6 = New System.Windows.Forms.ColumnHeader
        Me.lstC7 = New System.Windows.Forms.ColumnHeader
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
        '
        'lblIsnType
        '
        Me.lblIsnType.AutoSize = True
        Me.lblIsnType.Location = New System.Drawing.Point(40, 8)
        Me.lblIsnType.Name = "lblIsnType"
        Me.lblIsnType.Size = New System.Drawing.Size(29, 12)
        Me.lblIsnType.TabIndex = 14
        Me.lblIsnType.Text = "類型"
        '
        'txtC005
        '
        Me.txtC005.Location = New System.Drawing.Point(317, 58)
        Me.txtC005.Multiline = True
        Me.txtC005.Name = "txtC005"
        Me.txtC005.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC005.Size = New System.Drawing.Size(250, 50)
        Me.txtC005.TabIndex = 3
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(258, 63)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(53, 12)
        Me.lblC005.TabIndex = 12
        Me.lblC005.Text = "重工說明"
        '
        'cboC004
        '
        Me.cboC004.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC004.FormattingEnabled = True
        Me.cboC004.Location = New System.Drawing.Point(317, 31)
        Me.cboC004.Name = "cboC004"
        Me.cboC004.Size = New System.Drawing.Size(166, 20)
        Me.cboC004.TabIndex = 2
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(246, 35)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(65, 12)
        Me.lblC004.TabIndex = 10
        Me.lblC004.Text = "返回工藝別"
        '
        'txtC003
        '
        Me.txtC003.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC003.Location = New System.Drawing.Point(75, 86)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.ReadOnly = True
        Me.txtC003.Size = New System.Drawing.Size(157, 22)
        Me.txtC003.TabIndex = 6
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(4, 91)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(65, 12)
        Me.lblC003.TabIndex = 8
        Me.lblC003.Text = "當前工藝別"
        '
        'txtMdl
        '
        Me.txtMdl.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMdl.Location = New System.Drawing.Point(75, 58)
        Me.txtMdl.Name = "txtMdl"
        Me.txtMdl.ReadOnly = True
        Me.txtMdl.Size = New System.Drawing.Size(157, 22)
        Me.txtMdl.TabIndex = 5
        '
        'lblMdl
        '
        Me.lblMdl.AutoSize = True
        Me.lblMdl.Location = New System.Drawing.Point(16, 63)
        Me.lblMdl.Name = "lblMdl"
        Me.lblMdl.Size = New System.Drawing.Size(53, 12)
        Me.lblMdl.TabIndex = 6
        Me.lblMdl.Text = "機種編號"
        '
        'txtWo
        '
        Me.txtWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtWo.Location = New System.Drawing.Point(75, 30)
        Me.txtWo.Name = "txtWo"
        Me.txtWo.ReadOnly = True
        Me.txtWo.Size = New System.Drawing.Size(157, 22)
        Me.txtWo.TabIndex = 4
        '
        'lblWo
        '
        Me.lblWo.AutoSize = True
        Me.lblWo.Location = New System.Drawing.Point(16, 35)
        Me.lblWo.Name = "lblWo"
        Me.lblWo.Size = New System.Drawing.Size(53, 12)
        Me.lblWo.TabIndex = 4
        Me.lblWo.Text = "工單編號"
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(317, 3)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(250, 22)
        Me.txtC002.TabIndex = 1
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(258, 8)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(53, 12)
        Me.lblC002.TabIndex = 2
        Me.lblC002.Text = "編號名稱"
        '
        'cboIsnType
        '
        Me.cboIsnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIsnType.FormattingEnabled = True
        Me.cboIsnType.Location = New System.Drawing.Point(75, 4)
        Me.cboIsnType.Name = "cboIsnType"
        Me.cboIsnType.Size = New System.Drawing.Size(157, 20)
        Me.cboIsnType.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 119)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(570, 290)
        Me.TabControl1.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(562, 265)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "內容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstC1, Me.lstC2, Me.lstC3, Me.lstC4, Me.lstC5, Me.lstC6, Me.lstC7})
        Me.lstResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(3, 3)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(556, 259)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 0
        Me.lstResult.UseCompatibleStateImageBehavior = False
        Me.lstResult.View = System.Windows.Forms.View.Details
        '
        'lstC1
        '
        Me.lstC1.Text = "序號"
        Me.lstC1.Width = 43
        '
        'lstC2
        '
        Me.lstC2.Text = "編號名稱"
        Me.lstC2.Width = 145
        '
        'lstC3
        '
        Me.lstC3.Text = "工單編號"
        Me.lstC3.Width = 100
        '
        'lstC4
        '
        Me.lstC4.Text = "機種編號"
        Me.lstC4.Width = 109
        '
        'lstC5
        '
        Me.lstC5.Text = "當前工藝別"
        Me.lstC5.Width = 120
        '
        'lstC6
        '
        Me.lstC6.Text = "返回工藝別"
        Me.lstC6.Width = 120
        '
        'lstC7
        '
        Me.lstC7.Text = "重工說明"
        Me.lstC7.Width = 200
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 116.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(576, 412)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblIsnType)
        Me.Panel1.Controls.Add(Me.txtC005)
        Me.Panel1.Controls.Add(Me.cboIsnType)
        Me.Panel1.Controls.Add(Me.lblC005)
        Me.Panel1.Controls.Add(Me.lblC002)
        Me.Panel1.Controls.Add(Me.cboC004)
        Me.Panel1.Controls.Add(Me.txtC002)
        Me.Panel1.Controls.Add(Me.lblC004)
        Me.Panel1.Controls.Add(Me.lblWo)
        Me.Panel1.Controls.Add(Me.txtC003)
        Me.Panel1.Controls.Add(Me.txtWo)
        Me.Panel1.Controls.Add(Me.lblC003)
        Me.Panel1.Controls.Add(Me.lblMdl)
        Me.Panel1.Controls.Add(Me.txtMdl)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(570, 110)
        Me.Panel1.TabIndex = 0
        '
        'I003
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(576, 469)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "I003"
        Me.Text = "I003 重工作業管理"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIsnType As System.Windows.Forms.Label
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents cboC004 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents txtMdl As System.Windows.Forms.TextBox
    Friend WithEvents lblMdl As System.Windows.Forms.Label
    Friend WithEvents txtWo As System.Windows.Forms.TextBox
    Friend WithEvents lblWo As System.Windows.Forms.Label
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents cboIsnType As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstC1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
