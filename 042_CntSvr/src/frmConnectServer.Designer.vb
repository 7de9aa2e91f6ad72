<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnectServer
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConnectServer))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtPwd = New System.Windows.Forms.TextBox
        Me.lblPwd = New System.Windows.Forms.Label
        Me.txtUid = New System.Windows.Forms.TextBox
        Me.lblUid = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.lblType = New System.Windows.Forms.Label
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.lblServer = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnLink = New System.Windows.Forms.Button
        Me.lblData = New System.Windows.Forms.Label
        Me.txtData = New System.Windows.Forms.TextBox
        Me.lblTime = New System.Windows.Forms.Label
        Me.txtTime = New System.Windows.Forms.TextBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-1, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(521, 317)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(241, 216)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(222, 22)
        Me.txtPwd.TabIndex = 4
        '
        'lblPwd
        '
        Me.lblPwd.AutoSize = True
        Me.lblPwd.BackColor = System.Drawing.Color.White
        Me.lblPwd.Location = New System.Drawing.Point(206, 221)
        Me.lblPwd.Name = "lblPwd"
        Me.lblPwd.Size = New System.Drawing.Size(29, 12)
        Me.lblPwd.TabIndex = 31
        Me.lblPwd.Text = "密碼"
        '
        'txtUid
        '
        Me.txtUid.Location = New System.Drawing.Point(241, 187)
        Me.txtUid.Name = "txtUid"
        Me.txtUid.Size = New System.Drawing.Size(222, 22)
        Me.txtUid.TabIndex = 3
        '
        'lblUid
        '
        Me.lblUid.AutoSize = True
        Me.lblUid.BackColor = System.Drawing.Color.White
        Me.lblUid.Location = New System.Drawing.Point(182, 192)
        Me.lblUid.Name = "lblUid"
        Me.lblUid.Size = New System.Drawing.Size(53, 12)
        Me.lblUid.TabIndex = 29
        Me.lblUid.Text = "登錄名稱"
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(241, 131)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(222, 20)
        Me.cboType.TabIndex = 1
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.BackColor = System.Drawing.Color.White
        Me.lblType.Location = New System.Drawing.Point(182, 135)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(53, 12)
        Me.lblType.TabIndex = 27
        Me.lblType.Text = "驗證模式"
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(241, 102)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(222, 22)
        Me.txtServer.TabIndex = 0
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.BackColor = System.Drawing.Color.White
        Me.lblServer.Location = New System.Drawing.Point(194, 107)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(41, 12)
        Me.lblServer.TabIndex = 25
        Me.lblServer.Text = "伺服器"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(182, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(293, 12)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "這個精靈會幫助您連線到已設置好的 SQL Server 伺服器"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(181, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(287, 16)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "歡迎使用 SQL Server 伺服器連線精靈"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(335, 325)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 7
        Me.btnOk.Text = "確定"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(426, 325)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnLink
        '
        Me.btnLink.Location = New System.Drawing.Point(362, 284)
        Me.btnLink.Name = "btnLink"
        Me.btnLink.Size = New System.Drawing.Size(101, 23)
        Me.btnLink.TabIndex = 6
        Me.btnLink.Text = "連線測試"
        Me.btnLink.UseVisualStyleBackColor = True
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.BackColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(194, 163)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(41, 12)
        Me.lblData.TabIndex = 33
        Me.lblData.Text = "資料庫"
        '
        'txtData
        '
        Me.txtData.Location = New System.Drawing.Point(241, 158)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(222, 22)
        Me.txtData.TabIndex = 2
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.BackColor = System.Drawing.Color.White
        Me.lblTime.Location = New System.Drawing.Point(182, 250)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(53, 12)
        Me.lblTime.TabIndex = 34
        Me.lblTime.Text = "連線時間"
        '
        'txtTime
        '
        Me.txtTime.Location = New System.Drawing.Point(241, 245)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(222, 22)
        Me.txtTime.TabIndex = 5
        '
        'frmServerLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 356)
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.btnLink)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtPwd)
        Me.Controls.Add(Me.lblPwd)
        Me.Controls.Add(Me.txtUid)
        Me.Controls.Add(Me.lblUid)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.txtServer)
        Me.Controls.Add(Me.lblServer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmServerLink"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SQL Server 伺服器連線精靈"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents lblPwd As System.Windows.Forms.Label
    Friend WithEvents txtUid As System.Windows.Forms.TextBox
    Friend WithEvents lblUid As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnLink As System.Windows.Forms.Button
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
End Class
