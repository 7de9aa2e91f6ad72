<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class H015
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(H015))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnNewPkgNo = New System.Windows.Forms.Button
        Me.btnNewPrint = New System.Windows.Forms.Button
        Me.txtNewPkgNo = New System.Windows.Forms.TextBox
        Me.lblNewPkgNo = New System.Windows.Forms.Label
        Me.lstNewResult = New System.Windows.Forms.ListView
        Me.lstNewC1 = New System.Windows.Forms.ColumnHeader
        Me.lstNewC2 = New System.Windows.Forms.ColumnHeader
        Me.lstNewC3 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtNewMdl = New System.Windows.Forms.TextBox
        Me.txtNewPkgCount = New System.Windows.Forms.TextBox
        Me.lblNewPkgCount = New System.Windows.Forms.Label
        Me.lblNewModelNo = New System.Windows.Forms.Label
        Me.txtNewVender = New System.Windows.Forms.TextBox
        Me.lblNewCustomerNo = New System.Windows.Forms.Label
        Me.txtNewWo = New System.Windows.Forms.TextBox
        Me.lblNewWoNo = New System.Windows.Forms.Label
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnPrint = New System.Windows.Forms.Button
        Me.txtPkgNo = New System.Windows.Forms.TextBox
        Me.lblPkgNo = New System.Windows.Forms.Label
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstC1 = New System.Windows.Forms.ColumnHeader
        Me.lstC2 = New System.Windows.Forms.ColumnHeader
        Me.lstC3 = New System.Windows.Forms.ColumnHeader
        Me.grpBox = New System.Windows.Forms.GroupBox
        Me.txtMdl = New System.Windows.Forms.TextBox
        Me.txtPkgCount = New System.Windows.Forms.TextBox
        Me.lblPkgCount = New System.Windows.Forms.Label
        Me.lblModelNo = New System.Windows.Forms.Label
        Me.txtVender = New System.Windows.Forms.TextBox
        Me.lblCustomerNo = New System.Windows.Forms.Label
        Me.txtWo = New System.Windows.Forms.TextBox
        Me.lblWoNo = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpBox.SuspendLayout()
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(346, 185)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(300, 298)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnNewPkgNo)
        Me.TabPage1.Controls.Add(Me.btnNewPrint)
        Me.TabPage1.Controls.Add(Me.txtNewPkgNo)
        Me.TabPage1.Controls.Add(Me.lblNewPkgNo)
        Me.TabPage1.Controls.Add(Me.lstNewResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(292, 273)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "箱号"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnNewPkgNo
        '
        Me.btnNewPkgNo.Location = New System.Drawing.Point(7, 244)
        Me.btnNewPkgNo.Name = "btnNewPkgNo"
        Me.btnNewPkgNo.Size = New System.Drawing.Size(75, 23)
        Me.btnNewPkgNo.TabIndex = 1
        Me.btnNewPkgNo.Text = "新箱"
        Me.btnNewPkgNo.UseVisualStyleBackColor = True
        '
        'btnNewPrint
        '
        Me.btnNewPrint.Location = New System.Drawing.Point(211, 244)
        Me.btnNewPrint.Name = "btnNewPrint"
        Me.btnNewPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnNewPrint.TabIndex = 2
        Me.btnNewPrint.Text = "打印"
        Me.btnNewPrint.UseVisualStyleBackColor = True
        '
        'txtNewPkgNo
        '
        Me.txtNewPkgNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNewPkgNo.Location = New System.Drawing.Point(63, 6)
        Me.txtNewPkgNo.Name = "txtNewPkgNo"
        Me.txtNewPkgNo.Size = New System.Drawing.Size(223, 22)
        Me.txtNewPkgNo.TabIndex = 0
        '
        'lblNewPkgNo
        '
        Me.lblNewPkgNo.AutoSize = True
        Me.lblNewPkgNo.Location = New System.Drawing.Point(29, 11)
        Me.lblNewPkgNo.Name = "lblNewPkgNo"
        Me.lblNewPkgNo.Size = New System.Drawing.Size(29, 12)
        Me.lblNewPkgNo.TabIndex = 39
        Me.lblNewPkgNo.Text = "箱號"
        '
        'lstNewResult
        '
        Me.lstNewResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstNewC1, Me.lstNewC2, Me.lstNewC3})
        Me.lstNewResult.FullRowSelect = True
        Me.lstNewResult.GridLines = True
        Me.lstNewResult.Location = New System.Drawing.Point(7, 34)
        Me.lstNewResult.Name = "lstNewResult"
        Me.lstNewResult.Size = New System.Drawing.Size(279, 204)
        Me.lstNewResult.SmallImageList = Me.imgLst
        Me.lstNewResult.TabIndex = 3
        Me.lstNewResult.TabStop = False
        Me.lstNewResult.UseCompatibleStateImageBehavior = False
        Me.lstNewResult.View = System.Windows.Forms.View.Details
        '
        'lstNewC1
        '
        Me.lstNewC1.Text = "序號"
        Me.lstNewC1.Width = 43
        '
        'lstNewC2
        '
        Me.lstNewC2.Text = "條碼編號"
        Me.lstNewC2.Width = 228
        '
        'lstNewC3
        '
        Me.lstNewC3.Text = "ID"
        Me.lstNewC3.Width = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNewMdl)
        Me.GroupBox1.Controls.Add(Me.txtNewPkgCount)
        Me.GroupBox1.Controls.Add(Me.lblNewPkgCount)
        Me.GroupBox1.Controls.Add(Me.lblNewModelNo)
        Me.GroupBox1.Controls.Add(Me.txtNewVender)
        Me.GroupBox1.Controls.Add(Me.lblNewCustomerNo)
        Me.GroupBox1.Controls.Add(Me.txtNewWo)
        Me.GroupBox1.Controls.Add(Me.lblNewWoNo)
        Me.GroupBox1.Location = New System.Drawing.Point(346, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 141)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'txtNewMdl
        '
        Me.txtNewMdl.Location = New System.Drawing.Point(68, 77)
        Me.txtNewMdl.Name = "txtNewMdl"
        Me.txtNewMdl.ReadOnly = True
        Me.txtNewMdl.Size = New System.Drawing.Size(222, 22)
        Me.txtNewMdl.TabIndex = 2
        Me.txtNewMdl.TabStop = False
        '
        'txtNewPkgCount
        '
        Me.txtNewPkgCount.Location = New System.Drawing.Point(67, 105)
        Me.txtNewPkgCount.Name = "txtNewPkgCount"
        Me.txtNewPkgCount.ReadOnly = True
        Me.txtNewPkgCount.Size = New System.Drawing.Size(223, 22)
        Me.txtNewPkgCount.TabIndex = 3
        Me.txtNewPkgCount.TabStop = False
        '
        'lblNewPkgCount
        '
        Me.lblNewPkgCount.AutoSize = True
        Me.lblNewPkgCount.Location = New System.Drawing.Point(9, 110)
        Me.lblNewPkgCount.Name = "lblNewPkgCount"
        Me.lblNewPkgCount.Size = New System.Drawing.Size(53, 12)
        Me.lblNewPkgCount.TabIndex = 14
        Me.lblNewPkgCount.Text = "包裝數量"
        '
        'lblNewModelNo
        '
        Me.lblNewModelNo.AutoSize = True
        Me.lblNewModelNo.Location = New System.Drawing.Point(9, 82)
        Me.lblNewModelNo.Name = "lblNewModelNo"
        Me.lblNewModelNo.Size = New System.Drawing.Size(53, 12)
        Me.lblNewModelNo.TabIndex = 8
        Me.lblNewModelNo.Text = "機種編號"
        '
        'txtNewVender
        '
        Me.txtNewVender.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNewVender.Location = New System.Drawing.Point(68, 49)
        Me.txtNewVender.Name = "txtNewVender"
        Me.txtNewVender.ReadOnly = True
        Me.txtNewVender.Size = New System.Drawing.Size(222, 22)
        Me.txtNewVender.TabIndex = 1
        Me.txtNewVender.TabStop = False
        '
        'lblNewCustomerNo
        '
        Me.lblNewCustomerNo.AutoSize = True
        Me.lblNewCustomerNo.Location = New System.Drawing.Point(9, 54)
        Me.lblNewCustomerNo.Name = "lblNewCustomerNo"
        Me.lblNewCustomerNo.Size = New System.Drawing.Size(53, 12)
        Me.lblNewCustomerNo.TabIndex = 2
        Me.lblNewCustomerNo.Text = "客戶編號"
        '
        'txtNewWo
        '
        Me.txtNewWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNewWo.Location = New System.Drawing.Point(68, 21)
        Me.txtNewWo.Name = "txtNewWo"
        Me.txtNewWo.ReadOnly = True
        Me.txtNewWo.Size = New System.Drawing.Size(222, 22)
        Me.txtNewWo.TabIndex = 0
        Me.txtNewWo.TabStop = False
        '
        'lblNewWoNo
        '
        Me.lblNewWoNo.AutoSize = True
        Me.lblNewWoNo.Location = New System.Drawing.Point(9, 26)
        Me.lblNewWoNo.Name = "lblNewWoNo"
        Me.lblNewWoNo.Size = New System.Drawing.Size(53, 12)
        Me.lblNewWoNo.TabIndex = 0
        Me.lblNewWoNo.Text = "工單編號"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(12, 185)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(300, 298)
        Me.TabControl2.TabIndex = 0
        Me.TabControl2.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnPrint)
        Me.TabPage2.Controls.Add(Me.txtPkgNo)
        Me.TabPage2.Controls.Add(Me.lblPkgNo)
        Me.TabPage2.Controls.Add(Me.lstResult)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(292, 273)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "箱号"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(211, 244)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "打印"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'txtPkgNo
        '
        Me.txtPkgNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPkgNo.Location = New System.Drawing.Point(61, 6)
        Me.txtPkgNo.Name = "txtPkgNo"
        Me.txtPkgNo.Size = New System.Drawing.Size(225, 22)
        Me.txtPkgNo.TabIndex = 0
        '
        'lblPkgNo
        '
        Me.lblPkgNo.AutoSize = True
        Me.lblPkgNo.Location = New System.Drawing.Point(28, 11)
        Me.lblPkgNo.Name = "lblPkgNo"
        Me.lblPkgNo.Size = New System.Drawing.Size(29, 12)
        Me.lblPkgNo.TabIndex = 39
        Me.lblPkgNo.Text = "箱號"
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstC1, Me.lstC2, Me.lstC3})
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(8, 34)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(278, 204)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 2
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
        Me.lstC2.Width = 228
        '
        'lstC3
        '
        Me.lstC3.Text = "ID"
        Me.lstC3.Width = 0
        '
        'grpBox
        '
        Me.grpBox.Controls.Add(Me.txtMdl)
        Me.grpBox.Controls.Add(Me.txtPkgCount)
        Me.grpBox.Controls.Add(Me.lblPkgCount)
        Me.grpBox.Controls.Add(Me.lblModelNo)
        Me.grpBox.Controls.Add(Me.txtVender)
        Me.grpBox.Controls.Add(Me.lblCustomerNo)
        Me.grpBox.Controls.Add(Me.txtWo)
        Me.grpBox.Controls.Add(Me.lblWoNo)
        Me.grpBox.Location = New System.Drawing.Point(12, 38)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(300, 140)
        Me.grpBox.TabIndex = 2
        Me.grpBox.TabStop = False
        '
        'txtMdl
        '
        Me.txtMdl.Location = New System.Drawing.Point(65, 77)
        Me.txtMdl.Name = "txtMdl"
        Me.txtMdl.ReadOnly = True
        Me.txtMdl.Size = New System.Drawing.Size(225, 22)
        Me.txtMdl.TabIndex = 2
        Me.txtMdl.TabStop = False
        '
        'txtPkgCount
        '
        Me.txtPkgCount.Location = New System.Drawing.Point(65, 105)
        Me.txtPkgCount.Name = "txtPkgCount"
        Me.txtPkgCount.ReadOnly = True
        Me.txtPkgCount.Size = New System.Drawing.Size(225, 22)
        Me.txtPkgCount.TabIndex = 3
        Me.txtPkgCount.TabStop = False
        '
        'lblPkgCount
        '
        Me.lblPkgCount.AutoSize = True
        Me.lblPkgCount.Location = New System.Drawing.Point(6, 110)
        Me.lblPkgCount.Name = "lblPkgCount"
        Me.lblPkgCount.Size = New System.Drawing.Size(53, 12)
        Me.lblPkgCount.TabIndex = 14
        Me.lblPkgCount.Text = "包裝數量"
        '
        'lblModelNo
        '
        Me.lblModelNo.AutoSize = True
        Me.lblModelNo.Location = New System.Drawing.Point(6, 82)
        Me.lblModelNo.Name = "lblModelNo"
        Me.lblModelNo.Size = New System.Drawing.Size(53, 12)
        Me.lblModelNo.TabIndex = 8
        Me.lblModelNo.Text = "機種編號"
        '
        'txtVender
        '
        Me.txtVender.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVender.Location = New System.Drawing.Point(65, 49)
        Me.txtVender.Name = "txtVender"
        Me.txtVender.ReadOnly = True
        Me.txtVender.Size = New System.Drawing.Size(225, 22)
        Me.txtVender.TabIndex = 1
        Me.txtVender.TabStop = False
        '
        'lblCustomerNo
        '
        Me.lblCustomerNo.AutoSize = True
        Me.lblCustomerNo.Location = New System.Drawing.Point(6, 54)
        Me.lblCustomerNo.Name = "lblCustomerNo"
        Me.lblCustomerNo.Size = New System.Drawing.Size(53, 12)
        Me.lblCustomerNo.TabIndex = 2
        Me.lblCustomerNo.Text = "客戶編號"
        '
        'txtWo
        '
        Me.txtWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtWo.Location = New System.Drawing.Point(65, 21)
        Me.txtWo.Name = "txtWo"
        Me.txtWo.ReadOnly = True
        Me.txtWo.Size = New System.Drawing.Size(225, 22)
        Me.txtWo.TabIndex = 0
        Me.txtWo.TabStop = False
        '
        'lblWoNo
        '
        Me.lblWoNo.AutoSize = True
        Me.lblWoNo.Location = New System.Drawing.Point(6, 26)
        Me.lblWoNo.Name = "lblWoNo"
        Me.lblWoNo.Size = New System.Drawing.Size(53, 12)
        Me.lblWoNo.TabIndex = 0
        Me.lblWoNo.Text = "工單編號"
        '
        'H015
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(658, 508)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpBox)
        Me.Name = "H015"
        Me.Text = "H015 包裝-拆拼箱作業"
        Me.Controls.SetChildIndex(Me.grpBox, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.TabControl2, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.grpBox.ResumeLayout(False)
        Me.grpBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnNewPkgNo As System.Windows.Forms.Button
    Friend WithEvents btnNewPrint As System.Windows.Forms.Button
    Friend WithEvents txtNewPkgNo As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPkgNo As System.Windows.Forms.Label
    Friend WithEvents lstNewResult As System.Windows.Forms.ListView
    Friend WithEvents lstNewC1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstNewC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstNewC3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNewMdl As System.Windows.Forms.TextBox
    Friend WithEvents txtNewPkgCount As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPkgCount As System.Windows.Forms.Label
    Friend WithEvents lblNewModelNo As System.Windows.Forms.Label
    Friend WithEvents txtNewVender As System.Windows.Forms.TextBox
    Friend WithEvents lblNewCustomerNo As System.Windows.Forms.Label
    Friend WithEvents txtNewWo As System.Windows.Forms.TextBox
    Friend WithEvents lblNewWoNo As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents txtPkgNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPkgNo As System.Windows.Forms.Label
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstC1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox
    Friend WithEvents txtMdl As System.Windows.Forms.TextBox
    Friend WithEvents txtPkgCount As System.Windows.Forms.TextBox
    Friend WithEvents lblPkgCount As System.Windows.Forms.Label
    Friend WithEvents lblModelNo As System.Windows.Forms.Label
    Friend WithEvents txtVender As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerNo As System.Windows.Forms.Label
    Friend WithEvents txtWo As System.Windows.Forms.TextBox
    Friend WithEvents lblWoNo As System.Windows.Forms.Label
End Class
