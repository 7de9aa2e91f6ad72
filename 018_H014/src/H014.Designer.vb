<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class H014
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(H014))
        Me.lblC002Old = New System.Windows.Forms.Label
        Me.lblC002State = New System.Windows.Forms.Label
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC002 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstC1 = New System.Windows.Forms.ColumnHeader
        Me.lstC2 = New System.Windows.Forms.ColumnHeader
        Me.txtPkgNo = New System.Windows.Forms.TextBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.grpBox = New System.Windows.Forms.GroupBox
        Me.btnFindWo = New System.Windows.Forms.Button
        Me.btnWoOk = New System.Windows.Forms.Button
        Me.txtMdl = New System.Windows.Forms.TextBox
        Me.txtPkgCount = New System.Windows.Forms.TextBox
        Me.lblPkgInCount = New System.Windows.Forms.Label
        Me.lblModelNo = New System.Windows.Forms.Label
        Me.txtVender = New System.Windows.Forms.TextBox
        Me.lblCustomerNo = New System.Windows.Forms.Label
        Me.txtWo = New System.Windows.Forms.TextBox
        Me.lblWoNo = New System.Windows.Forms.Label
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnFindOther = New System.Windows.Forms.Button
        Me.lstOther = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpBox.SuspendLayout()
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
        'lblC002Old
        '
        Me.lblC002Old.BackColor = System.Drawing.Color.Olive
        Me.lblC002Old.Font = New System.Drawing.Font("SimSun", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblC002Old.ForeColor = System.Drawing.Color.Yellow
        Me.lblC002Old.Location = New System.Drawing.Point(375, 110)
        Me.lblC002Old.Name = "lblC002Old"
        Me.lblC002Old.Size = New System.Drawing.Size(389, 41)
        Me.lblC002Old.TabIndex = 45
        Me.lblC002Old.Text = "ABCDFIGLIGLIKG167892ADEGLPITU5A32"
        Me.lblC002Old.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblC002State
        '
        Me.lblC002State.BackColor = System.Drawing.Color.Olive
        Me.lblC002State.Font = New System.Drawing.Font("SimSun", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblC002State.ForeColor = System.Drawing.Color.Yellow
        Me.lblC002State.Location = New System.Drawing.Point(375, 145)
        Me.lblC002State.Name = "lblC002State"
        Me.lblC002State.Size = New System.Drawing.Size(389, 30)
        Me.lblC002State.TabIndex = 46
        Me.lblC002State.Text = "OK"
        Me.lblC002State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Font = New System.Drawing.Font("SimSun", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtC002.ForeColor = System.Drawing.Color.Black
        Me.txtC002.Location = New System.Drawing.Point(375, 78)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(389, 29)
        Me.txtC002.TabIndex = 2
        Me.txtC002.Text = "ABCDFIGLIGLIKG167892ADEGLPITU5A32"
        '
        'lblC002
        '
        Me.lblC002.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblC002.Location = New System.Drawing.Point(375, 52)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(389, 23)
        Me.lblC002.TabIndex = 44
        Me.lblC002.Text = "條碼編號"
        Me.lblC002.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(375, 191)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(389, 338)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Controls.Add(Me.txtPkgNo)
        Me.TabPage1.Controls.Add(Me.lblC003)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(381, 313)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "裝箱信息"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstC1, Me.lstC2})
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(8, 43)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(367, 264)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 1
        Me.lstResult.TabStop = False
        Me.lstResult.UseCompatibleStateImageBehavior = False
        Me.lstResult.View = System.Windows.Forms.View.Details
        '
        'lstC1
        '
        Me.lstC1.Text = "序號"
        Me.lstC1.Width = 43
        '
        'lstC2
        '
        Me.lstC2.Text = "條碼編號"
        Me.lstC2.Width = 291
        '
        'txtPkgNo
        '
        Me.txtPkgNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPkgNo.Location = New System.Drawing.Point(41, 10)
        Me.txtPkgNo.Name = "txtPkgNo"
        Me.txtPkgNo.ReadOnly = True
        Me.txtPkgNo.Size = New System.Drawing.Size(334, 22)
        Me.txtPkgNo.TabIndex = 0
        Me.txtPkgNo.TabStop = False
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(6, 15)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(29, 12)
        Me.lblC003.TabIndex = 0
        Me.lblC003.Text = "箱號"
        '
        'grpBox
        '
        Me.grpBox.Controls.Add(Me.btnFindWo)
        Me.grpBox.Controls.Add(Me.btnWoOk)
        Me.grpBox.Controls.Add(Me.txtMdl)
        Me.grpBox.Controls.Add(Me.txtPkgCount)
        Me.grpBox.Controls.Add(Me.lblPkgInCount)
        Me.grpBox.Controls.Add(Me.lblModelNo)
        Me.grpBox.Controls.Add(Me.txtVender)
        Me.grpBox.Controls.Add(Me.lblCustomerNo)
        Me.grpBox.Controls.Add(Me.txtWo)
        Me.grpBox.Controls.Add(Me.lblWoNo)
        Me.grpBox.Location = New System.Drawing.Point(12, 42)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(357, 141)
        Me.grpBox.TabIndex = 0
        Me.grpBox.TabStop = False
        '
        'btnFindWo
        '
        Me.btnFindWo.BackgroundImage = CType(resources.GetObject("btnFindWo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindWo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindWo.ImageIndex = 4
        Me.btnFindWo.Location = New System.Drawing.Point(276, 20)
        Me.btnFindWo.Name = "btnFindWo"
        Me.btnFindWo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindWo.TabIndex = 1
        Me.btnFindWo.UseVisualStyleBackColor = True
        '
        'btnWoOk
        '
        Me.btnWoOk.Location = New System.Drawing.Point(276, 104)
        Me.btnWoOk.Name = "btnWoOk"
        Me.btnWoOk.Size = New System.Drawing.Size(75, 23)
        Me.btnWoOk.TabIndex = 2
        Me.btnWoOk.Text = "確定"
        Me.btnWoOk.UseVisualStyleBackColor = True
        '
        'txtMdl
        '
        Me.txtMdl.Location = New System.Drawing.Point(68, 76)
        Me.txtMdl.Name = "txtMdl"
        Me.txtMdl.ReadOnly = True
        Me.txtMdl.Size = New System.Drawing.Size(202, 22)
        Me.txtMdl.TabIndex = 4
        Me.txtMdl.TabStop = False
        '
        'txtPkgCount
        '
        Me.txtPkgCount.Location = New System.Drawing.Point(68, 104)
        Me.txtPkgCount.Name = "txtPkgCount"
        Me.txtPkgCount.ReadOnly = True
        Me.txtPkgCount.Size = New System.Drawing.Size(202, 22)
        Me.txtPkgCount.TabIndex = 5
        Me.txtPkgCount.TabStop = False
        '
        'lblPkgInCount
        '
        Me.lblPkgInCount.AutoSize = True
        Me.lblPkgInCount.Location = New System.Drawing.Point(9, 109)
        Me.lblPkgInCount.Name = "lblPkgInCount"
        Me.lblPkgInCount.Size = New System.Drawing.Size(53, 12)
        Me.lblPkgInCount.TabIndex = 14
        Me.lblPkgInCount.Text = "包裝數量"
        '
        'lblModelNo
        '
        Me.lblModelNo.AutoSize = True
        Me.lblModelNo.Location = New System.Drawing.Point(9, 81)
        Me.lblModelNo.Name = "lblModelNo"
        Me.lblModelNo.Size = New System.Drawing.Size(53, 12)
        Me.lblModelNo.TabIndex = 8
        Me.lblModelNo.Text = "機種編號"
        '
        'txtVender
        '
        Me.txtVender.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVender.Location = New System.Drawing.Point(68, 48)
        Me.txtVender.Name = "txtVender"
        Me.txtVender.ReadOnly = True
        Me.txtVender.Size = New System.Drawing.Size(202, 22)
        Me.txtVender.TabIndex = 3
        Me.txtVender.TabStop = False
        '
        'lblCustomerNo
        '
        Me.lblCustomerNo.AutoSize = True
        Me.lblCustomerNo.Location = New System.Drawing.Point(9, 53)
        Me.lblCustomerNo.Name = "lblCustomerNo"
        Me.lblCustomerNo.Size = New System.Drawing.Size(53, 12)
        Me.lblCustomerNo.TabIndex = 2
        Me.lblCustomerNo.Text = "客戶編號"
        '
        'txtWo
        '
        Me.txtWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtWo.Location = New System.Drawing.Point(68, 20)
        Me.txtWo.Name = "txtWo"
        Me.txtWo.Size = New System.Drawing.Size(202, 22)
        Me.txtWo.TabIndex = 0
        '
        'lblWoNo
        '
        Me.lblWoNo.AutoSize = True
        Me.lblWoNo.Location = New System.Drawing.Point(9, 25)
        Me.lblWoNo.Name = "lblWoNo"
        Me.lblWoNo.Size = New System.Drawing.Size(53, 12)
        Me.lblWoNo.TabIndex = 0
        Me.lblWoNo.Text = "工單編號"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(12, 189)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(357, 340)
        Me.TabControl2.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnFindOther)
        Me.TabPage2.Controls.Add(Me.lstOther)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(349, 315)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "尾數箱"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnFindOther
        '
        Me.btnFindOther.Location = New System.Drawing.Point(268, 10)
        Me.btnFindOther.Name = "btnFindOther"
        Me.btnFindOther.Size = New System.Drawing.Size(75, 23)
        Me.btnFindOther.TabIndex = 0
        Me.btnFindOther.Text = "查詢"
        Me.btnFindOther.UseVisualStyleBackColor = True
        '
        'lstOther
        '
        Me.lstOther.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstOther.FullRowSelect = True
        Me.lstOther.GridLines = True
        Me.lstOther.Location = New System.Drawing.Point(8, 43)
        Me.lstOther.Name = "lstOther"
        Me.lstOther.Size = New System.Drawing.Size(335, 264)
        Me.lstOther.SmallImageList = Me.imgLst
        Me.lstOther.TabIndex = 1
        Me.lstOther.TabStop = False
        Me.lstOther.UseCompatibleStateImageBehavior = False
        Me.lstOther.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "序號"
        Me.ColumnHeader1.Width = 43
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "箱號"
        Me.ColumnHeader2.Width = 225
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "已裝數量"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 63
        '
        'H014
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(776, 554)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.grpBox)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblC002Old)
        Me.Controls.Add(Me.lblC002State)
        Me.Controls.Add(Me.txtC002)
        Me.Controls.Add(Me.lblC002)
        Me.Name = "H014"
        Me.Text = "H014 包裝作業"
        Me.Controls.SetChildIndex(Me.lblC002, 0)
        Me.Controls.SetChildIndex(Me.txtC002, 0)
        Me.Controls.SetChildIndex(Me.lblC002State, 0)
        Me.Controls.SetChildIndex(Me.lblC002Old, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.grpBox, 0)
        Me.Controls.SetChildIndex(Me.TabControl2, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grpBox.ResumeLayout(False)
        Me.grpBox.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblC002Old As System.Windows.Forms.Label
    Friend WithEvents lblC002State As System.Windows.Forms.Label
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstC1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtPkgNo As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox
    Friend WithEvents btnFindWo As System.Windows.Forms.Button
    Friend WithEvents btnWoOk As System.Windows.Forms.Button
    Friend WithEvents txtMdl As System.Windows.Forms.TextBox
    Friend WithEvents txtPkgCount As System.Windows.Forms.TextBox
    Friend WithEvents lblPkgInCount As System.Windows.Forms.Label
    Friend WithEvents lblModelNo As System.Windows.Forms.Label
    Friend WithEvents txtVender As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerNo As System.Windows.Forms.Label
    Friend WithEvents txtWo As System.Windows.Forms.TextBox
    Friend WithEvents lblWoNo As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnFindOther As System.Windows.Forms.Button
    Friend WithEvents lstOther As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader

End Class
