<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I001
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
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(I001))
        Me.txtC005 = New System.Windows.Forms.TextBox()
        Me.lblC009 = New System.Windows.Forms.Label()
        Me.lblC006 = New System.Windows.Forms.Label()
        Me.lblC005 = New System.Windows.Forms.Label()
        Me.lblC003 = New System.Windows.Forms.Label()
        Me.btnFindC002 = New System.Windows.Forms.Button()
        Me.txtC002 = New System.Windows.Forms.TextBox()
        Me.lblC002 = New System.Windows.Forms.Label()
        Me.txtC006 = New System.Windows.Forms.TextBox()
        Me.txtC003Name = New System.Windows.Forms.TextBox()
        Me.lblC003Name = New System.Windows.Forms.Label()
        Me.txtC003 = New System.Windows.Forms.TextBox()
        Me.txtC009 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.tvwC002 = New System.Windows.Forms.TreeView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tvwResult = New System.Windows.Forms.TreeView()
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
        Me.imgLst.Images.SetKeyName(4, "Find.png")
        '
        'txtC005
        '
        Me.txtC005.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC005.Location = New System.Drawing.Point(71, 75)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.ReadOnly = True
        Me.txtC005.Size = New System.Drawing.Size(162, 22)
        Me.txtC005.TabIndex = 4
        '
        'lblC009
        '
        Me.lblC009.AutoSize = True
        Me.lblC009.Location = New System.Drawing.Point(360, 108)
        Me.lblC009.Name = "lblC009"
        Me.lblC009.Size = New System.Drawing.Size(53, 12)
        Me.lblC009.TabIndex = 163
        Me.lblC009.Text = "生產數量"
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(12, 108)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(53, 12)
        Me.lblC006.TabIndex = 162
        Me.lblC006.Text = "機種編號"
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(12, 80)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(53, 12)
        Me.lblC005.TabIndex = 161
        Me.lblC005.Text = "工單類型"
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(360, 52)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(53, 12)
        Me.lblC003.TabIndex = 159
        Me.lblC003.Text = "客戶編號"
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(239, 47)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(71, 47)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(162, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(12, 52)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(53, 12)
        Me.lblC002.TabIndex = 158
        Me.lblC002.Text = "工單編號"
        '
        'txtC006
        '
        Me.txtC006.Location = New System.Drawing.Point(71, 103)
        Me.txtC006.Name = "txtC006"
        Me.txtC006.ReadOnly = True
        Me.txtC006.Size = New System.Drawing.Size(162, 22)
        Me.txtC006.TabIndex = 6
        '
        'txtC003Name
        '
        Me.txtC003Name.Location = New System.Drawing.Point(419, 75)
        Me.txtC003Name.Name = "txtC003Name"
        Me.txtC003Name.ReadOnly = True
        Me.txtC003Name.Size = New System.Drawing.Size(162, 22)
        Me.txtC003Name.TabIndex = 5
        '
        'lblC003Name
        '
        Me.lblC003Name.AutoSize = True
        Me.lblC003Name.Location = New System.Drawing.Point(360, 80)
        Me.lblC003Name.Name = "lblC003Name"
        Me.lblC003Name.Size = New System.Drawing.Size(53, 12)
        Me.lblC003Name.TabIndex = 160
        Me.lblC003Name.Text = "客戶名稱"
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(419, 47)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.ReadOnly = True
        Me.txtC003.Size = New System.Drawing.Size(162, 22)
        Me.txtC003.TabIndex = 3
        '
        'txtC009
        '
        Me.txtC009.Location = New System.Drawing.Point(419, 103)
        Me.txtC009.Name = "txtC009"
        Me.txtC009.ReadOnly = True
        Me.txtC009.Size = New System.Drawing.Size(162, 22)
        Me.txtC009.TabIndex = 7
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 134)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(569, 316)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.btnDown)
        Me.TabPage1.Controls.Add(Me.btnUp)
        Me.TabPage1.Controls.Add(Me.tvwC002)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.tvwResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(561, 291)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "流程設置"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(229, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "重工流程"
        '
        'btnDown
        '
        Me.btnDown.Image = CType(resources.GetObject("btnDown.Image"), System.Drawing.Image)
        Me.btnDown.Location = New System.Drawing.Point(456, 70)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(96, 36)
        Me.btnDown.TabIndex = 3
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Image = CType(resources.GetObject("btnUp.Image"), System.Drawing.Image)
        Me.btnUp.Location = New System.Drawing.Point(456, 28)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(96, 36)
        Me.btnUp.TabIndex = 2
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'tvwC002
        '
        Me.tvwC002.ImageIndex = 1
        Me.tvwC002.ImageList = Me.imgLst
        Me.tvwC002.Location = New System.Drawing.Point(231, 28)
        Me.tvwC002.Name = "tvwC002"
        Me.tvwC002.SelectedImageIndex = 2
        Me.tvwC002.ShowRootLines = False
        Me.tvwC002.Size = New System.Drawing.Size(219, 257)
        Me.tvwC002.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "機種流程"
        '
        'tvwResult
        '
        Me.tvwResult.ImageIndex = 0
        Me.tvwResult.ImageList = Me.imgLst
        Me.tvwResult.Location = New System.Drawing.Point(6, 28)
        Me.tvwResult.Name = "tvwResult"
        Me.tvwResult.SelectedImageIndex = 2
        Me.tvwResult.ShowRootLines = False
        Me.tvwResult.Size = New System.Drawing.Size(219, 257)
        Me.tvwResult.TabIndex = 0
        '
        'I001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(593, 475)
        Me.Controls.Add(Me.txtC005)
        Me.Controls.Add(Me.lblC009)
        Me.Controls.Add(Me.lblC006)
        Me.Controls.Add(Me.lblC005)
        Me.Controls.Add(Me.lblC003)
        Me.Controls.Add(Me.btnFindC002)
        Me.Controls.Add(Me.txtC002)
        Me.Controls.Add(Me.lblC002)
        Me.Controls.Add(Me.txtC006)
        Me.Controls.Add(Me.txtC003Name)
        Me.Controls.Add(Me.lblC003Name)
        Me.Controls.Add(Me.txtC003)
        Me.Controls.Add(Me.txtC009)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "I001"
        Me.Text = "I001 重工工單工藝流程設置"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.txtC009, 0)
        Me.Controls.SetChildIndex(Me.txtC003, 0)
        Me.Controls.SetChildIndex(Me.lblC003Name, 0)
        Me.Controls.SetChildIndex(Me.txtC003Name, 0)
        Me.Controls.SetChildIndex(Me.txtC006, 0)
        Me.Controls.SetChildIndex(Me.lblC002, 0)
        Me.Controls.SetChildIndex(Me.txtC002, 0)
        Me.Controls.SetChildIndex(Me.btnFindC002, 0)
        Me.Controls.SetChildIndex(Me.lblC003, 0)
        Me.Controls.SetChildIndex(Me.lblC005, 0)
        Me.Controls.SetChildIndex(Me.lblC006, 0)
        Me.Controls.SetChildIndex(Me.lblC009, 0)
        Me.Controls.SetChildIndex(Me.txtC005, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents lblC009 As System.Windows.Forms.Label
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents txtC006 As System.Windows.Forms.TextBox
    Friend WithEvents txtC003Name As System.Windows.Forms.TextBox
    Friend WithEvents lblC003Name As System.Windows.Forms.Label
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents txtC009 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tvwResult As System.Windows.Forms.TreeView
    Friend WithEvents tvwC002 As System.Windows.Forms.TreeView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
End Class
