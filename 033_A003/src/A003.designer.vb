<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A003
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A003))
		Me.txtC010 = New System.Windows.Forms.TextBox
		Me.lblC010 = New System.Windows.Forms.Label
		Me.btnClear = New System.Windows.Forms.Button
		Me.btnLoad = New System.Windows.Forms.Button
		Me.picC011 = New System.Windows.Forms.PictureBox
		Me.txtC009 = New System.Windows.Forms.TextBox
		Me.txtC008 = New System.Windows.Forms.TextBox
		Me.txtC007 = New System.Windows.Forms.TextBox
		Me.txtC006 = New System.Windows.Forms.TextBox
		Me.txtC005 = New System.Windows.Forms.TextBox
		Me.txtC004 = New System.Windows.Forms.TextBox
		Me.txtC003 = New System.Windows.Forms.TextBox
		Me.txtC002 = New System.Windows.Forms.TextBox
		Me.lblC009 = New System.Windows.Forms.Label
		Me.lblC008 = New System.Windows.Forms.Label
		Me.lblC007 = New System.Windows.Forms.Label
		Me.lblC006 = New System.Windows.Forms.Label
		Me.lblC005 = New System.Windows.Forms.Label
		Me.lblC004 = New System.Windows.Forms.Label
		Me.lblC003 = New System.Windows.Forms.Label
		Me.lblC002 = New System.Windows.Forms.Label
		CType(Me.picC011, System.ComponentModel.ISupportInitialize).BeginInit()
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
		'txtC010
		'
		Me.txtC010.Location = New System.Drawing.Point(332, 322)
		Me.txtC010.Multiline = True
		Me.txtC010.Name = "txtC010"
		Me.txtC010.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtC010.Size = New System.Drawing.Size(235, 63)
		Me.txtC010.TabIndex = 8
		'
		'lblC010
		'
		Me.lblC010.AutoSize = True
		Me.lblC010.Location = New System.Drawing.Point(273, 322)
		Me.lblC010.Name = "lblC010"
		Me.lblC010.Size = New System.Drawing.Size(53, 12)
		Me.lblC010.TabIndex = 63
		Me.lblC010.Text = "聯繫地址"
		'
		'btnClear
		'
		Me.btnClear.Location = New System.Drawing.Point(147, 206)
		Me.btnClear.Name = "btnClear"
		Me.btnClear.Size = New System.Drawing.Size(75, 23)
		Me.btnClear.TabIndex = 10
		Me.btnClear.Text = "清除"
		Me.btnClear.UseVisualStyleBackColor = True
		'
		'btnLoad
		'
		Me.btnLoad.Location = New System.Drawing.Point(49, 206)
		Me.btnLoad.Name = "btnLoad"
		Me.btnLoad.Size = New System.Drawing.Size(75, 23)
		Me.btnLoad.TabIndex = 9
		Me.btnLoad.Text = "加載"
		Me.btnLoad.UseVisualStyleBackColor = True
		'
		'picC011
		'
		Me.picC011.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picC011.Image = CType(resources.GetObject("picC011.Image"), System.Drawing.Image)
		Me.picC011.Location = New System.Drawing.Point(49, 70)
		Me.picC011.Name = "picC011"
		Me.picC011.Size = New System.Drawing.Size(173, 130)
		Me.picC011.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.picC011.TabIndex = 62
		Me.picC011.TabStop = False
		'
		'txtC009
		'
		Me.txtC009.Location = New System.Drawing.Point(332, 294)
		Me.txtC009.Name = "txtC009"
		Me.txtC009.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtC009.Size = New System.Drawing.Size(235, 22)
		Me.txtC009.TabIndex = 7
		'
		'txtC008
		'
		Me.txtC008.Location = New System.Drawing.Point(332, 266)
		Me.txtC008.Name = "txtC008"
		Me.txtC008.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtC008.Size = New System.Drawing.Size(235, 22)
		Me.txtC008.TabIndex = 6
		'
		'txtC007
		'
		Me.txtC007.Location = New System.Drawing.Point(332, 236)
		Me.txtC007.Name = "txtC007"
		Me.txtC007.Size = New System.Drawing.Size(235, 22)
		Me.txtC007.TabIndex = 5
		'
		'txtC006
		'
		Me.txtC006.Location = New System.Drawing.Point(332, 206)
		Me.txtC006.Name = "txtC006"
		Me.txtC006.Size = New System.Drawing.Size(235, 22)
		Me.txtC006.TabIndex = 4
		'
		'txtC005
		'
		Me.txtC005.Location = New System.Drawing.Point(332, 176)
		Me.txtC005.Name = "txtC005"
		Me.txtC005.Size = New System.Drawing.Size(235, 22)
		Me.txtC005.TabIndex = 3
		'
		'txtC004
		'
		Me.txtC004.Location = New System.Drawing.Point(332, 125)
		Me.txtC004.Multiline = True
		Me.txtC004.Name = "txtC004"
		Me.txtC004.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtC004.Size = New System.Drawing.Size(235, 45)
		Me.txtC004.TabIndex = 2
		'
		'txtC003
		'
		Me.txtC003.Location = New System.Drawing.Point(332, 95)
		Me.txtC003.Name = "txtC003"
		Me.txtC003.Size = New System.Drawing.Size(235, 22)
		Me.txtC003.TabIndex = 1
		'
		'txtC002
		'
		Me.txtC002.Location = New System.Drawing.Point(332, 65)
		Me.txtC002.Name = "txtC002"
		Me.txtC002.Size = New System.Drawing.Size(235, 22)
		Me.txtC002.TabIndex = 0
		'
		'lblC009
		'
		Me.lblC009.AutoSize = True
		Me.lblC009.Location = New System.Drawing.Point(297, 299)
		Me.lblC009.Name = "lblC009"
		Me.lblC009.Size = New System.Drawing.Size(29, 12)
		Me.lblC009.TabIndex = 61
		Me.lblC009.Text = "網址"
		'
		'lblC008
		'
		Me.lblC008.AutoSize = True
		Me.lblC008.Location = New System.Drawing.Point(290, 271)
		Me.lblC008.Name = "lblC008"
		Me.lblC008.Size = New System.Drawing.Size(36, 12)
		Me.lblC008.TabIndex = 60
		Me.lblC008.Text = "E-mail"
		'
		'lblC007
		'
		Me.lblC007.AutoSize = True
		Me.lblC007.Location = New System.Drawing.Point(297, 241)
		Me.lblC007.Name = "lblC007"
		Me.lblC007.Size = New System.Drawing.Size(29, 12)
		Me.lblC007.TabIndex = 59
		Me.lblC007.Text = "傳真"
		'
		'lblC006
		'
		Me.lblC006.AutoSize = True
		Me.lblC006.Location = New System.Drawing.Point(273, 211)
		Me.lblC006.Name = "lblC006"
		Me.lblC006.Size = New System.Drawing.Size(53, 12)
		Me.lblC006.TabIndex = 58
		Me.lblC006.Text = "聯繫電話"
		'
		'lblC005
		'
		Me.lblC005.AutoSize = True
		Me.lblC005.Location = New System.Drawing.Point(285, 181)
		Me.lblC005.Name = "lblC005"
		Me.lblC005.Size = New System.Drawing.Size(41, 12)
		Me.lblC005.TabIndex = 57
		Me.lblC005.Text = "聯繫人"
		'
		'lblC004
		'
		Me.lblC004.AutoSize = True
		Me.lblC004.Location = New System.Drawing.Point(249, 125)
		Me.lblC004.Name = "lblC004"
		Me.lblC004.Size = New System.Drawing.Size(77, 12)
		Me.lblC004.TabIndex = 56
		Me.lblC004.Text = "英文公司名稱"
		'
		'lblC003
		'
		Me.lblC003.AutoSize = True
		Me.lblC003.Location = New System.Drawing.Point(249, 100)
		Me.lblC003.Name = "lblC003"
		Me.lblC003.Size = New System.Drawing.Size(77, 12)
		Me.lblC003.TabIndex = 55
		Me.lblC003.Text = "中文公司名稱"
		'
		'lblC002
		'
		Me.lblC002.AutoSize = True
		Me.lblC002.Location = New System.Drawing.Point(273, 70)
		Me.lblC002.Name = "lblC002"
		Me.lblC002.Size = New System.Drawing.Size(53, 12)
		Me.lblC002.TabIndex = 54
		Me.lblC002.Text = "程式名稱"
		'
		'A003
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.ClientSize = New System.Drawing.Size(616, 436)
		Me.Controls.Add(Me.txtC010)
		Me.Controls.Add(Me.lblC010)
		Me.Controls.Add(Me.btnClear)
		Me.Controls.Add(Me.btnLoad)
		Me.Controls.Add(Me.picC011)
		Me.Controls.Add(Me.txtC009)
		Me.Controls.Add(Me.txtC008)
		Me.Controls.Add(Me.txtC007)
		Me.Controls.Add(Me.txtC006)
		Me.Controls.Add(Me.txtC005)
		Me.Controls.Add(Me.txtC004)
		Me.Controls.Add(Me.txtC003)
		Me.Controls.Add(Me.txtC002)
		Me.Controls.Add(Me.lblC009)
		Me.Controls.Add(Me.lblC008)
		Me.Controls.Add(Me.lblC007)
		Me.Controls.Add(Me.lblC006)
		Me.Controls.Add(Me.lblC005)
		Me.Controls.Add(Me.lblC004)
		Me.Controls.Add(Me.lblC003)
		Me.Controls.Add(Me.lblC002)
		Me.Name = "A003"
		Me.Text = "A003 公司信息設置"
		Me.Controls.SetChildIndex(Me.lblC002, 0)
		Me.Controls.SetChildIndex(Me.lblC003, 0)
		Me.Controls.SetChildIndex(Me.lblC004, 0)
		Me.Controls.SetChildIndex(Me.lblC005, 0)
		Me.Controls.SetChildIndex(Me.lblC006, 0)
		Me.Controls.SetChildIndex(Me.lblC007, 0)
		Me.Controls.SetChildIndex(Me.lblC008, 0)
		Me.Controls.SetChildIndex(Me.lblC009, 0)
		Me.Controls.SetChildIndex(Me.txtC002, 0)
		Me.Controls.SetChildIndex(Me.txtC003, 0)
		Me.Controls.SetChildIndex(Me.txtC004, 0)
		Me.Controls.SetChildIndex(Me.txtC005, 0)
		Me.Controls.SetChildIndex(Me.txtC006, 0)
		Me.Controls.SetChildIndex(Me.txtC007, 0)
		Me.Controls.SetChildIndex(Me.txtC008, 0)
		Me.Controls.SetChildIndex(Me.txtC009, 0)
		Me.Controls.SetChildIndex(Me.picC011, 0)
		Me.Controls.SetChildIndex(Me.btnLoad, 0)
		Me.Controls.SetChildIndex(Me.btnClear, 0)
		Me.Controls.SetChildIndex(Me.lblC010, 0)
		Me.Controls.SetChildIndex(Me.txtC010, 0)
		CType(Me.picC011, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents txtC010 As System.Windows.Forms.TextBox
    Friend WithEvents lblC010 As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents picC011 As System.Windows.Forms.PictureBox
    Friend WithEvents txtC009 As System.Windows.Forms.TextBox
    Friend WithEvents txtC008 As System.Windows.Forms.TextBox
    Friend WithEvents txtC007 As System.Windows.Forms.TextBox
    Friend WithEvents txtC006 As System.Windows.Forms.TextBox
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC009 As System.Windows.Forms.Label
    Friend WithEvents lblC008 As System.Windows.Forms.Label
    Friend WithEvents lblC007 As System.Windows.Forms.Label
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents lblC002 As System.Windows.Forms.Label
End Class
