<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class L009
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(L009))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnFindVenPN = New System.Windows.Forms.Button
        Me.btnFindVenNo = New System.Windows.Forms.Button
        Me.txtDC = New System.Windows.Forms.TextBox
        Me.chkDC = New System.Windows.Forms.CheckBox
        Me.txtLotNo = New System.Windows.Forms.TextBox
        Me.chkLotNo = New System.Windows.Forms.CheckBox
        Me.txtVenPN = New System.Windows.Forms.TextBox
        Me.chkVenPN = New System.Windows.Forms.CheckBox
        Me.txtVenNo = New System.Windows.Forms.TextBox
        Me.chkVenNo = New System.Windows.Forms.CheckBox
        Me.btnFindDownOP = New System.Windows.Forms.Button
        Me.btnFindUpOP = New System.Windows.Forms.Button
        Me.btnFindPN = New System.Windows.Forms.Button
        Me.btnFindTrayNo = New System.Windows.Forms.Button
        Me.btnFindWoNo = New System.Windows.Forms.Button
        Me.dtDownEnd = New System.Windows.Forms.DateTimePicker
        Me.dtDownBegin = New System.Windows.Forms.DateTimePicker
        Me.chkDownTime = New System.Windows.Forms.CheckBox
        Me.dtUpEnd = New System.Windows.Forms.DateTimePicker
        Me.dtUpBegin = New System.Windows.Forms.DateTimePicker
        Me.chkUpTime = New System.Windows.Forms.CheckBox
        Me.txtDownOP = New System.Windows.Forms.TextBox
        Me.chkDownOP = New System.Windows.Forms.CheckBox
        Me.txtUpOP = New System.Windows.Forms.TextBox
        Me.chkUpOP = New System.Windows.Forms.CheckBox
        Me.txtPN = New System.Windows.Forms.TextBox
        Me.chkPN = New System.Windows.Forms.CheckBox
        Me.txtTrayNo = New System.Windows.Forms.TextBox
        Me.chkTrayNo = New System.Windows.Forms.CheckBox
        Me.txtWoNo = New System.Windows.Forms.TextBox
        Me.chkWoNo = New System.Windows.Forms.CheckBox
        Me.btnBarcode = New System.Windows.Forms.Button
        Me.btnUpList = New System.Windows.Forms.Button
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 38)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(572, 358)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnFindVenPN)
        Me.TabPage1.Controls.Add(Me.btnFindVenNo)
        Me.TabPage1.Controls.Add(Me.txtDC)
        Me.TabPage1.Controls.Add(Me.chkDC)
        Me.TabPage1.Controls.Add(Me.txtLotNo)
        Me.TabPage1.Controls.Add(Me.chkLotNo)
        Me.TabPage1.Controls.Add(Me.txtVenPN)
        Me.TabPage1.Controls.Add(Me.chkVenPN)
        Me.TabPage1.Controls.Add(Me.txtVenNo)
        Me.TabPage1.Controls.Add(Me.chkVenNo)
        Me.TabPage1.Controls.Add(Me.btnFindDownOP)
        Me.TabPage1.Controls.Add(Me.btnFindUpOP)
        Me.TabPage1.Controls.Add(Me.btnFindPN)
        Me.TabPage1.Controls.Add(Me.btnFindTrayNo)
        Me.TabPage1.Controls.Add(Me.btnFindWoNo)
        Me.TabPage1.Controls.Add(Me.dtDownEnd)
        Me.TabPage1.Controls.Add(Me.dtDownBegin)
        Me.TabPage1.Controls.Add(Me.chkDownTime)
        Me.TabPage1.Controls.Add(Me.dtUpEnd)
        Me.TabPage1.Controls.Add(Me.dtUpBegin)
        Me.TabPage1.Controls.Add(Me.chkUpTime)
        Me.TabPage1.Controls.Add(Me.txtDownOP)
        Me.TabPage1.Controls.Add(Me.chkDownOP)
        Me.TabPage1.Controls.Add(Me.txtUpOP)
        Me.TabPage1.Controls.Add(Me.chkUpOP)
        Me.TabPage1.Controls.Add(Me.txtPN)
        Me.TabPage1.Controls.Add(Me.chkPN)
        Me.TabPage1.Controls.Add(Me.txtTrayNo)
        Me.TabPage1.Controls.Add(Me.chkTrayNo)
        Me.TabPage1.Controls.Add(Me.txtWoNo)
        Me.TabPage1.Controls.Add(Me.chkWoNo)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(564, 333)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "內容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnFindVenPN
        '
        Me.btnFindVenPN.BackgroundImage = CType(resources.GetObject("btnFindVenPN.BackgroundImage"), System.Drawing.Image)
        Me.btnFindVenPN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindVenPN.ImageIndex = 4
        Me.btnFindVenPN.Location = New System.Drawing.Point(391, 126)
        Me.btnFindVenPN.Name = "btnFindVenPN"
        Me.btnFindVenPN.Size = New System.Drawing.Size(23, 23)
        Me.btnFindVenPN.TabIndex = 14
        Me.btnFindVenPN.UseVisualStyleBackColor = True
        '
        'btnFindVenNo
        '
        Me.btnFindVenNo.BackgroundImage = CType(resources.GetObject("btnFindVenNo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindVenNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindVenNo.ImageIndex = 4
        Me.btnFindVenNo.Location = New System.Drawing.Point(339, 99)
        Me.btnFindVenNo.Name = "btnFindVenNo"
        Me.btnFindVenNo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindVenNo.TabIndex = 11
        Me.btnFindVenNo.UseVisualStyleBackColor = True
        '
        'txtDC
        '
        Me.txtDC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDC.Location = New System.Drawing.Point(174, 183)
        Me.txtDC.Name = "txtDC"
        Me.txtDC.Size = New System.Drawing.Size(159, 22)
        Me.txtDC.TabIndex = 18
        '
        'chkDC
        '
        Me.chkDC.AutoSize = True
        Me.chkDC.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDC.Location = New System.Drawing.Point(98, 186)
        Me.chkDC.Name = "chkDC"
        Me.chkDC.Size = New System.Drawing.Size(70, 16)
        Me.chkDC.TabIndex = 17
        Me.chkDC.Text = "DateCode"
        Me.chkDC.UseVisualStyleBackColor = True
        '
        'txtLotNo
        '
        Me.txtLotNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLotNo.Location = New System.Drawing.Point(174, 155)
        Me.txtLotNo.Name = "txtLotNo"
        Me.txtLotNo.Size = New System.Drawing.Size(159, 22)
        Me.txtLotNo.TabIndex = 16
        '
        'chkLotNo
        '
        Me.chkLotNo.AutoSize = True
        Me.chkLotNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLotNo.Location = New System.Drawing.Point(111, 158)
        Me.chkLotNo.Name = "chkLotNo"
        Me.chkLotNo.Size = New System.Drawing.Size(57, 16)
        Me.chkLotNo.TabIndex = 15
        Me.chkLotNo.Text = "Lot No"
        Me.chkLotNo.UseVisualStyleBackColor = True
        '
        'txtVenPN
        '
        Me.txtVenPN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVenPN.Location = New System.Drawing.Point(174, 127)
        Me.txtVenPN.Name = "txtVenPN"
        Me.txtVenPN.Size = New System.Drawing.Size(211, 22)
        Me.txtVenPN.TabIndex = 13
        '
        'chkVenPN
        '
        Me.chkVenPN.AutoSize = True
        Me.chkVenPN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkVenPN.Location = New System.Drawing.Point(84, 130)
        Me.chkVenPN.Name = "chkVenPN"
        Me.chkVenPN.Size = New System.Drawing.Size(84, 16)
        Me.chkVenPN.TabIndex = 12
        Me.chkVenPN.Text = "供應商料號"
        Me.chkVenPN.UseVisualStyleBackColor = True
        '
        'txtVenNo
        '
        Me.txtVenNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVenNo.Location = New System.Drawing.Point(174, 99)
        Me.txtVenNo.Name = "txtVenNo"
        Me.txtVenNo.Size = New System.Drawing.Size(159, 22)
        Me.txtVenNo.TabIndex = 10
        '
        'chkVenNo
        '
        Me.chkVenNo.AutoSize = True
        Me.chkVenNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkVenNo.Location = New System.Drawing.Point(84, 102)
        Me.chkVenNo.Name = "chkVenNo"
        Me.chkVenNo.Size = New System.Drawing.Size(84, 16)
        Me.chkVenNo.TabIndex = 9
        Me.chkVenNo.Text = "供應商編號"
        Me.chkVenNo.UseVisualStyleBackColor = True
        '
        'btnFindDownOP
        '
        Me.btnFindDownOP.BackgroundImage = CType(resources.GetObject("btnFindDownOP.BackgroundImage"), System.Drawing.Image)
        Me.btnFindDownOP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindDownOP.ImageIndex = 4
        Me.btnFindDownOP.Location = New System.Drawing.Point(339, 267)
        Me.btnFindDownOP.Name = "btnFindDownOP"
        Me.btnFindDownOP.Size = New System.Drawing.Size(23, 23)
        Me.btnFindDownOP.TabIndex = 27
        Me.btnFindDownOP.UseVisualStyleBackColor = True
        '
        'btnFindUpOP
        '
        Me.btnFindUpOP.BackgroundImage = CType(resources.GetObject("btnFindUpOP.BackgroundImage"), System.Drawing.Image)
        Me.btnFindUpOP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindUpOP.ImageIndex = 4
        Me.btnFindUpOP.Location = New System.Drawing.Point(339, 211)
        Me.btnFindUpOP.Name = "btnFindUpOP"
        Me.btnFindUpOP.Size = New System.Drawing.Size(23, 23)
        Me.btnFindUpOP.TabIndex = 21
        Me.btnFindUpOP.UseVisualStyleBackColor = True
        '
        'btnFindPN
        '
        Me.btnFindPN.BackgroundImage = CType(resources.GetObject("btnFindPN.BackgroundImage"), System.Drawing.Image)
        Me.btnFindPN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindPN.ImageIndex = 4
        Me.btnFindPN.Location = New System.Drawing.Point(391, 71)
        Me.btnFindPN.Name = "btnFindPN"
        Me.btnFindPN.Size = New System.Drawing.Size(23, 23)
        Me.btnFindPN.TabIndex = 8
        Me.btnFindPN.UseVisualStyleBackColor = True
        '
        'btnFindTrayNo
        '
        Me.btnFindTrayNo.BackgroundImage = CType(resources.GetObject("btnFindTrayNo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindTrayNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindTrayNo.ImageIndex = 4
        Me.btnFindTrayNo.Location = New System.Drawing.Point(391, 43)
        Me.btnFindTrayNo.Name = "btnFindTrayNo"
        Me.btnFindTrayNo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindTrayNo.TabIndex = 5
        Me.btnFindTrayNo.UseVisualStyleBackColor = True
        '
        'btnFindWoNo
        '
        Me.btnFindWoNo.BackgroundImage = CType(resources.GetObject("btnFindWoNo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindWoNo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindWoNo.ImageIndex = 4
        Me.btnFindWoNo.Location = New System.Drawing.Point(339, 15)
        Me.btnFindWoNo.Name = "btnFindWoNo"
        Me.btnFindWoNo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindWoNo.TabIndex = 2
        Me.btnFindWoNo.UseVisualStyleBackColor = True
        '
        'dtDownEnd
        '
        Me.dtDownEnd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtDownEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDownEnd.Location = New System.Drawing.Point(339, 295)
        Me.dtDownEnd.Name = "dtDownEnd"
        Me.dtDownEnd.Size = New System.Drawing.Size(159, 22)
        Me.dtDownEnd.TabIndex = 30
        '
        'dtDownBegin
        '
        Me.dtDownBegin.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtDownBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDownBegin.Location = New System.Drawing.Point(174, 295)
        Me.dtDownBegin.Name = "dtDownBegin"
        Me.dtDownBegin.Size = New System.Drawing.Size(159, 22)
        Me.dtDownBegin.TabIndex = 29
        '
        'chkDownTime
        '
        Me.chkDownTime.AutoSize = True
        Me.chkDownTime.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDownTime.Checked = True
        Me.chkDownTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDownTime.Location = New System.Drawing.Point(96, 298)
        Me.chkDownTime.Name = "chkDownTime"
        Me.chkDownTime.Size = New System.Drawing.Size(72, 16)
        Me.chkDownTime.TabIndex = 28
        Me.chkDownTime.Text = "下料時間"
        Me.chkDownTime.UseVisualStyleBackColor = True
        '
        'dtUpEnd
        '
        Me.dtUpEnd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtUpEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtUpEnd.Location = New System.Drawing.Point(339, 239)
        Me.dtUpEnd.Name = "dtUpEnd"
        Me.dtUpEnd.Size = New System.Drawing.Size(159, 22)
        Me.dtUpEnd.TabIndex = 24
        '
        'dtUpBegin
        '
        Me.dtUpBegin.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtUpBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtUpBegin.Location = New System.Drawing.Point(174, 239)
        Me.dtUpBegin.Name = "dtUpBegin"
        Me.dtUpBegin.Size = New System.Drawing.Size(159, 22)
        Me.dtUpBegin.TabIndex = 23
        '
        'chkUpTime
        '
        Me.chkUpTime.AutoSize = True
        Me.chkUpTime.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUpTime.Location = New System.Drawing.Point(96, 242)
        Me.chkUpTime.Name = "chkUpTime"
        Me.chkUpTime.Size = New System.Drawing.Size(72, 16)
        Me.chkUpTime.TabIndex = 22
        Me.chkUpTime.Text = "上料時間"
        Me.chkUpTime.UseVisualStyleBackColor = True
        '
        'txtDownOP
        '
        Me.txtDownOP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDownOP.Location = New System.Drawing.Point(174, 267)
        Me.txtDownOP.Name = "txtDownOP"
        Me.txtDownOP.Size = New System.Drawing.Size(159, 22)
        Me.txtDownOP.TabIndex = 26
        '
        'chkDownOP
        '
        Me.chkDownOP.AutoSize = True
        Me.chkDownOP.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDownOP.Location = New System.Drawing.Point(84, 270)
        Me.chkDownOP.Name = "chkDownOP"
        Me.chkDownOP.Size = New System.Drawing.Size(84, 16)
        Me.chkDownOP.TabIndex = 25
        Me.chkDownOP.Text = "下料作業員"
        Me.chkDownOP.UseVisualStyleBackColor = True
        '
        'txtUpOP
        '
        Me.txtUpOP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUpOP.Location = New System.Drawing.Point(174, 211)
        Me.txtUpOP.Name = "txtUpOP"
        Me.txtUpOP.Size = New System.Drawing.Size(159, 22)
        Me.txtUpOP.TabIndex = 20
        '
        'chkUpOP
        '
        Me.chkUpOP.AutoSize = True
        Me.chkUpOP.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUpOP.Location = New System.Drawing.Point(84, 214)
        Me.chkUpOP.Name = "chkUpOP"
        Me.chkUpOP.Size = New System.Drawing.Size(84, 16)
        Me.chkUpOP.TabIndex = 19
        Me.chkUpOP.Text = "上料作業員"
        Me.chkUpOP.UseVisualStyleBackColor = True
        '
        'txtPN
        '
        Me.txtPN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN.Location = New System.Drawing.Point(174, 71)
        Me.txtPN.Name = "txtPN"
        Me.txtPN.Size = New System.Drawing.Size(211, 22)
        Me.txtPN.TabIndex = 7
        '
        'chkPN
        '
        Me.chkPN.AutoSize = True
        Me.chkPN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPN.Location = New System.Drawing.Point(120, 74)
        Me.chkPN.Name = "chkPN"
        Me.chkPN.Size = New System.Drawing.Size(48, 16)
        Me.chkPN.TabIndex = 6
        Me.chkPN.Text = "料號"
        Me.chkPN.UseVisualStyleBackColor = True
        '
        'txtTrayNo
        '
        Me.txtTrayNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTrayNo.Location = New System.Drawing.Point(174, 43)
        Me.txtTrayNo.Name = "txtTrayNo"
        Me.txtTrayNo.Size = New System.Drawing.Size(211, 22)
        Me.txtTrayNo.TabIndex = 4
        '
        'chkTrayNo
        '
        Me.chkTrayNo.AutoSize = True
        Me.chkTrayNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTrayNo.Location = New System.Drawing.Point(96, 46)
        Me.chkTrayNo.Name = "chkTrayNo"
        Me.chkTrayNo.Size = New System.Drawing.Size(72, 16)
        Me.chkTrayNo.TabIndex = 3
        Me.chkTrayNo.Text = "料盤編號"
        Me.chkTrayNo.UseVisualStyleBackColor = True
        '
        'txtWoNo
        '
        Me.txtWoNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtWoNo.Location = New System.Drawing.Point(174, 15)
        Me.txtWoNo.Name = "txtWoNo"
        Me.txtWoNo.Size = New System.Drawing.Size(159, 22)
        Me.txtWoNo.TabIndex = 1
        '
        'chkWoNo
        '
        Me.chkWoNo.AutoSize = True
        Me.chkWoNo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWoNo.Location = New System.Drawing.Point(96, 18)
        Me.chkWoNo.Name = "chkWoNo"
        Me.chkWoNo.Size = New System.Drawing.Size(72, 16)
        Me.chkWoNo.TabIndex = 0
        Me.chkWoNo.Text = "工單編號"
        Me.chkWoNo.UseVisualStyleBackColor = True
        '
        'btnBarcode
        '
        Me.btnBarcode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBarcode.Image = CType(resources.GetObject("btnBarcode.Image"), System.Drawing.Image)
        Me.btnBarcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBarcode.Location = New System.Drawing.Point(481, 402)
        Me.btnBarcode.Name = "btnBarcode"
        Me.btnBarcode.Size = New System.Drawing.Size(103, 37)
        Me.btnBarcode.TabIndex = 2
        Me.btnBarcode.Text = "條碼明細"
        Me.btnBarcode.UseVisualStyleBackColor = True
        '
        'btnUpList
        '
        Me.btnUpList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUpList.Image = CType(resources.GetObject("btnUpList.Image"), System.Drawing.Image)
        Me.btnUpList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpList.Location = New System.Drawing.Point(372, 402)
        Me.btnUpList.Name = "btnUpList"
        Me.btnUpList.Size = New System.Drawing.Size(103, 37)
        Me.btnUpList.TabIndex = 1
        Me.btnUpList.Text = "上料明細"
        Me.btnUpList.UseVisualStyleBackColor = True
        '
        'L009
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(596, 469)
        Me.Controls.Add(Me.btnBarcode)
        Me.Controls.Add(Me.btnUpList)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "L009"
        Me.Text = "L009 上料信息查詢"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.btnUpList, 0)
        Me.Controls.SetChildIndex(Me.btnBarcode, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dtDownEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtDownBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDownTime As System.Windows.Forms.CheckBox
    Friend WithEvents dtUpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtUpBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkUpTime As System.Windows.Forms.CheckBox
    Friend WithEvents txtDownOP As System.Windows.Forms.TextBox
    Friend WithEvents chkDownOP As System.Windows.Forms.CheckBox
    Friend WithEvents txtUpOP As System.Windows.Forms.TextBox
    Friend WithEvents chkUpOP As System.Windows.Forms.CheckBox
    Friend WithEvents txtPN As System.Windows.Forms.TextBox
    Friend WithEvents chkPN As System.Windows.Forms.CheckBox
    Friend WithEvents txtTrayNo As System.Windows.Forms.TextBox
    Friend WithEvents chkTrayNo As System.Windows.Forms.CheckBox
    Friend WithEvents txtWoNo As System.Windows.Forms.TextBox
    Friend WithEvents chkWoNo As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindDownOP As System.Windows.Forms.Button
    Friend WithEvents btnFindUpOP As System.Windows.Forms.Button
    Friend WithEvents btnFindPN As System.Windows.Forms.Button
    Friend WithEvents btnFindTrayNo As System.Windows.Forms.Button
    Friend WithEvents btnFindWoNo As System.Windows.Forms.Button
    Friend WithEvents btnBarcode As System.Windows.Forms.Button
    Friend WithEvents btnUpList As System.Windows.Forms.Button
    Friend WithEvents btnFindVenPN As System.Windows.Forms.Button
    Friend WithEvents btnFindVenNo As System.Windows.Forms.Button
    Friend WithEvents txtDC As System.Windows.Forms.TextBox
    Friend WithEvents chkDC As System.Windows.Forms.CheckBox
    Friend WithEvents txtLotNo As System.Windows.Forms.TextBox
    Friend WithEvents chkLotNo As System.Windows.Forms.CheckBox
    Friend WithEvents txtVenPN As System.Windows.Forms.TextBox
    Friend WithEvents chkVenPN As System.Windows.Forms.CheckBox
    Friend WithEvents txtVenNo As System.Windows.Forms.TextBox
    Friend WithEvents chkVenNo As System.Windows.Forms.CheckBox

End Class
