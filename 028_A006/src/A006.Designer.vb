<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A006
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A006))
        Me.grpBox = New System.Windows.Forms.GroupBox
        Me.txtC007 = New System.Windows.Forms.TextBox
        Me.lblC007 = New System.Windows.Forms.Label
        Me.txtC005 = New System.Windows.Forms.TextBox
        Me.txtC004 = New System.Windows.Forms.TextBox
        Me.lblC004 = New System.Windows.Forms.Label
        Me.lblC005 = New System.Windows.Forms.Label
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.lblC002 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tvwResult = New System.Windows.Forms.TreeView
        Me.grpBox.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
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
        'grpBox
        '
        Me.grpBox.Controls.Add(Me.txtC007)
        Me.grpBox.Controls.Add(Me.lblC007)
        Me.grpBox.Controls.Add(Me.txtC005)
        Me.grpBox.Controls.Add(Me.txtC004)
        Me.grpBox.Controls.Add(Me.lblC004)
        Me.grpBox.Controls.Add(Me.lblC005)
        Me.grpBox.Controls.Add(Me.txtC003)
        Me.grpBox.Controls.Add(Me.txtC002)
        Me.grpBox.Controls.Add(Me.lblC003)
        Me.grpBox.Controls.Add(Me.lblC002)
        Me.grpBox.Location = New System.Drawing.Point(274, 56)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(392, 171)
        Me.grpBox.TabIndex = 1
        Me.grpBox.TabStop = False
        '
        'txtC007
        '
        Me.txtC007.Location = New System.Drawing.Point(108, 133)
        Me.txtC007.Name = "txtC007"
        Me.txtC007.ReadOnly = True
        Me.txtC007.Size = New System.Drawing.Size(203, 22)
        Me.txtC007.TabIndex = 4
        '
        'lblC007
        '
        Me.lblC007.AutoSize = True
        Me.lblC007.Location = New System.Drawing.Point(61, 137)
        Me.lblC007.Name = "lblC007"
        Me.lblC007.Size = New System.Drawing.Size(41, 12)
        Me.lblC007.TabIndex = 5
        Me.lblC007.Text = "工作站"
        '
        'txtC005
        '
        Me.txtC005.Location = New System.Drawing.Point(109, 105)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.ReadOnly = True
        Me.txtC005.Size = New System.Drawing.Size(202, 22)
        Me.txtC005.TabIndex = 3
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(109, 77)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.ReadOnly = True
        Me.txtC004.Size = New System.Drawing.Size(202, 22)
        Me.txtC004.TabIndex = 2
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(74, 82)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(29, 12)
        Me.lblC004.TabIndex = 3
        Me.lblC004.Text = "名稱"
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(62, 109)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(41, 12)
        Me.lblC005.TabIndex = 2
        Me.lblC005.Text = "工藝別"
        '
        'txtC003
        '
        Me.txtC003.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC003.Location = New System.Drawing.Point(109, 49)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.ReadOnly = True
        Me.txtC003.Size = New System.Drawing.Size(202, 22)
        Me.txtC003.TabIndex = 1
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(109, 21)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.ReadOnly = True
        Me.txtC002.Size = New System.Drawing.Size(202, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(74, 54)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(29, 12)
        Me.lblC003.TabIndex = 1
        Me.lblC003.Text = "編號"
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(74, 26)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(29, 12)
        Me.lblC002.TabIndex = 0
        Me.lblC002.Text = "線別"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl1.Location = New System.Drawing.Point(0, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(268, 497)
        Me.TabControl1.TabIndex = 0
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
        'A006
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.grpBox)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "A006"
        Me.Text = "A006 工作站環境參數設置"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.grpBox, 0)
        Me.grpBox.ResumeLayout(False)
        Me.grpBox.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tvwResult As System.Windows.Forms.TreeView
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents txtC007 As System.Windows.Forms.TextBox
    Friend WithEvents lblC007 As System.Windows.Forms.Label

End Class
