<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class L003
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

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(L003))
        Me.txtPN = New System.Windows.Forms.TextBox
        Me.chkPN = New System.Windows.Forms.CheckBox
        Me.txtNgStation = New System.Windows.Forms.TextBox
        Me.chkNgStation = New System.Windows.Forms.CheckBox
        Me.dtEnd = New System.Windows.Forms.DateTimePicker
        Me.dtBegin = New System.Windows.Forms.DateTimePicker
        Me.chkTime = New System.Windows.Forms.CheckBox
        Me.txtNgNo = New System.Windows.Forms.TextBox
        Me.chkNgNo = New System.Windows.Forms.CheckBox
        Me.cboRepairState = New System.Windows.Forms.ComboBox
        Me.chkRepairState = New System.Windows.Forms.CheckBox
        Me.cboReturnRoute = New System.Windows.Forms.ComboBox
        Me.chkReturnRoute = New System.Windows.Forms.CheckBox
        Me.cboNgRoute = New System.Windows.Forms.ComboBox
        Me.chkNgRoute = New System.Windows.Forms.CheckBox
        Me.txtRepairOp = New System.Windows.Forms.TextBox
        Me.chkRepairOp = New System.Windows.Forms.CheckBox
        Me.txtWo = New System.Windows.Forms.TextBox
        Me.chkWo = New System.Windows.Forms.CheckBox
        Me.txtIsn = New System.Windows.Forms.TextBox
        Me.chkIsn = New System.Windows.Forms.CheckBox
        Me.txtNo = New System.Windows.Forms.TextBox
        Me.chkNo = New System.Windows.Forms.CheckBox
        Me.btnFindWo = New System.Windows.Forms.Button
        Me.btnFindNgNo = New System.Windows.Forms.Button
        Me.btnFindPN = New System.Windows.Forms.Button
        Me.btnFindRepairOp = New System.Windows.Forms.Button
        Me.btnFindNo = New System.Windows.Forms.Button
        Me.chkLine = New System.Windows.Forms.CheckBox
        Me.txtLine = New System.Windows.Forms.TextBox
        Me.btnFindLine = New System.Windows.Forms.Button
        Me.btnFindMachine = New System.Windows.Forms.Button
        Me.txtMachine = New System.Windows.Forms.TextBox
        Me.ChkMachine = New System.Windows.Forms.CheckBox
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
        'txtPN
        '
        Me.txtPN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN.Location = New System.Drawing.Point(234, 353)
        Me.txtPN.Name = "txtPN"
        Me.txtPN.Size = New System.Drawing.Size(242, 22)
        Me.txtPN.TabIndex = 29
        '
        'chkPN
        '
        Me.chkPN.AutoSize = True
        Me.chkPN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPN.Location = New System.Drawing.Point(156, 356)
        Me.chkPN.Name = "chkPN"
        Me.chkPN.Size = New System.Drawing.Size(72, 16)
        Me.chkPN.TabIndex = 28
        Me.chkPN.Text = "更換料號"
        Me.chkPN.UseVisualStyleBackColor = True
        '
        'txtNgStation
        '
        Me.txtNgStation.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNgStation.Location = New System.Drawing.Point(234, 325)
        Me.txtNgStation.Name = "txtNgStation"
        Me.txtNgStation.Size = New System.Drawing.Size(159, 22)
        Me.txtNgStation.TabIndex = 27
        '
        'chkNgStation
        '
        Me.chkNgStation.AutoSize = True
        Me.chkNgStation.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNgStation.Location = New System.Drawing.Point(156, 328)
        Me.chkNgStation.Name = "chkNgStation"
        Me.chkNgStation.Size = New System.Drawing.Size(72, 16)
        Me.chkNgStation.TabIndex = 26
        Me.chkNgStation.Text = "不良位置"
        Me.chkNgStation.UseVisualStyleBackColor = True
        '
        'dtEnd
        '
        Me.dtEnd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtEnd.Location = New System.Drawing.Point(234, 409)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Size = New System.Drawing.Size(159, 22)
        Me.dtEnd.TabIndex = 33
        '
        'dtBegin
        '
        Me.dtBegin.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBegin.Location = New System.Drawing.Point(234, 381)
        Me.dtBegin.Name = "dtBegin"
        Me.dtBegin.Size = New System.Drawing.Size(159, 22)
        Me.dtBegin.TabIndex = 32
        '
        'chkTime
        '
        Me.chkTime.AutoSize = True
        Me.chkTime.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTime.Checked = True
        Me.chkTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTime.Location = New System.Drawing.Point(156, 384)
        Me.chkTime.Name = "chkTime"
        Me.chkTime.Size = New System.Drawing.Size(72, 16)
        Me.chkTime.TabIndex = 31
        Me.chkTime.Text = "維修時間"
        Me.chkTime.UseVisualStyleBackColor = True
        '
        'txtNgNo
        '
        Me.txtNgNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNgNo.Location = New System.Drawing.Point(234, 297)
        Me.txtNgNo.Name = "txtNgNo"
        Me.txtNgNo.Size = New System.Drawing.Size(159, 22)
        Me.txtNgNo.TabIndex = 24
        '
        'chkNgNo
        '
        Me.chkNgNo.AutoSize = True
        Me.chkNgNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNgNo.Location = New System.Drawing.Point(156, 300)
        Me.chkNgNo.Name = "chkNgNo"
        Me.chkNgNo.Size = New System.Drawing.Size(72, 16)
        Me.chkNgNo.TabIndex = 23
        Me.chkNgNo.Text = "不良代碼"
        Me.chkNgNo.UseVisualStyleBackColor = True
        '
        'cboRepairState
        '
        Me.cboRepairState.FormattingEnabled = True
        Me.cboRepairState.Location = New System.Drawing.Point(234, 271)
        Me.cboRepairState.Name = "cboRepairState"
        Me.cboRepairState.Size = New System.Drawing.Size(159, 20)
        Me.cboRepairState.TabIndex = 22
        '
        'chkRepairState
        '
        Me.chkRepairState.AutoSize = True
        Me.chkRepairState.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRepairState.Location = New System.Drawing.Point(156, 273)
        Me.chkRepairState.Name = "chkRepairState"
        Me.chkRepairState.Size = New System.Drawing.Size(72, 16)
        Me.chkRepairState.TabIndex = 21
        Me.chkRepairState.Text = "維修狀態"
        Me.chkRepairState.UseVisualStyleBackColor = True
        '
        'cboReturnRoute
        '
        Me.cboReturnRoute.FormattingEnabled = True
        Me.cboReturnRoute.Location = New System.Drawing.Point(234, 245)
        Me.cboReturnRoute.Name = "cboReturnRoute"
        Me.cboReturnRoute.Size = New System.Drawing.Size(159, 20)
        Me.cboReturnRoute.TabIndex = 20
        '
        'chkReturnRoute
        '
        Me.chkReturnRoute.AutoSize = True
        Me.chkReturnRoute.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReturnRoute.Location = New System.Drawing.Point(144, 247)
        Me.chkReturnRoute.Name = "chkReturnRoute"
        Me.chkReturnRoute.Size = New System.Drawing.Size(84, 16)
        Me.chkReturnRoute.TabIndex = 19
        Me.chkReturnRoute.Text = "返回工藝別"
        Me.chkReturnRoute.UseVisualStyleBackColor = True
        '
        'cboNgRoute
        '
        Me.cboNgRoute.FormattingEnabled = True
        Me.cboNgRoute.Location = New System.Drawing.Point(234, 162)
        Me.cboNgRoute.Name = "cboNgRoute"
        Me.cboNgRoute.Size = New System.Drawing.Size(159, 20)
        Me.cboNgRoute.TabIndex = 12
        '
        'chkNgRoute
        '
        Me.chkNgRoute.AutoSize = True
        Me.chkNgRoute.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNgRoute.Location = New System.Drawing.Point(152, 164)
        Me.chkNgRoute.Name = "chkNgRoute"
        Me.chkNgRoute.Size = New System.Drawing.Size(76, 16)
        Me.chkNgRoute.TabIndex = 11
        Me.chkNgRoute.Text = "NG工藝別"
        Me.chkNgRoute.UseVisualStyleBackColor = True
        '
        'txtRepairOp
        '
        Me.txtRepairOp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRepairOp.Location = New System.Drawing.Point(234, 133)
        Me.txtRepairOp.Name = "txtRepairOp"
        Me.txtRepairOp.Size = New System.Drawing.Size(159, 22)
        Me.txtRepairOp.TabIndex = 9
        '
        'chkRepairOp
        '
        Me.chkRepairOp.AutoSize = True
        Me.chkRepairOp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRepairOp.Location = New System.Drawing.Point(144, 136)
        Me.chkRepairOp.Name = "chkRepairOp"
        Me.chkRepairOp.Size = New System.Drawing.Size(84, 16)
        Me.chkRepairOp.TabIndex = 8
        Me.chkRepairOp.Text = "維修員編號"
        Me.chkRepairOp.UseVisualStyleBackColor = True
        '
        'txtWo
        '
        Me.txtWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtWo.Location = New System.Drawing.Point(234, 105)
        Me.txtWo.Name = "txtWo"
        Me.txtWo.Size = New System.Drawing.Size(159, 22)
        Me.txtWo.TabIndex = 6
        '
        'chkWo
        '
        Me.chkWo.AutoSize = True
        Me.chkWo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWo.Location = New System.Drawing.Point(156, 108)
        Me.chkWo.Name = "chkWo"
        Me.chkWo.Size = New System.Drawing.Size(72, 16)
        Me.chkWo.TabIndex = 5
        Me.chkWo.Text = "工單編號"
        Me.chkWo.UseVisualStyleBackColor = True
        '
        'txtIsn
        '
        Me.txtIsn.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIsn.Location = New System.Drawing.Point(234, 77)
        Me.txtIsn.Name = "txtIsn"
        Me.txtIsn.Size = New System.Drawing.Size(242, 22)
        Me.txtIsn.TabIndex = 4
        '
        'chkIsn
        '
        Me.chkIsn.AutoSize = True
        Me.chkIsn.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIsn.Location = New System.Drawing.Point(156, 80)
        Me.chkIsn.Name = "chkIsn"
        Me.chkIsn.Size = New System.Drawing.Size(72, 16)
        Me.chkIsn.TabIndex = 3
        Me.chkIsn.Text = "條碼編號"
        Me.chkIsn.UseVisualStyleBackColor = True
        '
        'txtNo
        '
        Me.txtNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNo.Location = New System.Drawing.Point(234, 49)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(159, 22)
        Me.txtNo.TabIndex = 1
        '
        'chkNo
        '
        Me.chkNo.AutoSize = True
        Me.chkNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNo.Location = New System.Drawing.Point(156, 52)
        Me.chkNo.Name = "chkNo"
        Me.chkNo.Size = New System.Drawing.Size(72, 16)
        Me.chkNo.TabIndex = 0
        Me.chkNo.Text = "維修單號"
        Me.chkNo.UseVisualStyleBackColor = True
        '
        'btnFindWo
        '
        Me.btnFindWo.BackgroundImage = CType(resources.GetObject("btnFindWo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindWo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindWo.ImageIndex = 4
        Me.btnFindWo.Location = New System.Drawing.Point(399, 105)
        Me.btnFindWo.Name = "btnFindWo"
        Me.btnFindWo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindWo.TabIndex = 7
        Me.btnFindWo.UseVisualStyleBackColor = True
        '
        'btnFindNgNo
        '
        Me.btnFindNgNo.BackgroundImage = CType(resources.GetObject("btnFindNgNo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindNgNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindNgNo.ImageIndex = 4
        Me.btnFindNgNo.Location = New System.Drawing.Point(399, 297)
        Me.btnFindNgNo.Name = "btnFindNgNo"
        Me.btnFindNgNo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindNgNo.TabIndex = 25
        Me.btnFindNgNo.UseVisualStyleBackColor = True
        '
        'btnFindPN
        '
        Me.btnFindPN.BackgroundImage = CType(resources.GetObject("btnFindPN.BackgroundImage"), System.Drawing.Image)
        Me.btnFindPN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindPN.ImageIndex = 4
        Me.btnFindPN.Location = New System.Drawing.Point(482, 353)
        Me.btnFindPN.Name = "btnFindPN"
        Me.btnFindPN.Size = New System.Drawing.Size(23, 23)
        Me.btnFindPN.TabIndex = 30
        Me.btnFindPN.UseVisualStyleBackColor = True
        '
        'btnFindRepairOp
        '
        Me.btnFindRepairOp.BackgroundImage = CType(resources.GetObject("btnFindRepairOp.BackgroundImage"), System.Drawing.Image)
        Me.btnFindRepairOp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindRepairOp.ImageIndex = 4
        Me.btnFindRepairOp.Location = New System.Drawing.Point(399, 133)
        Me.btnFindRepairOp.Name = "btnFindRepairOp"
        Me.btnFindRepairOp.Size = New System.Drawing.Size(23, 23)
        Me.btnFindRepairOp.TabIndex = 10
        Me.btnFindRepairOp.UseVisualStyleBackColor = True
        '
        'btnFindNo
        '
        Me.btnFindNo.BackgroundImage = CType(resources.GetObject("btnFindNo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindNo.ImageIndex = 4
        Me.btnFindNo.Location = New System.Drawing.Point(399, 49)
        Me.btnFindNo.Name = "btnFindNo"
        Me.btnFindNo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindNo.TabIndex = 2
        Me.btnFindNo.UseVisualStyleBackColor = True
        '
        'chkLine
        '
        Me.chkLine.AutoSize = True
        Me.chkLine.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLine.Location = New System.Drawing.Point(180, 191)
        Me.chkLine.Name = "chkLine"
        Me.chkLine.Size = New System.Drawing.Size(48, 16)
        Me.chkLine.TabIndex = 13
        Me.chkLine.Text = "線別"
        Me.chkLine.UseVisualStyleBackColor = True
        '
        'txtLine
        '
        Me.txtLine.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLine.Location = New System.Drawing.Point(234, 188)
        Me.txtLine.Name = "txtLine"
        Me.txtLine.Size = New System.Drawing.Size(159, 22)
        Me.txtLine.TabIndex = 14
        '
        'btnFindLine
        '
        Me.btnFindLine.BackgroundImage = CType(resources.GetObject("btnFindLine.BackgroundImage"), System.Drawing.Image)
        Me.btnFindLine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindLine.ImageIndex = 4
        Me.btnFindLine.Location = New System.Drawing.Point(399, 188)
        Me.btnFindLine.Name = "btnFindLine"
        Me.btnFindLine.Size = New System.Drawing.Size(23, 23)
        Me.btnFindLine.TabIndex = 15
        Me.btnFindLine.UseVisualStyleBackColor = True
        '
        'btnFindMachine
        '
        Me.btnFindMachine.BackgroundImage = CType(resources.GetObject("btnFindMachine.BackgroundImage"), System.Drawing.Image)
        Me.btnFindMachine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindMachine.ImageIndex = 4
        Me.btnFindMachine.Location = New System.Drawing.Point(399, 216)
        Me.btnFindMachine.Name = "btnFindMachine"
        Me.btnFindMachine.Size = New System.Drawing.Size(23, 23)
        Me.btnFindMachine.TabIndex = 18
        Me.btnFindMachine.UseVisualStyleBackColor = True
        '
        'txtMachine
        '
        Me.txtMachine.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMachine.Location = New System.Drawing.Point(234, 216)
        Me.txtMachine.Name = "txtMachine"
        Me.txtMachine.Size = New System.Drawing.Size(159, 22)
        Me.txtMachine.TabIndex = 17
        '
        'ChkMachine
        '
        Me.ChkMachine.AutoSize = True
        Me.ChkMachine.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkMachine.Location = New System.Drawing.Point(180, 219)
        Me.ChkMachine.Name = "ChkMachine"
        Me.ChkMachine.Size = New System.Drawing.Size(48, 16)
        Me.ChkMachine.TabIndex = 16
        Me.ChkMachine.Text = "機台"
        Me.ChkMachine.UseVisualStyleBackColor = True
        '
        'L003
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(628, 464)
        Me.Controls.Add(Me.btnFindMachine)
        Me.Controls.Add(Me.txtMachine)
        Me.Controls.Add(Me.ChkMachine)
        Me.Controls.Add(Me.btnFindLine)
        Me.Controls.Add(Me.txtLine)
        Me.Controls.Add(Me.chkLine)
        Me.Controls.Add(Me.btnFindNo)
        Me.Controls.Add(Me.btnFindRepairOp)
        Me.Controls.Add(Me.btnFindPN)
        Me.Controls.Add(Me.btnFindNgNo)
        Me.Controls.Add(Me.btnFindWo)
        Me.Controls.Add(Me.txtPN)
        Me.Controls.Add(Me.chkPN)
        Me.Controls.Add(Me.txtNgStation)
        Me.Controls.Add(Me.chkNgStation)
        Me.Controls.Add(Me.dtEnd)
        Me.Controls.Add(Me.dtBegin)
        Me.Controls.Add(Me.chkTime)
        Me.Controls.Add(Me.txtNgNo)
        Me.Controls.Add(Me.chkNgNo)
        Me.Controls.Add(Me.cboRepairState)
        Me.Controls.Add(Me.chkRepairState)
        Me.Controls.Add(Me.cboReturnRoute)
        Me.Controls.Add(Me.chkReturnRoute)
        Me.Controls.Add(Me.cboNgRoute)
        Me.Controls.Add(Me.chkNgRoute)
        Me.Controls.Add(Me.txtRepairOp)
        Me.Controls.Add(Me.chkRepairOp)
        Me.Controls.Add(Me.txtWo)
        Me.Controls.Add(Me.chkWo)
        Me.Controls.Add(Me.txtIsn)
        Me.Controls.Add(Me.chkIsn)
        Me.Controls.Add(Me.txtNo)
        Me.Controls.Add(Me.chkNo)
        Me.Name = "L003"
        Me.Text = "L003 維修資料查詢"
        Me.Controls.SetChildIndex(Me.chkNo, 0)
        Me.Controls.SetChildIndex(Me.txtNo, 0)
        Me.Controls.SetChildIndex(Me.chkIsn, 0)
        Me.Controls.SetChildIndex(Me.txtIsn, 0)
        Me.Controls.SetChildIndex(Me.chkWo, 0)
        Me.Controls.SetChildIndex(Me.txtWo, 0)
        Me.Controls.SetChildIndex(Me.chkRepairOp, 0)
        Me.Controls.SetChildIndex(Me.txtRepairOp, 0)
        Me.Controls.SetChildIndex(Me.chkNgRoute, 0)
        Me.Controls.SetChildIndex(Me.cboNgRoute, 0)
        Me.Controls.SetChildIndex(Me.chkReturnRoute, 0)
        Me.Controls.SetChildIndex(Me.cboReturnRoute, 0)
        Me.Controls.SetChildIndex(Me.chkRepairState, 0)
        Me.Controls.SetChildIndex(Me.cboRepairState, 0)
        Me.Controls.SetChildIndex(Me.chkNgNo, 0)
        Me.Controls.SetChildIndex(Me.txtNgNo, 0)
        Me.Controls.SetChildIndex(Me.chkTime, 0)
        Me.Controls.SetChildIndex(Me.dtBegin, 0)
        Me.Controls.SetChildIndex(Me.dtEnd, 0)
        Me.Controls.SetChildIndex(Me.chkNgStation, 0)
        Me.Controls.SetChildIndex(Me.txtNgStation, 0)
        Me.Controls.SetChildIndex(Me.chkPN, 0)
        Me.Controls.SetChildIndex(Me.txtPN, 0)
        Me.Controls.SetChildIndex(Me.btnFindWo, 0)
        Me.Controls.SetChildIndex(Me.btnFindNgNo, 0)
        Me.Controls.SetChildIndex(Me.btnFindPN, 0)
        Me.Controls.SetChildIndex(Me.btnFindRepairOp, 0)
        Me.Controls.SetChildIndex(Me.btnFindNo, 0)
        Me.Controls.SetChildIndex(Me.chkLine, 0)
        Me.Controls.SetChildIndex(Me.txtLine, 0)
        Me.Controls.SetChildIndex(Me.btnFindLine, 0)
        Me.Controls.SetChildIndex(Me.ChkMachine, 0)
        Me.Controls.SetChildIndex(Me.txtMachine, 0)
        Me.Controls.SetChildIndex(Me.btnFindMachine, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPN As System.Windows.Forms.TextBox
    Friend WithEvents chkPN As System.Windows.Forms.CheckBox
    Friend WithEvents txtNgStation As System.Windows.Forms.TextBox
    Friend WithEvents chkNgStation As System.Windows.Forms.CheckBox
    Friend WithEvents dtEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkTime As System.Windows.Forms.CheckBox
    Friend WithEvents txtNgNo As System.Windows.Forms.TextBox
    Friend WithEvents chkNgNo As System.Windows.Forms.CheckBox
    Friend WithEvents cboRepairState As System.Windows.Forms.ComboBox
    Friend WithEvents chkRepairState As System.Windows.Forms.CheckBox
    Friend WithEvents cboReturnRoute As System.Windows.Forms.ComboBox
    Friend WithEvents chkReturnRoute As System.Windows.Forms.CheckBox
    Friend WithEvents cboNgRoute As System.Windows.Forms.ComboBox
    Friend WithEvents chkNgRoute As System.Windows.Forms.CheckBox
    Friend WithEvents txtRepairOp As System.Windows.Forms.TextBox
    Friend WithEvents chkRepairOp As System.Windows.Forms.CheckBox
    Friend WithEvents txtWo As System.Windows.Forms.TextBox
    Friend WithEvents chkWo As System.Windows.Forms.CheckBox
    Friend WithEvents txtIsn As System.Windows.Forms.TextBox
    Friend WithEvents chkIsn As System.Windows.Forms.CheckBox
    Friend WithEvents txtNo As System.Windows.Forms.TextBox
    Friend WithEvents chkNo As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindWo As System.Windows.Forms.Button
    Friend WithEvents btnFindNgNo As System.Windows.Forms.Button
    Friend WithEvents btnFindPN As System.Windows.Forms.Button
    Friend WithEvents btnFindRepairOp As System.Windows.Forms.Button
    Friend WithEvents btnFindNo As System.Windows.Forms.Button
    Friend WithEvents chkLine As System.Windows.Forms.CheckBox
    Friend WithEvents txtLine As System.Windows.Forms.TextBox
    Friend WithEvents btnFindLine As System.Windows.Forms.Button
    Friend WithEvents btnFindMachine As System.Windows.Forms.Button
    Friend WithEvents txtMachine As System.Windows.Forms.TextBox
    Friend WithEvents ChkMachine As System.Windows.Forms.CheckBox
End Class
