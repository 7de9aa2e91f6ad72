<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class L004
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(L004))
        Me.txtPkg = New System.Windows.Forms.TextBox()
        Me.chkPkg = New System.Windows.Forms.CheckBox()
        Me.txtWo = New System.Windows.Forms.TextBox()
        Me.chkWo = New System.Windows.Forms.CheckBox()
        Me.dtEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtBegin = New System.Windows.Forms.DateTimePicker()
        Me.chkTime = New System.Windows.Forms.CheckBox()
        Me.cboPassState = New System.Windows.Forms.ComboBox()
        Me.chkPassState = New System.Windows.Forms.CheckBox()
        Me.txtOp = New System.Windows.Forms.TextBox()
        Me.chkOp = New System.Windows.Forms.CheckBox()
        Me.txtScarper = New System.Windows.Forms.TextBox()
        Me.chkScarper = New System.Windows.Forms.CheckBox()
        Me.txtSteel = New System.Windows.Forms.TextBox()
        Me.chkSteel = New System.Windows.Forms.CheckBox()
        Me.txtTin = New System.Windows.Forms.TextBox()
        Me.chkMachine = New System.Windows.Forms.CheckBox()
        Me.chkTin = New System.Windows.Forms.CheckBox()
        Me.cboRoute = New System.Windows.Forms.ComboBox()
        Me.chkRoute = New System.Windows.Forms.CheckBox()
        Me.txtMachine = New System.Windows.Forms.TextBox()
        Me.btnFindLine = New System.Windows.Forms.Button()
        Me.txtLine = New System.Windows.Forms.TextBox()
        Me.chkLine = New System.Windows.Forms.CheckBox()
        Me.btnFindWo = New System.Windows.Forms.Button()
        Me.btnFindMachine = New System.Windows.Forms.Button()
        Me.btnFindTin = New System.Windows.Forms.Button()
        Me.btnFindSteel = New System.Windows.Forms.Button()
        Me.btnFindScarper = New System.Windows.Forms.Button()
        Me.btnFindOp = New System.Windows.Forms.Button()
        Me.btnFindPkg = New System.Windows.Forms.Button()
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
        'txtPkg
        '
        Me.txtPkg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPkg.Location = New System.Drawing.Point(184, 243)
        Me.txtPkg.Name = "txtPkg"
        Me.txtPkg.Size = New System.Drawing.Size(205, 22)
        Me.txtPkg.TabIndex = 21
        '
        'chkPkg
        '
        Me.chkPkg.AutoSize = True
        Me.chkPkg.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPkg.Location = New System.Drawing.Point(130, 246)
        Me.chkPkg.Name = "chkPkg"
        Me.chkPkg.Size = New System.Drawing.Size(48, 16)
        Me.chkPkg.TabIndex = 20
        Me.chkPkg.Text = "箱號"
        Me.chkPkg.UseVisualStyleBackColor = True
        '
        'txtWo
        '
        Me.txtWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtWo.Location = New System.Drawing.Point(184, 48)
        Me.txtWo.Name = "txtWo"
        Me.txtWo.Size = New System.Drawing.Size(159, 22)
        Me.txtWo.TabIndex = 1
        '
        'chkWo
        '
        Me.chkWo.AutoSize = True
        Me.chkWo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWo.Location = New System.Drawing.Point(106, 51)
        Me.chkWo.Name = "chkWo"
        Me.chkWo.Size = New System.Drawing.Size(72, 16)
        Me.chkWo.TabIndex = 0
        Me.chkWo.Text = "工單編號"
        Me.chkWo.UseVisualStyleBackColor = True
        '
        'dtEnd
        '
        Me.dtEnd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtEnd.Location = New System.Drawing.Point(184, 353)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Size = New System.Drawing.Size(159, 22)
        Me.dtEnd.TabIndex = 30
        '
        'dtBegin
        '
        Me.dtBegin.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBegin.Location = New System.Drawing.Point(184, 325)
        Me.dtBegin.Name = "dtBegin"
        Me.dtBegin.Size = New System.Drawing.Size(159, 22)
        Me.dtBegin.TabIndex = 29
        '
        'chkTime
        '
        Me.chkTime.AutoSize = True
        Me.chkTime.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTime.Checked = True
        Me.chkTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTime.Location = New System.Drawing.Point(106, 328)
        Me.chkTime.Name = "chkTime"
        Me.chkTime.Size = New System.Drawing.Size(72, 16)
        Me.chkTime.TabIndex = 28
        Me.chkTime.Text = "過帳時間"
        Me.chkTime.UseVisualStyleBackColor = True
        '
        'cboPassState
        '
        Me.cboPassState.FormattingEnabled = True
        Me.cboPassState.Location = New System.Drawing.Point(184, 299)
        Me.cboPassState.Name = "cboPassState"
        Me.cboPassState.Size = New System.Drawing.Size(159, 20)
        Me.cboPassState.TabIndex = 27
        '
        'chkPassState
        '
        Me.chkPassState.AutoSize = True
        Me.chkPassState.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPassState.Location = New System.Drawing.Point(106, 301)
        Me.chkPassState.Name = "chkPassState"
        Me.chkPassState.Size = New System.Drawing.Size(72, 16)
        Me.chkPassState.TabIndex = 26
        Me.chkPassState.Text = "過帳狀態"
        Me.chkPassState.UseVisualStyleBackColor = True
        '
        'txtOp
        '
        Me.txtOp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOp.Location = New System.Drawing.Point(184, 271)
        Me.txtOp.Name = "txtOp"
        Me.txtOp.Size = New System.Drawing.Size(159, 22)
        Me.txtOp.TabIndex = 24
        '
        'chkOp
        '
        Me.chkOp.AutoSize = True
        Me.chkOp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOp.Location = New System.Drawing.Point(118, 274)
        Me.chkOp.Name = "chkOp"
        Me.chkOp.Size = New System.Drawing.Size(60, 16)
        Me.chkOp.TabIndex = 23
        Me.chkOp.Text = "作業員"
        Me.chkOp.UseVisualStyleBackColor = True
        '
        'txtScarper
        '
        Me.txtScarper.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtScarper.Location = New System.Drawing.Point(184, 215)
        Me.txtScarper.Name = "txtScarper"
        Me.txtScarper.Size = New System.Drawing.Size(205, 22)
        Me.txtScarper.TabIndex = 18
        '
        'chkScarper
        '
        Me.chkScarper.AutoSize = True
        Me.chkScarper.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkScarper.Location = New System.Drawing.Point(106, 218)
        Me.chkScarper.Name = "chkScarper"
        Me.chkScarper.Size = New System.Drawing.Size(72, 16)
        Me.chkScarper.TabIndex = 17
        Me.chkScarper.Text = "刮刀編號"
        Me.chkScarper.UseVisualStyleBackColor = True
        '
        'txtSteel
        '
        Me.txtSteel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSteel.Location = New System.Drawing.Point(184, 187)
        Me.txtSteel.Name = "txtSteel"
        Me.txtSteel.Size = New System.Drawing.Size(205, 22)
        Me.txtSteel.TabIndex = 15
        '
        'chkSteel
        '
        Me.chkSteel.AutoSize = True
        Me.chkSteel.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSteel.Location = New System.Drawing.Point(106, 190)
        Me.chkSteel.Name = "chkSteel"
        Me.chkSteel.Size = New System.Drawing.Size(72, 16)
        Me.chkSteel.TabIndex = 14
        Me.chkSteel.Text = "鋼網編號"
        Me.chkSteel.UseVisualStyleBackColor = True
        '
        'txtTin
        '
        Me.txtTin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTin.Location = New System.Drawing.Point(184, 159)
        Me.txtTin.Name = "txtTin"
        Me.txtTin.Size = New System.Drawing.Size(205, 22)
        Me.txtTin.TabIndex = 12
        '
        'chkMachine
        '
        Me.chkMachine.AutoSize = True
        Me.chkMachine.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMachine.Location = New System.Drawing.Point(130, 133)
        Me.chkMachine.Name = "chkMachine"
        Me.chkMachine.Size = New System.Drawing.Size(48, 16)
        Me.chkMachine.TabIndex = 8
        Me.chkMachine.Text = "機台"
        Me.chkMachine.UseVisualStyleBackColor = True
        '
        'chkTin
        '
        Me.chkTin.AutoSize = True
        Me.chkTin.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTin.Location = New System.Drawing.Point(106, 162)
        Me.chkTin.Name = "chkTin"
        Me.chkTin.Size = New System.Drawing.Size(72, 16)
        Me.chkTin.TabIndex = 11
        Me.chkTin.Text = "錫膏編號"
        Me.chkTin.UseVisualStyleBackColor = True
        '
        'cboRoute
        '
        Me.cboRoute.FormattingEnabled = True
        Me.cboRoute.Location = New System.Drawing.Point(184, 76)
        Me.cboRoute.Name = "cboRoute"
        Me.cboRoute.Size = New System.Drawing.Size(159, 20)
        Me.cboRoute.TabIndex = 4
        '
        'chkRoute
        '
        Me.chkRoute.AutoSize = True
        Me.chkRoute.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRoute.Location = New System.Drawing.Point(118, 78)
        Me.chkRoute.Name = "chkRoute"
        Me.chkRoute.Size = New System.Drawing.Size(60, 16)
        Me.chkRoute.TabIndex = 3
        Me.chkRoute.Text = "工藝別"
        Me.chkRoute.UseVisualStyleBackColor = True
        '
        'txtMachine
        '
        Me.txtMachine.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMachine.Location = New System.Drawing.Point(184, 130)
        Me.txtMachine.Name = "txtMachine"
        Me.txtMachine.Size = New System.Drawing.Size(159, 22)
        Me.txtMachine.TabIndex = 9
        '
        'btnFindLine
        '
        Me.btnFindLine.BackgroundImage = CType(resources.GetObject("btnFindLine.BackgroundImage"), System.Drawing.Image)
        Me.btnFindLine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindLine.ImageIndex = 4
        Me.btnFindLine.Location = New System.Drawing.Point(349, 102)
        Me.btnFindLine.Name = "btnFindLine"
        Me.btnFindLine.Size = New System.Drawing.Size(23, 23)
        Me.btnFindLine.TabIndex = 7
        Me.btnFindLine.UseVisualStyleBackColor = True
        '
        'txtLine
        '
        Me.txtLine.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLine.Location = New System.Drawing.Point(184, 102)
        Me.txtLine.Name = "txtLine"
        Me.txtLine.Size = New System.Drawing.Size(159, 22)
        Me.txtLine.TabIndex = 6
        '
        'chkLine
        '
        Me.chkLine.AutoSize = True
        Me.chkLine.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLine.Location = New System.Drawing.Point(130, 105)
        Me.chkLine.Name = "chkLine"
        Me.chkLine.Size = New System.Drawing.Size(48, 16)
        Me.chkLine.TabIndex = 5
        Me.chkLine.Text = "線別"
        Me.chkLine.UseVisualStyleBackColor = True
        '
        'btnFindWo
        '
        Me.btnFindWo.BackgroundImage = CType(resources.GetObject("btnFindWo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindWo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindWo.ImageIndex = 4
        Me.btnFindWo.Location = New System.Drawing.Point(349, 48)
        Me.btnFindWo.Name = "btnFindWo"
        Me.btnFindWo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindWo.TabIndex = 2
        Me.btnFindWo.UseVisualStyleBackColor = True
        '
        'btnFindMachine
        '
        Me.btnFindMachine.BackgroundImage = CType(resources.GetObject("btnFindMachine.BackgroundImage"), System.Drawing.Image)
        Me.btnFindMachine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindMachine.ImageIndex = 4
        Me.btnFindMachine.Location = New System.Drawing.Point(349, 130)
        Me.btnFindMachine.Name = "btnFindMachine"
        Me.btnFindMachine.Size = New System.Drawing.Size(23, 23)
        Me.btnFindMachine.TabIndex = 10
        Me.btnFindMachine.UseVisualStyleBackColor = True
        '
        'btnFindTin
        '
        Me.btnFindTin.BackgroundImage = CType(resources.GetObject("btnFindTin.BackgroundImage"), System.Drawing.Image)
        Me.btnFindTin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindTin.ImageIndex = 4
        Me.btnFindTin.Location = New System.Drawing.Point(395, 159)
        Me.btnFindTin.Name = "btnFindTin"
        Me.btnFindTin.Size = New System.Drawing.Size(23, 23)
        Me.btnFindTin.TabIndex = 13
        Me.btnFindTin.UseVisualStyleBackColor = True
        '
        'btnFindSteel
        '
        Me.btnFindSteel.BackgroundImage = CType(resources.GetObject("btnFindSteel.BackgroundImage"), System.Drawing.Image)
        Me.btnFindSteel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindSteel.ImageIndex = 4
        Me.btnFindSteel.Location = New System.Drawing.Point(395, 187)
        Me.btnFindSteel.Name = "btnFindSteel"
        Me.btnFindSteel.Size = New System.Drawing.Size(23, 23)
        Me.btnFindSteel.TabIndex = 16
        Me.btnFindSteel.UseVisualStyleBackColor = True
        '
        'btnFindScarper
        '
        Me.btnFindScarper.BackgroundImage = CType(resources.GetObject("btnFindScarper.BackgroundImage"), System.Drawing.Image)
        Me.btnFindScarper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindScarper.ImageIndex = 4
        Me.btnFindScarper.Location = New System.Drawing.Point(395, 215)
        Me.btnFindScarper.Name = "btnFindScarper"
        Me.btnFindScarper.Size = New System.Drawing.Size(23, 23)
        Me.btnFindScarper.TabIndex = 19
        Me.btnFindScarper.UseVisualStyleBackColor = True
        '
        'btnFindOp
        '
        Me.btnFindOp.BackgroundImage = CType(resources.GetObject("btnFindOp.BackgroundImage"), System.Drawing.Image)
        Me.btnFindOp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindOp.ImageIndex = 4
        Me.btnFindOp.Location = New System.Drawing.Point(349, 271)
        Me.btnFindOp.Name = "btnFindOp"
        Me.btnFindOp.Size = New System.Drawing.Size(23, 23)
        Me.btnFindOp.TabIndex = 25
        Me.btnFindOp.UseVisualStyleBackColor = True
        '
        'btnFindPkg
        '
        Me.btnFindPkg.BackgroundImage = CType(resources.GetObject("btnFindPkg.BackgroundImage"), System.Drawing.Image)
        Me.btnFindPkg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindPkg.ImageIndex = 4
        Me.btnFindPkg.Location = New System.Drawing.Point(395, 243)
        Me.btnFindPkg.Name = "btnFindPkg"
        Me.btnFindPkg.Size = New System.Drawing.Size(23, 23)
        Me.btnFindPkg.TabIndex = 22
        Me.btnFindPkg.UseVisualStyleBackColor = True
        '
        'L004
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(531, 409)
        Me.Controls.Add(Me.btnFindPkg)
        Me.Controls.Add(Me.btnFindOp)
        Me.Controls.Add(Me.btnFindScarper)
        Me.Controls.Add(Me.btnFindSteel)
        Me.Controls.Add(Me.btnFindTin)
        Me.Controls.Add(Me.btnFindMachine)
        Me.Controls.Add(Me.btnFindWo)
        Me.Controls.Add(Me.btnFindLine)
        Me.Controls.Add(Me.txtLine)
        Me.Controls.Add(Me.chkLine)
        Me.Controls.Add(Me.txtMachine)
        Me.Controls.Add(Me.txtPkg)
        Me.Controls.Add(Me.chkPkg)
        Me.Controls.Add(Me.txtWo)
        Me.Controls.Add(Me.chkWo)
        Me.Controls.Add(Me.dtEnd)
        Me.Controls.Add(Me.dtBegin)
        Me.Controls.Add(Me.chkTime)
        Me.Controls.Add(Me.cboPassState)
        Me.Controls.Add(Me.chkPassState)
        Me.Controls.Add(Me.txtOp)
        Me.Controls.Add(Me.chkOp)
        Me.Controls.Add(Me.txtScarper)
        Me.Controls.Add(Me.chkScarper)
        Me.Controls.Add(Me.txtSteel)
        Me.Controls.Add(Me.chkSteel)
        Me.Controls.Add(Me.txtTin)
        Me.Controls.Add(Me.chkMachine)
        Me.Controls.Add(Me.chkTin)
        Me.Controls.Add(Me.cboRoute)
        Me.Controls.Add(Me.chkRoute)
        Me.Name = "L004"
        Me.Text = "L004 過帳信息查詢"
        Me.Controls.SetChildIndex(Me.chkRoute, 0)
        Me.Controls.SetChildIndex(Me.cboRoute, 0)
        Me.Controls.SetChildIndex(Me.chkTin, 0)
        Me.Controls.SetChildIndex(Me.chkMachine, 0)
        Me.Controls.SetChildIndex(Me.txtTin, 0)
        Me.Controls.SetChildIndex(Me.chkSteel, 0)
        Me.Controls.SetChildIndex(Me.txtSteel, 0)
        Me.Controls.SetChildIndex(Me.chkScarper, 0)
        Me.Controls.SetChildIndex(Me.txtScarper, 0)
        Me.Controls.SetChildIndex(Me.chkOp, 0)
        Me.Controls.SetChildIndex(Me.txtOp, 0)
        Me.Controls.SetChildIndex(Me.chkPassState, 0)
        Me.Controls.SetChildIndex(Me.cboPassState, 0)
        Me.Controls.SetChildIndex(Me.chkTime, 0)
        Me.Controls.SetChildIndex(Me.dtBegin, 0)
        Me.Controls.SetChildIndex(Me.dtEnd, 0)
        Me.Controls.SetChildIndex(Me.chkWo, 0)
        Me.Controls.SetChildIndex(Me.txtWo, 0)
        Me.Controls.SetChildIndex(Me.chkPkg, 0)
        Me.Controls.SetChildIndex(Me.txtPkg, 0)
        Me.Controls.SetChildIndex(Me.txtMachine, 0)
        Me.Controls.SetChildIndex(Me.chkLine, 0)
        Me.Controls.SetChildIndex(Me.txtLine, 0)
        Me.Controls.SetChildIndex(Me.btnFindLine, 0)
        Me.Controls.SetChildIndex(Me.btnFindWo, 0)
        Me.Controls.SetChildIndex(Me.btnFindMachine, 0)
        Me.Controls.SetChildIndex(Me.btnFindTin, 0)
        Me.Controls.SetChildIndex(Me.btnFindSteel, 0)
        Me.Controls.SetChildIndex(Me.btnFindScarper, 0)
        Me.Controls.SetChildIndex(Me.btnFindOp, 0)
        Me.Controls.SetChildIndex(Me.btnFindPkg, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPkg As System.Windows.Forms.TextBox
    Friend WithEvents chkPkg As System.Windows.Forms.CheckBox
    Friend WithEvents txtWo As System.Windows.Forms.TextBox
    Friend WithEvents chkWo As System.Windows.Forms.CheckBox
    Friend WithEvents dtEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkTime As System.Windows.Forms.CheckBox
    Friend WithEvents cboPassState As System.Windows.Forms.ComboBox
    Friend WithEvents chkPassState As System.Windows.Forms.CheckBox
    Friend WithEvents txtOp As System.Windows.Forms.TextBox
    Friend WithEvents chkOp As System.Windows.Forms.CheckBox
    Friend WithEvents txtScarper As System.Windows.Forms.TextBox
    Friend WithEvents chkScarper As System.Windows.Forms.CheckBox
    Friend WithEvents txtSteel As System.Windows.Forms.TextBox
    Friend WithEvents chkSteel As System.Windows.Forms.CheckBox
    Friend WithEvents txtTin As System.Windows.Forms.TextBox
    Friend WithEvents chkMachine As System.Windows.Forms.CheckBox
    Friend WithEvents chkTin As System.Windows.Forms.CheckBox
    Friend WithEvents cboRoute As System.Windows.Forms.ComboBox
    Friend WithEvents chkRoute As System.Windows.Forms.CheckBox
    Friend WithEvents txtMachine As System.Windows.Forms.TextBox
    Friend WithEvents btnFindLine As System.Windows.Forms.Button
    Friend WithEvents txtLine As System.Windows.Forms.TextBox
    Friend WithEvents chkLine As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindWo As System.Windows.Forms.Button
    Friend WithEvents btnFindMachine As System.Windows.Forms.Button
    Friend WithEvents btnFindTin As System.Windows.Forms.Button
    Friend WithEvents btnFindSteel As System.Windows.Forms.Button
    Friend WithEvents btnFindScarper As System.Windows.Forms.Button
    Friend WithEvents btnFindOp As System.Windows.Forms.Button
    Friend WithEvents btnFindPkg As System.Windows.Forms.Button

End Class
