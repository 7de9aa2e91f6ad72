<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C007
    Inherits sysPublic.frmBaseForm

    'Form 重寫 Dispose，以清除元件清單。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C007))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tvwResult = New System.Windows.Forms.TreeView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnUp = New System.Windows.Forms.Button
        Me.tvwC002 = New System.Windows.Forms.TreeView
        Me.btnFindC002 = New System.Windows.Forms.Button
        Me.lblC002 = New System.Windows.Forms.Label
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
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
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl1.Location = New System.Drawing.Point(0, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(237, 448)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tvwResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(229, 423)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "工藝別"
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
        Me.tvwResult.Size = New System.Drawing.Size(223, 417)
        Me.tvwResult.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl2)
        Me.GroupBox1.Controls.Add(Me.btnFindC002)
        Me.GroupBox1.Controls.Add(Me.lblC002)
        Me.GroupBox1.Controls.Add(Me.txtC002)
        Me.GroupBox1.Location = New System.Drawing.Point(243, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(383, 424)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "工藝流程"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(6, 60)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(369, 358)
        Me.TabControl2.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnDown)
        Me.TabPage2.Controls.Add(Me.btnUp)
        Me.TabPage2.Controls.Add(Me.tvwC002)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(361, 333)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "流程"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Image = CType(resources.GetObject("btnDown.Image"), System.Drawing.Image)
        Me.btnDown.Location = New System.Drawing.Point(247, 48)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(96, 36)
        Me.btnDown.TabIndex = 1
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Image = CType(resources.GetObject("btnUp.Image"), System.Drawing.Image)
        Me.btnUp.Location = New System.Drawing.Point(247, 6)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(96, 36)
        Me.btnUp.TabIndex = 0
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'tvwC002
        '
        Me.tvwC002.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvwC002.ImageIndex = 1
        Me.tvwC002.ImageList = Me.imgLst
        Me.tvwC002.Location = New System.Drawing.Point(3, 3)
        Me.tvwC002.Name = "tvwC002"
        Me.tvwC002.SelectedImageIndex = 2
        Me.tvwC002.ShowRootLines = False
        Me.tvwC002.Size = New System.Drawing.Size(219, 327)
        Me.tvwC002.TabIndex = 2
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(239, 20)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(8, 25)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(53, 12)
        Me.lblC002.TabIndex = 15
        Me.lblC002.Text = "機種編號"
        '
        'txtC002
        '
        Me.txtC002.Location = New System.Drawing.Point(67, 20)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(166, 22)
        Me.txtC002.TabIndex = 0
        '
        'C007
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(638, 505)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "C007"
        Me.Text = "C007 工藝流程設置"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tvwResult As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents tvwC002 As System.Windows.Forms.TreeView
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents btnDown As System.Windows.Forms.Button
End Class
