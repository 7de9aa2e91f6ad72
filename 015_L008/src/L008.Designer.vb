<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class L008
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(L008))
        Me.txtC007 = New System.Windows.Forms.TextBox
        Me.chkC007 = New System.Windows.Forms.CheckBox
        Me.txtC005 = New System.Windows.Forms.TextBox
        Me.chkC005 = New System.Windows.Forms.CheckBox
        Me.txtC006 = New System.Windows.Forms.TextBox
        Me.chkC006 = New System.Windows.Forms.CheckBox
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.chkC003 = New System.Windows.Forms.CheckBox
        Me.dtEnd = New System.Windows.Forms.DateTimePicker
        Me.dtBegin = New System.Windows.Forms.DateTimePicker
        Me.chkC010 = New System.Windows.Forms.CheckBox
        Me.txtC009 = New System.Windows.Forms.TextBox
        Me.chkC009 = New System.Windows.Forms.CheckBox
        Me.txtC004 = New System.Windows.Forms.TextBox
        Me.chkC004 = New System.Windows.Forms.CheckBox
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.chkC002 = New System.Windows.Forms.CheckBox
        Me.btnFindC004 = New System.Windows.Forms.Button
        Me.btnFindC003 = New System.Windows.Forms.Button
        Me.btnFindC006 = New System.Windows.Forms.Button
        Me.btnFindC009 = New System.Windows.Forms.Button
        Me.btnFindC002 = New System.Windows.Forms.Button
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
        'txtC007
        '
        Me.txtC007.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC007.Location = New System.Drawing.Point(162, 194)
        Me.txtC007.Name = "txtC007"
        Me.txtC007.Size = New System.Drawing.Size(159, 22)
        Me.txtC007.TabIndex = 15
        '
        'chkC007
        '
        Me.chkC007.AutoSize = True
        Me.chkC007.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkC007.Location = New System.Drawing.Point(86, 197)
        Me.chkC007.Name = "chkC007"
        Me.chkC007.Size = New System.Drawing.Size(70, 16)
        Me.chkC007.TabIndex = 14
        Me.chkC007.Text = "DateCode"
        Me.chkC007.UseVisualStyleBackColor = True
        '
        'txtC005
        '
        Me.txtC005.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC005.Location = New System.Drawing.Point(162, 166)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.Size = New System.Drawing.Size(159, 22)
        Me.txtC005.TabIndex = 13
        '
        'chkC005
        '
        Me.chkC005.AutoSize = True
        Me.chkC005.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkC005.Location = New System.Drawing.Point(99, 169)
        Me.chkC005.Name = "chkC005"
        Me.chkC005.Size = New System.Drawing.Size(57, 16)
        Me.chkC005.TabIndex = 12
        Me.chkC005.Text = "Lot No"
        Me.chkC005.UseVisualStyleBackColor = True
        '
        'txtC006
        '
        Me.txtC006.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC006.Location = New System.Drawing.Point(162, 138)
        Me.txtC006.Name = "txtC006"
        Me.txtC006.Size = New System.Drawing.Size(215, 22)
        Me.txtC006.TabIndex = 10
        '
        'chkC006
        '
        Me.chkC006.AutoSize = True
        Me.chkC006.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkC006.Location = New System.Drawing.Point(72, 141)
        Me.chkC006.Name = "chkC006"
        Me.chkC006.Size = New System.Drawing.Size(84, 16)
        Me.chkC006.TabIndex = 9
        Me.chkC006.Text = "供應商料號"
        Me.chkC006.UseVisualStyleBackColor = True
        '
        'txtC003
        '
        Me.txtC003.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC003.Location = New System.Drawing.Point(162, 110)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(159, 22)
        Me.txtC003.TabIndex = 7
        '
        'chkC003
        '
        Me.chkC003.AutoSize = True
        Me.chkC003.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkC003.Location = New System.Drawing.Point(72, 113)
        Me.chkC003.Name = "chkC003"
        Me.chkC003.Size = New System.Drawing.Size(84, 16)
        Me.chkC003.TabIndex = 6
        Me.chkC003.Text = "供應商編號"
        Me.chkC003.UseVisualStyleBackColor = True
        '
        'dtEnd
        '
        Me.dtEnd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtEnd.Location = New System.Drawing.Point(162, 278)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Size = New System.Drawing.Size(159, 22)
        Me.dtEnd.TabIndex = 21
        '
        'dtBegin
        '
        Me.dtBegin.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBegin.Location = New System.Drawing.Point(162, 250)
        Me.dtBegin.Name = "dtBegin"
        Me.dtBegin.Size = New System.Drawing.Size(159, 22)
        Me.dtBegin.TabIndex = 20
        '
        'chkC010
        '
        Me.chkC010.AutoSize = True
        Me.chkC010.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkC010.Checked = True
        Me.chkC010.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkC010.Location = New System.Drawing.Point(108, 253)
        Me.chkC010.Name = "chkC010"
        Me.chkC010.Size = New System.Drawing.Size(48, 16)
        Me.chkC010.TabIndex = 19
        Me.chkC010.Text = "時間"
        Me.chkC010.UseVisualStyleBackColor = True
        '
        'txtC009
        '
        Me.txtC009.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC009.Location = New System.Drawing.Point(162, 222)
        Me.txtC009.Name = "txtC009"
        Me.txtC009.Size = New System.Drawing.Size(159, 22)
        Me.txtC009.TabIndex = 17
        '
        'chkC009
        '
        Me.chkC009.AutoSize = True
        Me.chkC009.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkC009.Location = New System.Drawing.Point(96, 225)
        Me.chkC009.Name = "chkC009"
        Me.chkC009.Size = New System.Drawing.Size(60, 16)
        Me.chkC009.TabIndex = 16
        Me.chkC009.Text = "作業員"
        Me.chkC009.UseVisualStyleBackColor = True
        '
        'txtC004
        '
        Me.txtC004.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC004.Location = New System.Drawing.Point(162, 82)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.Size = New System.Drawing.Size(215, 22)
        Me.txtC004.TabIndex = 4
        '
        'chkC004
        '
        Me.chkC004.AutoSize = True
        Me.chkC004.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkC004.Location = New System.Drawing.Point(108, 85)
        Me.chkC004.Name = "chkC004"
        Me.chkC004.Size = New System.Drawing.Size(48, 16)
        Me.chkC004.TabIndex = 3
        Me.chkC004.Text = "料號"
        Me.chkC004.UseVisualStyleBackColor = True
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(162, 54)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(215, 22)
        Me.txtC002.TabIndex = 1
        '
        'chkC002
        '
        Me.chkC002.AutoSize = True
        Me.chkC002.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkC002.Location = New System.Drawing.Point(84, 57)
        Me.chkC002.Name = "chkC002"
        Me.chkC002.Size = New System.Drawing.Size(72, 16)
        Me.chkC002.TabIndex = 0
        Me.chkC002.Text = "料盤編號"
        Me.chkC002.UseVisualStyleBackColor = True
        '
        'btnFindC004
        '
        Me.btnFindC004.BackgroundImage = CType(resources.GetObject("btnFindC004.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC004.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC004.ImageIndex = 4
        Me.btnFindC004.Location = New System.Drawing.Point(383, 82)
        Me.btnFindC004.Name = "btnFindC004"
        Me.btnFindC004.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC004.TabIndex = 5
        Me.btnFindC004.UseVisualStyleBackColor = True
        '
        'btnFindC003
        '
        Me.btnFindC003.BackgroundImage = CType(resources.GetObject("btnFindC003.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC003.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC003.ImageIndex = 4
        Me.btnFindC003.Location = New System.Drawing.Point(327, 110)
        Me.btnFindC003.Name = "btnFindC003"
        Me.btnFindC003.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC003.TabIndex = 8
        Me.btnFindC003.UseVisualStyleBackColor = True
        '
        'btnFindC006
        '
        Me.btnFindC006.BackgroundImage = CType(resources.GetObject("btnFindC006.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC006.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC006.ImageIndex = 4
        Me.btnFindC006.Location = New System.Drawing.Point(383, 138)
        Me.btnFindC006.Name = "btnFindC006"
        Me.btnFindC006.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC006.TabIndex = 11
        Me.btnFindC006.UseVisualStyleBackColor = True
        '
        'btnFindC009
        '
        Me.btnFindC009.BackgroundImage = CType(resources.GetObject("btnFindC009.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC009.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC009.ImageIndex = 4
        Me.btnFindC009.Location = New System.Drawing.Point(327, 222)
        Me.btnFindC009.Name = "btnFindC009"
        Me.btnFindC009.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC009.TabIndex = 18
        Me.btnFindC009.UseVisualStyleBackColor = True
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(383, 54)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 2
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'L008
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(485, 336)
        Me.Controls.Add(Me.btnFindC002)
        Me.Controls.Add(Me.btnFindC009)
        Me.Controls.Add(Me.btnFindC006)
        Me.Controls.Add(Me.btnFindC003)
        Me.Controls.Add(Me.btnFindC004)
        Me.Controls.Add(Me.txtC007)
        Me.Controls.Add(Me.chkC007)
        Me.Controls.Add(Me.txtC005)
        Me.Controls.Add(Me.chkC005)
        Me.Controls.Add(Me.txtC006)
        Me.Controls.Add(Me.chkC006)
        Me.Controls.Add(Me.txtC003)
        Me.Controls.Add(Me.chkC003)
        Me.Controls.Add(Me.dtEnd)
        Me.Controls.Add(Me.dtBegin)
        Me.Controls.Add(Me.chkC010)
        Me.Controls.Add(Me.txtC009)
        Me.Controls.Add(Me.chkC009)
        Me.Controls.Add(Me.txtC004)
        Me.Controls.Add(Me.chkC004)
        Me.Controls.Add(Me.txtC002)
        Me.Controls.Add(Me.chkC002)
        Me.Name = "L008"
        Me.Text = "L008 物料信息查詢"
        Me.Controls.SetChildIndex(Me.chkC002, 0)
        Me.Controls.SetChildIndex(Me.txtC002, 0)
        Me.Controls.SetChildIndex(Me.chkC004, 0)
        Me.Controls.SetChildIndex(Me.txtC004, 0)
        Me.Controls.SetChildIndex(Me.chkC009, 0)
        Me.Controls.SetChildIndex(Me.txtC009, 0)
        Me.Controls.SetChildIndex(Me.chkC010, 0)
        Me.Controls.SetChildIndex(Me.dtBegin, 0)
        Me.Controls.SetChildIndex(Me.dtEnd, 0)
        Me.Controls.SetChildIndex(Me.chkC003, 0)
        Me.Controls.SetChildIndex(Me.txtC003, 0)
        Me.Controls.SetChildIndex(Me.chkC006, 0)
        Me.Controls.SetChildIndex(Me.txtC006, 0)
        Me.Controls.SetChildIndex(Me.chkC005, 0)
        Me.Controls.SetChildIndex(Me.txtC005, 0)
        Me.Controls.SetChildIndex(Me.chkC007, 0)
        Me.Controls.SetChildIndex(Me.txtC007, 0)
        Me.Controls.SetChildIndex(Me.btnFindC004, 0)
        Me.Controls.SetChildIndex(Me.btnFindC003, 0)
        Me.Controls.SetChildIndex(Me.btnFindC006, 0)
        Me.Controls.SetChildIndex(Me.btnFindC009, 0)
        Me.Controls.SetChildIndex(Me.btnFindC002, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtC007 As System.Windows.Forms.TextBox
    Friend WithEvents chkC007 As System.Windows.Forms.CheckBox
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents chkC005 As System.Windows.Forms.CheckBox
    Friend WithEvents txtC006 As System.Windows.Forms.TextBox
    Friend WithEvents chkC006 As System.Windows.Forms.CheckBox
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents chkC003 As System.Windows.Forms.CheckBox
    Friend WithEvents dtEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkC010 As System.Windows.Forms.CheckBox
    Friend WithEvents txtC009 As System.Windows.Forms.TextBox
    Friend WithEvents chkC009 As System.Windows.Forms.CheckBox
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents chkC004 As System.Windows.Forms.CheckBox
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents chkC002 As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindC004 As System.Windows.Forms.Button
    Friend WithEvents btnFindC003 As System.Windows.Forms.Button
    Friend WithEvents btnFindC006 As System.Windows.Forms.Button
    Friend WithEvents btnFindC009 As System.Windows.Forms.Button
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button

End Class
