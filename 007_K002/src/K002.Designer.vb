<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K002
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(K002))
        Me.btnFindC002 = New System.Windows.Forms.Button
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC002 = New System.Windows.Forms.Label
        Me.txtC004Customer = New System.Windows.Forms.TextBox
        Me.lblC004Customer = New System.Windows.Forms.Label
        Me.txtC004 = New System.Windows.Forms.TextBox
        Me.lblC004 = New System.Windows.Forms.Label
        Me.txtC008 = New System.Windows.Forms.TextBox
        Me.lblC008 = New System.Windows.Forms.Label
        Me.txtC008Name = New System.Windows.Forms.TextBox
        Me.lblC008Name = New System.Windows.Forms.Label
        Me.lblC006 = New System.Windows.Forms.Label
        Me.lblC005 = New System.Windows.Forms.Label
        Me.txtC006 = New System.Windows.Forms.TextBox
        Me.txtC005 = New System.Windows.Forms.TextBox
        Me.lblC005Qty = New System.Windows.Forms.Label
        Me.txtC005Qty = New System.Windows.Forms.TextBox
        Me.lblPkgNo = New System.Windows.Forms.Label
        Me.txtPkgNo = New System.Windows.Forms.TextBox
        Me.lstBoxList = New System.Windows.Forms.ListBox
        Me.lblPkgList = New System.Windows.Forms.Label
        Me.lblPkgQty = New System.Windows.Forms.Label
        Me.txtPkgQty = New System.Windows.Forms.TextBox
        Me.lblPkgWo = New System.Windows.Forms.Label
        Me.txtPkgWo = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtPallet = New System.Windows.Forms.TextBox
        Me.lblPallet = New System.Windows.Forms.Label
        Me.txtPkgModel = New System.Windows.Forms.TextBox
        Me.lblPkgModel = New System.Windows.Forms.Label
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstID = New System.Windows.Forms.ColumnHeader
        Me.lstC002 = New System.Windows.Forms.ColumnHeader
        Me.lstC003 = New System.Windows.Forms.ColumnHeader
        Me.lstC004 = New System.Windows.Forms.ColumnHeader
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
        Me.lblC002.TabIndex = 144
        Me.lblC002.Text = "出貨單號"
        '
        'txtC004Customer
        '
        Me.txtC004Customer.Location = New System.Drawing.Point(71, 103)
        Me.txtC004Customer.Name = "txtC004Customer"
        Me.txtC004Customer.ReadOnly = True
        Me.txtC004Customer.Size = New System.Drawing.Size(162, 22)
        Me.txtC004Customer.TabIndex = 6
        '
        'lblC004Customer
        '
        Me.lblC004Customer.AutoSize = True
        Me.lblC004Customer.Location = New System.Drawing.Point(12, 108)
        Me.lblC004Customer.Name = "lblC004Customer"
        Me.lblC004Customer.Size = New System.Drawing.Size(53, 12)
        Me.lblC004Customer.TabIndex = 158
        Me.lblC004Customer.Text = "客戶機種"
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(71, 75)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.ReadOnly = True
        Me.txtC004.Size = New System.Drawing.Size(162, 22)
        Me.txtC004.TabIndex = 4
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(12, 80)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(53, 12)
        Me.lblC004.TabIndex = 157
        Me.lblC004.Text = "機種編號"
        '
        'txtC008
        '
        Me.txtC008.Location = New System.Drawing.Point(504, 47)
        Me.txtC008.Name = "txtC008"
        Me.txtC008.ReadOnly = True
        Me.txtC008.Size = New System.Drawing.Size(162, 22)
        Me.txtC008.TabIndex = 3
        '
        'lblC008
        '
        Me.lblC008.AutoSize = True
        Me.lblC008.Location = New System.Drawing.Point(445, 52)
        Me.lblC008.Name = "lblC008"
        Me.lblC008.Size = New System.Drawing.Size(53, 12)
        Me.lblC008.TabIndex = 162
        Me.lblC008.Text = "客戶編號"
        '
        'txtC008Name
        '
        Me.txtC008Name.Location = New System.Drawing.Point(504, 75)
        Me.txtC008Name.Name = "txtC008Name"
        Me.txtC008Name.ReadOnly = True
        Me.txtC008Name.Size = New System.Drawing.Size(162, 22)
        Me.txtC008Name.TabIndex = 5
        '
        'lblC008Name
        '
        Me.lblC008Name.AutoSize = True
        Me.lblC008Name.Location = New System.Drawing.Point(445, 80)
        Me.lblC008Name.Name = "lblC008Name"
        Me.lblC008Name.Size = New System.Drawing.Size(53, 12)
        Me.lblC008Name.TabIndex = 161
        Me.lblC008Name.Text = "客戶名稱"
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(12, 136)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(53, 12)
        Me.lblC006.TabIndex = 166
        Me.lblC006.Text = "出貨日期"
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(445, 108)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(53, 12)
        Me.lblC005.TabIndex = 165
        Me.lblC005.Text = "出貨數量"
        '
        'txtC006
        '
        Me.txtC006.Location = New System.Drawing.Point(71, 131)
        Me.txtC006.Name = "txtC006"
        Me.txtC006.ReadOnly = True
        Me.txtC006.Size = New System.Drawing.Size(162, 22)
        Me.txtC006.TabIndex = 8
        '
        'txtC005
        '
        Me.txtC005.Location = New System.Drawing.Point(504, 103)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.ReadOnly = True
        Me.txtC005.Size = New System.Drawing.Size(162, 22)
        Me.txtC005.TabIndex = 7
        '
        'lblC005Qty
        '
        Me.lblC005Qty.AutoSize = True
        Me.lblC005Qty.Location = New System.Drawing.Point(445, 136)
        Me.lblC005Qty.Name = "lblC005Qty"
        Me.lblC005Qty.Size = New System.Drawing.Size(53, 12)
        Me.lblC005Qty.TabIndex = 169
        Me.lblC005Qty.Text = "已出貨量"
        '
        'txtC005Qty
        '
        Me.txtC005Qty.Location = New System.Drawing.Point(504, 131)
        Me.txtC005Qty.Name = "txtC005Qty"
        Me.txtC005Qty.ReadOnly = True
        Me.txtC005Qty.Size = New System.Drawing.Size(162, 22)
        Me.txtC005Qty.TabIndex = 9
        '
        'lblPkgNo
        '
        Me.lblPkgNo.AutoSize = True
        Me.lblPkgNo.Location = New System.Drawing.Point(4, 11)
        Me.lblPkgNo.Name = "lblPkgNo"
        Me.lblPkgNo.Size = New System.Drawing.Size(53, 12)
        Me.lblPkgNo.TabIndex = 171
        Me.lblPkgNo.Text = "出貨箱號"
        '
        'txtPkgNo
        '
        Me.txtPkgNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPkgNo.Location = New System.Drawing.Point(63, 6)
        Me.txtPkgNo.Name = "txtPkgNo"
        Me.txtPkgNo.Size = New System.Drawing.Size(245, 22)
        Me.txtPkgNo.TabIndex = 0
        '
        'lstBoxList
        '
        Me.lstBoxList.FormattingEnabled = True
        Me.lstBoxList.ItemHeight = 12
        Me.lstBoxList.Location = New System.Drawing.Point(63, 34)
        Me.lstBoxList.Name = "lstBoxList"
        Me.lstBoxList.Size = New System.Drawing.Size(245, 100)
        Me.lstBoxList.TabIndex = 5
        '
        'lblPkgList
        '
        Me.lblPkgList.AutoSize = True
        Me.lblPkgList.Location = New System.Drawing.Point(6, 39)
        Me.lblPkgList.Name = "lblPkgList"
        Me.lblPkgList.Size = New System.Drawing.Size(53, 12)
        Me.lblPkgList.TabIndex = 174
        Me.lblPkgList.Text = "裝箱明細"
        '
        'lblPkgQty
        '
        Me.lblPkgQty.AutoSize = True
        Me.lblPkgQty.Location = New System.Drawing.Point(419, 11)
        Me.lblPkgQty.Name = "lblPkgQty"
        Me.lblPkgQty.Size = New System.Drawing.Size(53, 12)
        Me.lblPkgQty.TabIndex = 175
        Me.lblPkgQty.Text = "裝箱數量"
        '
        'txtPkgQty
        '
        Me.txtPkgQty.Location = New System.Drawing.Point(478, 6)
        Me.txtPkgQty.Name = "txtPkgQty"
        Me.txtPkgQty.ReadOnly = True
        Me.txtPkgQty.Size = New System.Drawing.Size(162, 22)
        Me.txtPkgQty.TabIndex = 2
        '
        'lblPkgWo
        '
        Me.lblPkgWo.AutoSize = True
        Me.lblPkgWo.Location = New System.Drawing.Point(419, 39)
        Me.lblPkgWo.Name = "lblPkgWo"
        Me.lblPkgWo.Size = New System.Drawing.Size(53, 12)
        Me.lblPkgWo.TabIndex = 177
        Me.lblPkgWo.Text = "工單編號"
        '
        'txtPkgWo
        '
        Me.txtPkgWo.Location = New System.Drawing.Point(478, 34)
        Me.txtPkgWo.Name = "txtPkgWo"
        Me.txtPkgWo.ReadOnly = True
        Me.txtPkgWo.Size = New System.Drawing.Size(162, 22)
        Me.txtPkgWo.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 159)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(654, 370)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtPallet)
        Me.TabPage1.Controls.Add(Me.lblPallet)
        Me.TabPage1.Controls.Add(Me.txtPkgModel)
        Me.TabPage1.Controls.Add(Me.lblPkgModel)
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Controls.Add(Me.lblPkgWo)
        Me.TabPage1.Controls.Add(Me.txtPkgWo)
        Me.TabPage1.Controls.Add(Me.lblPkgNo)
        Me.TabPage1.Controls.Add(Me.txtPkgNo)
        Me.TabPage1.Controls.Add(Me.txtPkgQty)
        Me.TabPage1.Controls.Add(Me.lstBoxList)
        Me.TabPage1.Controls.Add(Me.lblPkgQty)
        Me.TabPage1.Controls.Add(Me.lblPkgList)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(646, 345)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "內容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtPallet
        '
        Me.txtPallet.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPallet.Location = New System.Drawing.Point(63, 140)
        Me.txtPallet.Name = "txtPallet"
        Me.txtPallet.Size = New System.Drawing.Size(245, 22)
        Me.txtPallet.TabIndex = 1
        '
        'lblPallet
        '
        Me.lblPallet.AutoSize = True
        Me.lblPallet.Location = New System.Drawing.Point(6, 145)
        Me.lblPallet.Name = "lblPallet"
        Me.lblPallet.Size = New System.Drawing.Size(53, 12)
        Me.lblPallet.TabIndex = 181
        Me.lblPallet.Text = "出貨棧板"
        '
        'txtPkgModel
        '
        Me.txtPkgModel.Location = New System.Drawing.Point(478, 62)
        Me.txtPkgModel.Name = "txtPkgModel"
        Me.txtPkgModel.ReadOnly = True
        Me.txtPkgModel.Size = New System.Drawing.Size(162, 22)
        Me.txtPkgModel.TabIndex = 4
        '
        'lblPkgModel
        '
        Me.lblPkgModel.AutoSize = True
        Me.lblPkgModel.Location = New System.Drawing.Point(419, 67)
        Me.lblPkgModel.Name = "lblPkgModel"
        Me.lblPkgModel.Size = New System.Drawing.Size(53, 12)
        Me.lblPkgModel.TabIndex = 179
        Me.lblPkgModel.Text = "機種編號"
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstID, Me.lstC002, Me.lstC003, Me.lstC004})
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(6, 168)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(634, 171)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 6
        Me.lstResult.UseCompatibleStateImageBehavior = False
        Me.lstResult.View = System.Windows.Forms.View.Details
        '
        'lstID
        '
        Me.lstID.Text = "序號"
        Me.lstID.Width = 50
        '
        'lstC002
        '
        Me.lstC002.Text = "出貨箱號"
        Me.lstC002.Width = 250
        '
        'lstC003
        '
        Me.lstC003.Text = "裝箱數量"
        Me.lstC003.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstC003.Width = 80
        '
        'lstC004
        '
        Me.lstC004.Text = "出貨棧板"
        Me.lstC004.Width = 250
        '
        'K002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtC005Qty)
        Me.Controls.Add(Me.lblC005Qty)
        Me.Controls.Add(Me.txtC005)
        Me.Controls.Add(Me.txtC006)
        Me.Controls.Add(Me.lblC006)
        Me.Controls.Add(Me.lblC005)
        Me.Controls.Add(Me.txtC008)
        Me.Controls.Add(Me.lblC008)
        Me.Controls.Add(Me.txtC008Name)
        Me.Controls.Add(Me.lblC008Name)
        Me.Controls.Add(Me.txtC004Customer)
        Me.Controls.Add(Me.lblC004Customer)
        Me.Controls.Add(Me.txtC004)
        Me.Controls.Add(Me.lblC004)
        Me.Controls.Add(Me.btnFindC002)
        Me.Controls.Add(Me.txtC002)
        Me.Controls.Add(Me.lblC002)
        Me.Name = "K002"
        Me.Text = "K002 出貨維護"
        Me.Controls.SetChildIndex(Me.lblC002, 0)
        Me.Controls.SetChildIndex(Me.txtC002, 0)
        Me.Controls.SetChildIndex(Me.btnFindC002, 0)
        Me.Controls.SetChildIndex(Me.lblC004, 0)
        Me.Controls.SetChildIndex(Me.txtC004, 0)
        Me.Controls.SetChildIndex(Me.lblC004Customer, 0)
        Me.Controls.SetChildIndex(Me.txtC004Customer, 0)
        Me.Controls.SetChildIndex(Me.lblC008Name, 0)
        Me.Controls.SetChildIndex(Me.txtC008Name, 0)
        Me.Controls.SetChildIndex(Me.lblC008, 0)
        Me.Controls.SetChildIndex(Me.txtC008, 0)
        Me.Controls.SetChildIndex(Me.lblC005, 0)
        Me.Controls.SetChildIndex(Me.lblC006, 0)
        Me.Controls.SetChildIndex(Me.txtC006, 0)
        Me.Controls.SetChildIndex(Me.txtC005, 0)
        Me.Controls.SetChildIndex(Me.lblC005Qty, 0)
        Me.Controls.SetChildIndex(Me.txtC005Qty, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents txtC004Customer As System.Windows.Forms.TextBox
    Friend WithEvents lblC004Customer As System.Windows.Forms.Label
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents txtC008 As System.Windows.Forms.TextBox
    Friend WithEvents lblC008 As System.Windows.Forms.Label
    Friend WithEvents txtC008Name As System.Windows.Forms.TextBox
    Friend WithEvents lblC008Name As System.Windows.Forms.Label
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC006 As System.Windows.Forms.TextBox
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents lblC005Qty As System.Windows.Forms.Label
    Friend WithEvents txtC005Qty As System.Windows.Forms.TextBox
    Friend WithEvents lblPkgNo As System.Windows.Forms.Label
    Friend WithEvents txtPkgNo As System.Windows.Forms.TextBox
    Friend WithEvents lstBoxList As System.Windows.Forms.ListBox
    Friend WithEvents lblPkgList As System.Windows.Forms.Label
    Friend WithEvents lblPkgQty As System.Windows.Forms.Label
    Friend WithEvents txtPkgQty As System.Windows.Forms.TextBox
    Friend WithEvents lblPkgWo As System.Windows.Forms.Label
    Friend WithEvents txtPkgWo As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtPkgModel As System.Windows.Forms.TextBox
    Friend WithEvents lblPkgModel As System.Windows.Forms.Label
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC002 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC003 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC004 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtPallet As System.Windows.Forms.TextBox
    Friend WithEvents lblPallet As System.Windows.Forms.Label
End Class
