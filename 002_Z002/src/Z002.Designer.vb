<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Z002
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Z002))
        Me.chkUser = New System.Windows.Forms.CheckBox()
        Me.chkDept = New System.Windows.Forms.CheckBox()
        Me.cboDept = New System.Windows.Forms.ComboBox()
        Me.chkLoginType = New System.Windows.Forms.CheckBox()
        Me.cboLoginType = New System.Windows.Forms.ComboBox()
        Me.dtBegin = New System.Windows.Forms.DateTimePicker()
        Me.dtEnd = New System.Windows.Forms.DateTimePicker()
        Me.chkDateTime = New System.Windows.Forms.CheckBox()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.btnFindUser = New System.Windows.Forms.Button()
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
        'chkUser
        '
        Me.chkUser.AutoSize = True
        Me.chkUser.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUser.Location = New System.Drawing.Point(124, 73)
        Me.chkUser.Name = "chkUser"
        Me.chkUser.Size = New System.Drawing.Size(45, 16)
        Me.chkUser.TabIndex = 0
        Me.chkUser.Text = "User"
        Me.chkUser.UseVisualStyleBackColor = True
        '
        'chkDept
        '
        Me.chkDept.AutoSize = True
        Me.chkDept.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDept.Location = New System.Drawing.Point(91, 108)
        Me.chkDept.Name = "chkDept"
        Me.chkDept.Size = New System.Drawing.Size(78, 16)
        Me.chkDept.TabIndex = 3
        Me.chkDept.Text = "Department"
        Me.chkDept.UseVisualStyleBackColor = True
        '
        'cboDept
        '
        Me.cboDept.FormattingEnabled = True
        Me.cboDept.Location = New System.Drawing.Point(175, 106)
        Me.cboDept.Name = "cboDept"
        Me.cboDept.Size = New System.Drawing.Size(171, 20)
        Me.cboDept.TabIndex = 4
        '
        'chkLoginType
        '
        Me.chkLoginType.AutoSize = True
        Me.chkLoginType.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLoginType.Location = New System.Drawing.Point(90, 144)
        Me.chkLoginType.Name = "chkLoginType"
        Me.chkLoginType.Size = New System.Drawing.Size(79, 16)
        Me.chkLoginType.TabIndex = 5
        Me.chkLoginType.Text = "Login Type"
        Me.chkLoginType.UseVisualStyleBackColor = True
        '
        'cboLoginType
        '
        Me.cboLoginType.FormattingEnabled = True
        Me.cboLoginType.Location = New System.Drawing.Point(175, 142)
        Me.cboLoginType.Name = "cboLoginType"
        Me.cboLoginType.Size = New System.Drawing.Size(171, 20)
        Me.cboLoginType.TabIndex = 6
        '
        'dtBegin
        '
        Me.dtBegin.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBegin.Location = New System.Drawing.Point(175, 178)
        Me.dtBegin.Name = "dtBegin"
        Me.dtBegin.Size = New System.Drawing.Size(171, 22)
        Me.dtBegin.TabIndex = 8
        '
        'dtEnd
        '
        Me.dtEnd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtEnd.Location = New System.Drawing.Point(175, 206)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Size = New System.Drawing.Size(171, 22)
        Me.dtEnd.TabIndex = 9
        '
        'chkDateTime
        '
        Me.chkDateTime.AutoSize = True
        Me.chkDateTime.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDateTime.Checked = True
        Me.chkDateTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDateTime.Enabled = False
        Me.chkDateTime.Location = New System.Drawing.Point(97, 181)
        Me.chkDateTime.Name = "chkDateTime"
        Me.chkDateTime.Size = New System.Drawing.Size(72, 16)
        Me.chkDateTime.TabIndex = 7
        Me.chkDateTime.Text = "Date Time"
        Me.chkDateTime.UseVisualStyleBackColor = True
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(175, 70)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(171, 22)
        Me.txtUser.TabIndex = 1
        '
        'btnFindUser
        '
        Me.btnFindUser.BackgroundImage = CType(resources.GetObject("btnFindUser.BackgroundImage"), System.Drawing.Image)
        Me.btnFindUser.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindUser.ImageIndex = 4
        Me.btnFindUser.Location = New System.Drawing.Point(352, 70)
        Me.btnFindUser.Name = "btnFindUser"
        Me.btnFindUser.Size = New System.Drawing.Size(23, 23)
        Me.btnFindUser.TabIndex = 2
        Me.btnFindUser.UseVisualStyleBackColor = True
        '
        'Z002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(447, 282)
        Me.Controls.Add(Me.btnFindUser)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.chkDateTime)
        Me.Controls.Add(Me.dtEnd)
        Me.Controls.Add(Me.dtBegin)
        Me.Controls.Add(Me.chkLoginType)
        Me.Controls.Add(Me.cboLoginType)
        Me.Controls.Add(Me.chkDept)
        Me.Controls.Add(Me.cboDept)
        Me.Controls.Add(Me.chkUser)
        Me.Name = "Z002"
        Me.Text = "Z002 用戶登錄日誌"
        Me.Controls.SetChildIndex(Me.chkUser, 0)
        Me.Controls.SetChildIndex(Me.cboDept, 0)
        Me.Controls.SetChildIndex(Me.chkDept, 0)
        Me.Controls.SetChildIndex(Me.cboLoginType, 0)
        Me.Controls.SetChildIndex(Me.chkLoginType, 0)
        Me.Controls.SetChildIndex(Me.dtBegin, 0)
        Me.Controls.SetChildIndex(Me.dtEnd, 0)
        Me.Controls.SetChildIndex(Me.chkDateTime, 0)
        Me.Controls.SetChildIndex(Me.txtUser, 0)
        Me.Controls.SetChildIndex(Me.btnFindUser, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkUser As System.Windows.Forms.CheckBox
    Friend WithEvents chkDept As System.Windows.Forms.CheckBox
    Friend WithEvents cboDept As System.Windows.Forms.ComboBox
    Friend WithEvents chkLoginType As System.Windows.Forms.CheckBox
    Friend WithEvents cboLoginType As System.Windows.Forms.ComboBox
    Friend WithEvents dtBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDateTime As System.Windows.Forms.CheckBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents btnFindUser As System.Windows.Forms.Button

End Class
