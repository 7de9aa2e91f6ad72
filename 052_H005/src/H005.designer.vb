<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class H005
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(H005))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnFind = New System.Windows.Forms.Button
        Me.lstUpLoad = New System.Windows.Forms.ListView
        Me.lstC1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstC2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstC3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstC4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstC5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstC6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstC7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.grpBox = New System.Windows.Forms.GroupBox
        Me.btnFindC002 = New System.Windows.Forms.Button
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.btnFindC004 = New System.Windows.Forms.Button
        Me.txtC004 = New System.Windows.Forms.TextBox
        Me.btnUp = New System.Windows.Forms.Button
        Me.txtC002Model = New System.Windows.Forms.TextBox
        Me.lblC002Model = New System.Windows.Forms.Label
        Me.lblC002 = New System.Windows.Forms.Label
        Me.lblC004 = New System.Windows.Forms.Label
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstID = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstSlotNo = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstPN = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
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
        Me.imgLst.Images.SetKeyName(4, "Find.png")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 38)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(305, 491)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnFind)
        Me.TabPage1.Controls.Add(Me.lstUpLoad)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(297, 466)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "上料中工單"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(110, 437)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(75, 23)
        Me.btnFind.TabIndex = 1
        Me.btnFind.Text = "查詢"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'lstUpLoad
        '
        Me.lstUpLoad.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstC1, Me.lstC2, Me.lstC3, Me.lstC4, Me.lstC5, Me.lstC6, Me.lstC7})
        Me.lstUpLoad.FullRowSelect = True
        Me.lstUpLoad.GridLines = True
        Me.lstUpLoad.Location = New System.Drawing.Point(6, 6)
        Me.lstUpLoad.Name = "lstUpLoad"
        Me.lstUpLoad.Size = New System.Drawing.Size(285, 425)
        Me.lstUpLoad.SmallImageList = Me.imgLst
        Me.lstUpLoad.TabIndex = 0
        Me.lstUpLoad.UseCompatibleStateImageBehavior = False
        Me.lstUpLoad.View = System.Windows.Forms.View.Details
        '
        'lstC1
        '
        Me.lstC1.Text = "序號"
        Me.lstC1.Width = 50
        '
        'lstC2
        '
        Me.lstC2.Text = "料棧表編號"
        Me.lstC2.Width = 145
        '
        'lstC3
        '
        Me.lstC3.Text = "工單編號"
        Me.lstC3.Width = 100
        '
        'lstC4
        '
        Me.lstC4.Text = "線別"
        Me.lstC4.Width = 100
        '
        'lstC5
        '
        Me.lstC5.Text = "ID"
        Me.lstC5.Width = 0
        '
        'lstC6
        '
        Me.lstC6.Text = "LineID"
        Me.lstC6.Width = 0
        '
        'lstC7
        '
        Me.lstC7.Text = "机种編號"
        Me.lstC7.Width = 0
        '
        'grpBox
        '
        Me.grpBox.Controls.Add(Me.btnFindC002)
        Me.grpBox.Controls.Add(Me.txtC002)
        Me.grpBox.Controls.Add(Me.btnFindC004)
        Me.grpBox.Controls.Add(Me.txtC004)
        Me.grpBox.Controls.Add(Me.btnUp)
        Me.grpBox.Controls.Add(Me.txtC002Model)
        Me.grpBox.Controls.Add(Me.lblC002Model)
        Me.grpBox.Controls.Add(Me.lblC002)
        Me.grpBox.Controls.Add(Me.lblC004)
        Me.grpBox.Location = New System.Drawing.Point(323, 59)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(343, 113)
        Me.grpBox.TabIndex = 0
        Me.grpBox.TabStop = False
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(262, 49)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 3
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'txtC002
        '
        Me.txtC002.Location = New System.Drawing.Point(77, 49)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(179, 22)
        Me.txtC002.TabIndex = 2
        '
        'btnFindC004
        '
        Me.btnFindC004.BackgroundImage = CType(resources.GetObject("btnFindC004.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC004.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC004.ImageIndex = 4
        Me.btnFindC004.Location = New System.Drawing.Point(262, 21)
        Me.btnFindC004.Name = "btnFindC004"
        Me.btnFindC004.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC004.TabIndex = 1
        Me.btnFindC004.UseVisualStyleBackColor = True
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(77, 21)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.Size = New System.Drawing.Size(179, 22)
        Me.txtC004.TabIndex = 0
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(262, 77)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(75, 23)
        Me.btnUp.TabIndex = 4
        Me.btnUp.Text = "上料"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'txtC002Model
        '
        Me.txtC002Model.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002Model.Location = New System.Drawing.Point(77, 77)
        Me.txtC002Model.Name = "txtC002Model"
        Me.txtC002Model.ReadOnly = True
        Me.txtC002Model.Size = New System.Drawing.Size(179, 22)
        Me.txtC002Model.TabIndex = 5
        '
        'lblC002Model
        '
        Me.lblC002Model.AutoSize = True
        Me.lblC002Model.Location = New System.Drawing.Point(18, 82)
        Me.lblC002Model.Name = "lblC002Model"
        Me.lblC002Model.Size = New System.Drawing.Size(53, 12)
        Me.lblC002Model.TabIndex = 4
        Me.lblC002Model.Text = "機種編號"
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(6, 54)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(65, 12)
        Me.lblC002.TabIndex = 2
        Me.lblC002.Text = "料棧表編號"
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(18, 26)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(53, 12)
        Me.lblC004.TabIndex = 0
        Me.lblC004.Text = "線別編號"
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstID, Me.lstSlotNo, Me.lstPN})
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(323, 178)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(343, 351)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 1
        Me.lstResult.UseCompatibleStateImageBehavior = False
        Me.lstResult.View = System.Windows.Forms.View.Details
        '
        'lstID
        '
        Me.lstID.Text = "序號"
        Me.lstID.Width = 50
        '
        'lstSlotNo
        '
        Me.lstSlotNo.Text = "插槽編號"
        Me.lstSlotNo.Width = 80
        '
        'lstPN
        '
        Me.lstPN.Text = "料號"
        Me.lstPN.Width = 200
        '
        'H005
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.lstResult)
        Me.Controls.Add(Me.grpBox)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "H005"
        Me.Text = "H005 上料作業"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.grpBox, 0)
        Me.Controls.SetChildIndex(Me.lstResult, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpBox.ResumeLayout(False)
        Me.grpBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lstUpLoad As System.Windows.Forms.ListView
    Friend WithEvents lstC1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents txtC002Model As System.Windows.Forms.TextBox
    Friend WithEvents lblC002Model As System.Windows.Forms.Label
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstSlotNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstPN As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents btnFindC004 As System.Windows.Forms.Button
    Friend WithEvents btnFind As System.Windows.Forms.Button
End Class
