<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B002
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B002))
        Me.grpBox = New System.Windows.Forms.GroupBox
        Me.chkC010 = New System.Windows.Forms.CheckBox
        Me.chkC009 = New System.Windows.Forms.CheckBox
        Me.chkC008 = New System.Windows.Forms.CheckBox
        Me.chkC007 = New System.Windows.Forms.CheckBox
        Me.chkC006 = New System.Windows.Forms.CheckBox
        Me.chkC005 = New System.Windows.Forms.CheckBox
        Me.chkC004 = New System.Windows.Forms.CheckBox
        Me.cboC002 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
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
        Me.grpBox.Controls.Add(Me.chkC010)
        Me.grpBox.Controls.Add(Me.chkC009)
        Me.grpBox.Controls.Add(Me.chkC008)
        Me.grpBox.Controls.Add(Me.chkC007)
        Me.grpBox.Controls.Add(Me.chkC006)
        Me.grpBox.Controls.Add(Me.chkC005)
        Me.grpBox.Controls.Add(Me.chkC004)
        Me.grpBox.Controls.Add(Me.cboC002)
        Me.grpBox.Controls.Add(Me.Label1)
        Me.grpBox.Location = New System.Drawing.Point(274, 56)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(392, 120)
        Me.grpBox.TabIndex = 0
        Me.grpBox.TabStop = False
        '
        'chkC010
        '
        Me.chkC010.AutoSize = True
        Me.chkC010.Location = New System.Drawing.Point(206, 86)
        Me.chkC010.Name = "chkC010"
        Me.chkC010.Size = New System.Drawing.Size(48, 16)
        Me.chkC010.TabIndex = 7
        Me.chkC010.Text = "匯出"
        Me.chkC010.UseVisualStyleBackColor = True
        '
        'chkC009
        '
        Me.chkC009.AutoSize = True
        Me.chkC009.Location = New System.Drawing.Point(152, 86)
        Me.chkC009.Name = "chkC009"
        Me.chkC009.Size = New System.Drawing.Size(48, 16)
        Me.chkC009.TabIndex = 6
        Me.chkC009.Text = "匯入"
        Me.chkC009.UseVisualStyleBackColor = True
        '
        'chkC008
        '
        Me.chkC008.AutoSize = True
        Me.chkC008.Location = New System.Drawing.Point(98, 86)
        Me.chkC008.Name = "chkC008"
        Me.chkC008.Size = New System.Drawing.Size(48, 16)
        Me.chkC008.TabIndex = 5
        Me.chkC008.Text = "列印"
        Me.chkC008.UseVisualStyleBackColor = True
        '
        'chkC007
        '
        Me.chkC007.AutoSize = True
        Me.chkC007.Location = New System.Drawing.Point(260, 64)
        Me.chkC007.Name = "chkC007"
        Me.chkC007.Size = New System.Drawing.Size(48, 16)
        Me.chkC007.TabIndex = 4
        Me.chkC007.Text = "刪除"
        Me.chkC007.UseVisualStyleBackColor = True
        '
        'chkC006
        '
        Me.chkC006.AutoSize = True
        Me.chkC006.Location = New System.Drawing.Point(206, 64)
        Me.chkC006.Name = "chkC006"
        Me.chkC006.Size = New System.Drawing.Size(48, 16)
        Me.chkC006.TabIndex = 3
        Me.chkC006.Text = "查詢"
        Me.chkC006.UseVisualStyleBackColor = True
        '
        'chkC005
        '
        Me.chkC005.AutoSize = True
        Me.chkC005.Location = New System.Drawing.Point(152, 64)
        Me.chkC005.Name = "chkC005"
        Me.chkC005.Size = New System.Drawing.Size(48, 16)
        Me.chkC005.TabIndex = 2
        Me.chkC005.Text = "修改"
        Me.chkC005.UseVisualStyleBackColor = True
        '
        'chkC004
        '
        Me.chkC004.AutoSize = True
        Me.chkC004.Location = New System.Drawing.Point(98, 64)
        Me.chkC004.Name = "chkC004"
        Me.chkC004.Size = New System.Drawing.Size(48, 16)
        Me.chkC004.TabIndex = 1
        Me.chkC004.Text = "新增"
        Me.chkC004.UseVisualStyleBackColor = True
        '
        'cboC002
        '
        Me.cboC002.FormattingEnabled = True
        Me.cboC002.Location = New System.Drawing.Point(98, 23)
        Me.cboC002.Name = "cboC002"
        Me.cboC002.Size = New System.Drawing.Size(210, 20)
        Me.cboC002.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(63, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "角色"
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
        Me.TabPage1.Text = "内容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tvwResult
        '
        Me.tvwResult.CheckBoxes = True
        Me.tvwResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwResult.Location = New System.Drawing.Point(3, 3)
        Me.tvwResult.Name = "tvwResult"
        Me.tvwResult.Size = New System.Drawing.Size(254, 466)
        Me.tvwResult.TabIndex = 0
        '
        'B002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.grpBox)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "B002"
        Me.Text = "B002 角色權限設置"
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
    Friend WithEvents chkC010 As System.Windows.Forms.CheckBox
    Friend WithEvents chkC009 As System.Windows.Forms.CheckBox
    Friend WithEvents chkC008 As System.Windows.Forms.CheckBox
    Friend WithEvents chkC007 As System.Windows.Forms.CheckBox
    Friend WithEvents chkC006 As System.Windows.Forms.CheckBox
    Friend WithEvents chkC005 As System.Windows.Forms.CheckBox
    Friend WithEvents chkC004 As System.Windows.Forms.CheckBox
    Friend WithEvents cboC002 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tvwResult As System.Windows.Forms.TreeView

End Class
