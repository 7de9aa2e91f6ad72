<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C008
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C008))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tvwResult = New System.Windows.Forms.TreeView
        Me.grpBox = New System.Windows.Forms.GroupBox
        Me.txtC005 = New System.Windows.Forms.TextBox
        Me.lblC005 = New System.Windows.Forms.Label
        Me.chkC006 = New System.Windows.Forms.CheckBox
        Me.lblC006 = New System.Windows.Forms.Label
        Me.txtC004 = New System.Windows.Forms.TextBox
        Me.lblC004 = New System.Windows.Forms.Label
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC002 = New System.Windows.Forms.Label
        Me.lstImport = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpBox.SuspendLayout()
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl1.Location = New System.Drawing.Point(0, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(268, 497)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tvwResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(260, 472)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "內容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tvwResult
        '
        Me.tvwResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwResult.ImageIndex = 0
        Me.tvwResult.ImageList = Me.imgLst
        Me.tvwResult.Location = New System.Drawing.Point(3, 3)
        Me.tvwResult.Name = "tvwResult"
        Me.tvwResult.SelectedImageIndex = 2
        Me.tvwResult.ShowRootLines = False
        Me.tvwResult.Size = New System.Drawing.Size(254, 466)
        Me.tvwResult.TabIndex = 0
        '
        'grpBox
        '
        Me.grpBox.Controls.Add(Me.txtC005)
        Me.grpBox.Controls.Add(Me.lblC005)
        Me.grpBox.Controls.Add(Me.chkC006)
        Me.grpBox.Controls.Add(Me.lblC006)
        Me.grpBox.Controls.Add(Me.txtC004)
        Me.grpBox.Controls.Add(Me.lblC004)
        Me.grpBox.Controls.Add(Me.txtC003)
        Me.grpBox.Controls.Add(Me.lblC003)
        Me.grpBox.Controls.Add(Me.txtC002)
        Me.grpBox.Controls.Add(Me.lblC002)
        Me.grpBox.Location = New System.Drawing.Point(3, 18)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(392, 200)
        Me.grpBox.TabIndex = 0
        Me.grpBox.TabStop = False
        '
        'txtC005
        '
        Me.txtC005.Location = New System.Drawing.Point(124, 125)
        Me.txtC005.Multiline = True
        Me.txtC005.Name = "txtC005"
        Me.txtC005.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC005.Size = New System.Drawing.Size(190, 58)
        Me.txtC005.TabIndex = 3
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(89, 125)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(29, 12)
        Me.lblC005.TabIndex = 8
        Me.lblC005.Text = "備註"
        '
        'chkC006
        '
        Me.chkC006.AutoSize = True
        Me.chkC006.Location = New System.Drawing.Point(124, 105)
        Me.chkC006.Name = "chkC006"
        Me.chkC006.Size = New System.Drawing.Size(15, 14)
        Me.chkC006.TabIndex = 2
        Me.chkC006.UseVisualStyleBackColor = True
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(53, 106)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(65, 12)
        Me.lblC006.TabIndex = 6
        Me.lblC006.Text = "關聯工藝別"
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(124, 77)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.Size = New System.Drawing.Size(190, 22)
        Me.txtC004.TabIndex = 1
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(89, 82)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(29, 12)
        Me.lblC004.TabIndex = 4
        Me.lblC004.Text = "名稱"
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(124, 49)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(190, 22)
        Me.txtC003.TabIndex = 0
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(89, 54)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(29, 12)
        Me.lblC003.TabIndex = 2
        Me.lblC003.Text = "編號"
        '
        'txtC002
        '
        Me.txtC002.Location = New System.Drawing.Point(124, 21)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.ReadOnly = True
        Me.txtC002.Size = New System.Drawing.Size(190, 22)
        Me.txtC002.TabIndex = 4
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(77, 26)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(41, 12)
        Me.lblC002.TabIndex = 0
        Me.lblC002.Text = "工藝別"
        '
        'lstImport
        '
        Me.lstImport.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstImport.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstImport.FullRowSelect = True
        Me.lstImport.GridLines = True
        Me.lstImport.Location = New System.Drawing.Point(3, 232)
        Me.lstImport.Name = "lstImport"
        Me.lstImport.Size = New System.Drawing.Size(395, 262)
        Me.lstImport.SmallImageList = Me.imgLst
        Me.lstImport.TabIndex = 12
        Me.lstImport.UseCompatibleStateImageBehavior = False
        Me.lstImport.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "序號"
        Me.ColumnHeader1.Width = 45
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "編號"
        Me.ColumnHeader2.Width = 104
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "說明"
        Me.ColumnHeader3.Width = 225
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lstImport, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(268, 35)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 229.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(410, 497)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grpBox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(404, 223)
        Me.Panel1.TabIndex = 0
        '
        'C008
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "C008"
        Me.Text = "C008 不良代碼設置"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpBox.ResumeLayout(False)
        Me.grpBox.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tvwResult As System.Windows.Forms.TreeView
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox
    Friend WithEvents chkC006 As System.Windows.Forms.CheckBox
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents lstImport As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
