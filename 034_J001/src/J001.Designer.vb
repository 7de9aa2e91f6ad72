<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class J001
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
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(J001))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstC1 = New System.Windows.Forms.ColumnHeader
        Me.lstC2 = New System.Windows.Forms.ColumnHeader
        Me.lstC3 = New System.Windows.Forms.ColumnHeader
        Me.lstC4 = New System.Windows.Forms.ColumnHeader
        Me.lstC5 = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnFindBC005 = New System.Windows.Forms.Button
        Me.btxtC005 = New System.Windows.Forms.TextBox
        Me.blblC004 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btxtC004 = New System.Windows.Forms.TextBox
        Me.btxtC003 = New System.Windows.Forms.TextBox
        Me.blblC005 = New System.Windows.Forms.Label
        Me.blblC003 = New System.Windows.Forms.Label
        Me.btxtC006 = New System.Windows.Forms.TextBox
        Me.blblC006 = New System.Windows.Forms.Label
        Me.btnFindISN = New System.Windows.Forms.Button
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC002 = New System.Windows.Forms.Label
        Me.cboC004 = New System.Windows.Forms.ComboBox
        Me.lblC004 = New System.Windows.Forms.Label
        Me.cboC005 = New System.Windows.Forms.ComboBox
        Me.lblC005 = New System.Windows.Forms.Label
        Me.txtRoute = New System.Windows.Forms.TextBox
        Me.lblRoute = New System.Windows.Forms.Label
        Me.txtMdl = New System.Windows.Forms.TextBox
        Me.lblMdl = New System.Windows.Forms.Label
        Me.txtWo = New System.Windows.Forms.TextBox
        Me.lblWo = New System.Windows.Forms.Label
        Me.txtIsn = New System.Windows.Forms.TextBox
        Me.lblIsn = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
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
        Me.TabControl1.Location = New System.Drawing.Point(3, 117)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(645, 330)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(637, 305)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "維修明細"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 316.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lstResult, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(631, 299)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstC1, Me.lstC2, Me.lstC3, Me.lstC4, Me.lstC5})
        Me.lstResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(3, 3)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(309, 293)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 1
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
        Me.lstC2.Text = "不良名稱"
        Me.lstC2.Width = 120
        '
        'lstC3
        '
        Me.lstC3.Text = "不良位置"
        Me.lstC3.Width = 65
        '
        'lstC4
        '
        Me.lstC4.Text = "更換料號"
        Me.lstC4.Width = 145
        '
        'lstC5
        '
        Me.lstC5.Text = "維修說明"
        Me.lstC5.Width = 200
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnFindBC005)
        Me.Panel1.Controls.Add(Me.btxtC005)
        Me.Panel1.Controls.Add(Me.blblC004)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btxtC004)
        Me.Panel1.Controls.Add(Me.btxtC003)
        Me.Panel1.Controls.Add(Me.blblC005)
        Me.Panel1.Controls.Add(Me.blblC003)
        Me.Panel1.Controls.Add(Me.btxtC006)
        Me.Panel1.Controls.Add(Me.blblC006)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(318, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(310, 293)
        Me.Panel1.TabIndex = 0
        '
        'btnFindBC005
        '
        Me.btnFindBC005.BackgroundImage = CType(resources.GetObject("btnFindBC005.BackgroundImage"), System.Drawing.Image)
        Me.btnFindBC005.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindBC005.ImageIndex = 4
        Me.btnFindBC005.Location = New System.Drawing.Point(278, 60)
        Me.btnFindBC005.Name = "btnFindBC005"
        Me.btnFindBC005.Size = New System.Drawing.Size(23, 23)
        Me.btnFindBC005.TabIndex = 2
        Me.btnFindBC005.UseVisualStyleBackColor = True
        '
        'btxtC005
        '
        Me.btxtC005.Location = New System.Drawing.Point(69, 60)
        Me.btxtC005.Name = "btxtC005"
        Me.btxtC005.Size = New System.Drawing.Size(203, 22)
        Me.btxtC005.TabIndex = 1
        '
        'blblC004
        '
        Me.blblC004.AutoSize = True
        Me.blblC004.Location = New System.Drawing.Point(10, 37)
        Me.blblC004.Name = "blblC004"
        Me.blblC004.Size = New System.Drawing.Size(53, 12)
        Me.blblC004.TabIndex = 2
        Me.blblC004.Text = "不良位置"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(197, 230)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "確定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btxtC004
        '
        Me.btxtC004.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.btxtC004.Location = New System.Drawing.Point(69, 32)
        Me.btxtC004.Name = "btxtC004"
        Me.btxtC004.Size = New System.Drawing.Size(98, 22)
        Me.btxtC004.TabIndex = 0
        '
        'btxtC003
        '
        Me.btxtC003.Location = New System.Drawing.Point(69, 4)
        Me.btxtC003.Name = "btxtC003"
        Me.btxtC003.ReadOnly = True
        Me.btxtC003.Size = New System.Drawing.Size(203, 22)
        Me.btxtC003.TabIndex = 5
        '
        'blblC005
        '
        Me.blblC005.AutoSize = True
        Me.blblC005.Location = New System.Drawing.Point(10, 63)
        Me.blblC005.Name = "blblC005"
        Me.blblC005.Size = New System.Drawing.Size(53, 12)
        Me.blblC005.TabIndex = 4
        Me.blblC005.Text = "更換料號"
        '
        'blblC003
        '
        Me.blblC003.AutoSize = True
        Me.blblC003.Location = New System.Drawing.Point(10, 9)
        Me.blblC003.Name = "blblC003"
        Me.blblC003.Size = New System.Drawing.Size(53, 12)
        Me.blblC003.TabIndex = 9
        Me.blblC003.Text = "不良名稱"
        '
        'btxtC006
        '
        Me.btxtC006.Location = New System.Drawing.Point(69, 88)
        Me.btxtC006.Multiline = True
        Me.btxtC006.Name = "btxtC006"
        Me.btxtC006.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.btxtC006.Size = New System.Drawing.Size(203, 103)
        Me.btxtC006.TabIndex = 3
        '
        'blblC006
        '
        Me.blblC006.AutoSize = True
        Me.blblC006.Location = New System.Drawing.Point(10, 88)
        Me.blblC006.Name = "blblC006"
        Me.blblC006.Size = New System.Drawing.Size(53, 12)
        Me.blblC006.TabIndex = 6
        Me.blblC006.Text = "維修說明"
        '
        'btnFindISN
        '
        Me.btnFindISN.BackgroundImage = CType(resources.GetObject("btnFindISN.BackgroundImage"), System.Drawing.Image)
        Me.btnFindISN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindISN.ImageIndex = 4
        Me.btnFindISN.Location = New System.Drawing.Point(601, 3)
        Me.btnFindISN.Name = "btnFindISN"
        Me.btnFindISN.Size = New System.Drawing.Size(23, 23)
        Me.btnFindISN.TabIndex = 1
        Me.btnFindISN.UseVisualStyleBackColor = True
        '
        'txtC002
        '
        Me.txtC002.Location = New System.Drawing.Point(77, 3)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.ReadOnly = True
        Me.txtC002.Size = New System.Drawing.Size(166, 22)
        Me.txtC002.TabIndex = 4
        Me.txtC002.TabStop = False
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(18, 8)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(53, 12)
        Me.lblC002.TabIndex = 13
        Me.lblC002.Text = "維修單號"
        '
        'cboC004
        '
        Me.cboC004.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC004.FormattingEnabled = True
        Me.cboC004.Location = New System.Drawing.Point(394, 58)
        Me.cboC004.Name = "cboC004"
        Me.cboC004.Size = New System.Drawing.Size(98, 20)
        Me.cboC004.TabIndex = 3
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(335, 62)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(53, 12)
        Me.lblC004.TabIndex = 11
        Me.lblC004.Text = "維修結果"
        '
        'cboC005
        '
        Me.cboC005.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC005.FormattingEnabled = True
        Me.cboC005.Location = New System.Drawing.Point(394, 31)
        Me.cboC005.Name = "cboC005"
        Me.cboC005.Size = New System.Drawing.Size(203, 20)
        Me.cboC005.TabIndex = 2
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(323, 35)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(65, 12)
        Me.lblC005.TabIndex = 10
        Me.lblC005.Text = "返回工藝別"
        '
        'txtRoute
        '
        Me.txtRoute.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRoute.Location = New System.Drawing.Point(77, 84)
        Me.txtRoute.Name = "txtRoute"
        Me.txtRoute.ReadOnly = True
        Me.txtRoute.Size = New System.Drawing.Size(166, 22)
        Me.txtRoute.TabIndex = 7
        Me.txtRoute.TabStop = False
        '
        'lblRoute
        '
        Me.lblRoute.AutoSize = True
        Me.lblRoute.Location = New System.Drawing.Point(6, 89)
        Me.lblRoute.Name = "lblRoute"
        Me.lblRoute.Size = New System.Drawing.Size(65, 12)
        Me.lblRoute.TabIndex = 8
        Me.lblRoute.Text = "當前工藝別"
        '
        'txtMdl
        '
        Me.txtMdl.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMdl.Location = New System.Drawing.Point(77, 57)
        Me.txtMdl.Name = "txtMdl"
        Me.txtMdl.ReadOnly = True
        Me.txtMdl.Size = New System.Drawing.Size(166, 22)
        Me.txtMdl.TabIndex = 6
        Me.txtMdl.TabStop = False
        '
        'lblMdl
        '
        Me.lblMdl.AutoSize = True
        Me.lblMdl.Location = New System.Drawing.Point(18, 62)
        Me.lblMdl.Name = "lblMdl"
        Me.lblMdl.Size = New System.Drawing.Size(53, 12)
        Me.lblMdl.TabIndex = 6
        Me.lblMdl.Text = "機種編號"
        '
        'txtWo
        '
        Me.txtWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtWo.Location = New System.Drawing.Point(77, 30)
        Me.txtWo.Name = "txtWo"
        Me.txtWo.ReadOnly = True
        Me.txtWo.Size = New System.Drawing.Size(166, 22)
        Me.txtWo.TabIndex = 5
        Me.txtWo.TabStop = False
        '
        'lblWo
        '
        Me.lblWo.AutoSize = True
        Me.lblWo.Location = New System.Drawing.Point(18, 35)
        Me.lblWo.Name = "lblWo"
        Me.lblWo.Size = New System.Drawing.Size(53, 12)
        Me.lblWo.TabIndex = 4
        Me.lblWo.Text = "工單編號"
        '
        'txtIsn
        '
        Me.txtIsn.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIsn.Location = New System.Drawing.Point(394, 3)
        Me.txtIsn.Name = "txtIsn"
        Me.txtIsn.Size = New System.Drawing.Size(203, 22)
        Me.txtIsn.TabIndex = 0
        '
        'lblIsn
        '
        Me.lblIsn.AutoSize = True
        Me.lblIsn.Location = New System.Drawing.Point(335, 8)
        Me.lblIsn.Name = "lblIsn"
        Me.lblIsn.Size = New System.Drawing.Size(53, 12)
        Me.lblIsn.TabIndex = 2
        Me.lblIsn.Text = "條碼編號"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 35)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(651, 450)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnFindISN)
        Me.Panel2.Controls.Add(Me.txtC002)
        Me.Panel2.Controls.Add(Me.lblIsn)
        Me.Panel2.Controls.Add(Me.lblC002)
        Me.Panel2.Controls.Add(Me.txtIsn)
        Me.Panel2.Controls.Add(Me.cboC004)
        Me.Panel2.Controls.Add(Me.lblWo)
        Me.Panel2.Controls.Add(Me.lblC004)
        Me.Panel2.Controls.Add(Me.txtWo)
        Me.Panel2.Controls.Add(Me.cboC005)
        Me.Panel2.Controls.Add(Me.lblMdl)
        Me.Panel2.Controls.Add(Me.lblC005)
        Me.Panel2.Controls.Add(Me.txtMdl)
        Me.Panel2.Controls.Add(Me.txtRoute)
        Me.Panel2.Controls.Add(Me.lblRoute)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(645, 108)
        Me.Panel2.TabIndex = 0
        '
        'J001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(651, 507)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Name = "J001"
        Me.Text = "J001 維修維護"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel2, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btxtC003 As System.Windows.Forms.TextBox
    Friend WithEvents blblC003 As System.Windows.Forms.Label
    Friend WithEvents btxtC006 As System.Windows.Forms.TextBox
    Friend WithEvents blblC006 As System.Windows.Forms.Label
    Friend WithEvents blblC005 As System.Windows.Forms.Label
    Friend WithEvents btxtC004 As System.Windows.Forms.TextBox
    Friend WithEvents blblC004 As System.Windows.Forms.Label
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstC1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents cboC004 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents cboC005 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtRoute As System.Windows.Forms.TextBox
    Friend WithEvents lblRoute As System.Windows.Forms.Label
    Friend WithEvents txtMdl As System.Windows.Forms.TextBox
    Friend WithEvents lblMdl As System.Windows.Forms.Label
    Friend WithEvents txtWo As System.Windows.Forms.TextBox
    Friend WithEvents lblWo As System.Windows.Forms.Label
    Friend WithEvents txtIsn As System.Windows.Forms.TextBox
    Friend WithEvents lblIsn As System.Windows.Forms.Label
    Friend WithEvents btnFindISN As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnFindBC005 As System.Windows.Forms.Button
    Friend WithEvents btxtC005 As System.Windows.Forms.TextBox

End Class
