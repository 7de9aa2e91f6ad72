<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F001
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F001))
        Me.txtC008 = New System.Windows.Forms.TextBox()
        Me.lblC008 = New System.Windows.Forms.Label()
        Me.txtC007 = New System.Windows.Forms.TextBox()
        Me.lblC007 = New System.Windows.Forms.Label()
        Me.txtC006 = New System.Windows.Forms.TextBox()
        Me.lblC006 = New System.Windows.Forms.Label()
        Me.txtC005 = New System.Windows.Forms.TextBox()
        Me.lblC005 = New System.Windows.Forms.Label()
        Me.txtC004 = New System.Windows.Forms.TextBox()
        Me.lblC004 = New System.Windows.Forms.Label()
        Me.txtC003Name = New System.Windows.Forms.TextBox()
        Me.lblC003Name = New System.Windows.Forms.Label()
        Me.btnFindC003 = New System.Windows.Forms.Button()
        Me.txtC003 = New System.Windows.Forms.TextBox()
        Me.lblC003 = New System.Windows.Forms.Label()
        Me.btnFindC002 = New System.Windows.Forms.Button()
        Me.txtC002 = New System.Windows.Forms.TextBox()
        Me.lblC002 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lstResult = New System.Windows.Forms.ListView()
        Me.lstID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC002 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC003 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC003Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC004 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC005 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC006 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC007 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC008 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnFindC004 = New System.Windows.Forms.Button()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.nUpAuto = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nUpAuto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        'txtC008
        '
        Me.txtC008.Location = New System.Drawing.Point(361, 87)
        Me.txtC008.Name = "txtC008"
        Me.txtC008.Size = New System.Drawing.Size(180, 22)
        Me.txtC008.TabIndex = 9
        '
        'lblC008
        '
        Me.lblC008.AutoSize = True
        Me.lblC008.Location = New System.Drawing.Point(326, 92)
        Me.lblC008.Name = "lblC008"
        Me.lblC008.Size = New System.Drawing.Size(29, 12)
        Me.lblC008.TabIndex = 125
        Me.lblC008.Text = "數量"
        '
        'txtC007
        '
        Me.txtC007.Location = New System.Drawing.Point(60, 87)
        Me.txtC007.Name = "txtC007"
        Me.txtC007.Size = New System.Drawing.Size(180, 22)
        Me.txtC007.TabIndex = 8
        '
        'lblC007
        '
        Me.lblC007.AutoSize = True
        Me.lblC007.Location = New System.Drawing.Point(3, 92)
        Me.lblC007.Name = "lblC007"
        Me.lblC007.Size = New System.Drawing.Size(51, 12)
        Me.lblC007.TabIndex = 124
        Me.lblC007.Text = "DateCode"
        '
        'txtC006
        '
        Me.txtC006.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC006.Location = New System.Drawing.Point(361, 59)
        Me.txtC006.Name = "txtC006"
        Me.txtC006.Size = New System.Drawing.Size(180, 22)
        Me.txtC006.TabIndex = 7
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(290, 64)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(65, 12)
        Me.lblC006.TabIndex = 123
        Me.lblC006.Text = "供應商料號"
        '
        'txtC005
        '
        Me.txtC005.Location = New System.Drawing.Point(60, 59)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.Size = New System.Drawing.Size(180, 22)
        Me.txtC005.TabIndex = 6
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(13, 64)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(41, 12)
        Me.lblC005.TabIndex = 122
        Me.lblC005.Text = "Lot No."
        '
        'txtC004
        '
        Me.txtC004.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC004.Location = New System.Drawing.Point(60, 31)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.Size = New System.Drawing.Size(180, 22)
        Me.txtC004.TabIndex = 4
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(25, 36)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(29, 12)
        Me.lblC004.TabIndex = 121
        Me.lblC004.Text = "料號"
        '
        'txtC003Name
        '
        Me.txtC003Name.Location = New System.Drawing.Point(361, 31)
        Me.txtC003Name.Name = "txtC003Name"
        Me.txtC003Name.ReadOnly = True
        Me.txtC003Name.Size = New System.Drawing.Size(180, 22)
        Me.txtC003Name.TabIndex = 12
        '
        'lblC003Name
        '
        Me.lblC003Name.AutoSize = True
        Me.lblC003Name.Location = New System.Drawing.Point(290, 36)
        Me.lblC003Name.Name = "lblC003Name"
        Me.lblC003Name.Size = New System.Drawing.Size(65, 12)
        Me.lblC003Name.TabIndex = 120
        Me.lblC003Name.Text = "供應商名稱"
        '
        'btnFindC003
        '
        Me.btnFindC003.BackgroundImage = CType(resources.GetObject("btnFindC003.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC003.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC003.ImageIndex = 4
        Me.btnFindC003.Location = New System.Drawing.Point(547, 3)
        Me.btnFindC003.Name = "btnFindC003"
        Me.btnFindC003.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC003.TabIndex = 3
        Me.btnFindC003.UseVisualStyleBackColor = True
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(361, 3)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(180, 22)
        Me.txtC003.TabIndex = 2
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(290, 8)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(65, 12)
        Me.lblC003.TabIndex = 119
        Me.lblC003.Text = "供應商編號"
        '
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(246, 3)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(60, 3)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(180, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(35, 8)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(19, 12)
        Me.lblC002.TabIndex = 118
        Me.lblC002.Text = "SN"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 148)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(587, 267)
        Me.TabControl1.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(579, 242)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "內容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstID, Me.lstC002, Me.lstC003, Me.lstC003Name, Me.lstC004, Me.lstC005, Me.lstC006, Me.lstC007, Me.lstC008})
        Me.lstResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(3, 3)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(573, 236)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 0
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
        Me.lstC002.Text = "SN"
        Me.lstC002.Width = 150
        '
        'lstC003
        '
        Me.lstC003.Text = "供應商編號"
        Me.lstC003.Width = 85
        '
        'lstC003Name
        '
        Me.lstC003Name.Text = "供應商名稱"
        Me.lstC003Name.Width = 150
        '
        'lstC004
        '
        Me.lstC004.Text = "料號"
        Me.lstC004.Width = 150
        '
        'lstC005
        '
        Me.lstC005.Text = "Lot No."
        Me.lstC005.Width = 150
        '
        'lstC006
        '
        Me.lstC006.Text = "供應商料號"
        Me.lstC006.Width = 150
        '
        'lstC007
        '
        Me.lstC007.Text = "DateCode"
        Me.lstC007.Width = 80
        '
        'lstC008
        '
        Me.lstC008.Text = "數量"
        Me.lstC008.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lstC008.Width = 80
        '
        'btnFindC004
        '
        Me.btnFindC004.BackgroundImage = CType(resources.GetObject("btnFindC004.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC004.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC004.ImageIndex = 4
        Me.btnFindC004.Location = New System.Drawing.Point(246, 31)
        Me.btnFindC004.Name = "btnFindC004"
        Me.btnFindC004.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC004.TabIndex = 5
        Me.btnFindC004.UseVisualStyleBackColor = True
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Location = New System.Drawing.Point(60, 118)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(96, 16)
        Me.chkAuto.TabIndex = 10
        Me.chkAuto.Text = "產生相同份數"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'nUpAuto
        '
        Me.nUpAuto.Location = New System.Drawing.Point(162, 115)
        Me.nUpAuto.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpAuto.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpAuto.Name = "nUpAuto"
        Me.nUpAuto.Size = New System.Drawing.Size(78, 22)
        Me.nUpAuto.TabIndex = 11
        Me.nUpAuto.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 35)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(593, 418)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtC002)
        Me.Panel1.Controls.Add(Me.nUpAuto)
        Me.Panel1.Controls.Add(Me.lblC002)
        Me.Panel1.Controls.Add(Me.chkAuto)
        Me.Panel1.Controls.Add(Me.btnFindC002)
        Me.Panel1.Controls.Add(Me.btnFindC004)
        Me.Panel1.Controls.Add(Me.lblC003)
        Me.Panel1.Controls.Add(Me.txtC008)
        Me.Panel1.Controls.Add(Me.txtC003)
        Me.Panel1.Controls.Add(Me.lblC008)
        Me.Panel1.Controls.Add(Me.btnFindC003)
        Me.Panel1.Controls.Add(Me.txtC007)
        Me.Panel1.Controls.Add(Me.lblC003Name)
        Me.Panel1.Controls.Add(Me.lblC007)
        Me.Panel1.Controls.Add(Me.txtC003Name)
        Me.Panel1.Controls.Add(Me.txtC006)
        Me.Panel1.Controls.Add(Me.lblC004)
        Me.Panel1.Controls.Add(Me.lblC006)
        Me.Panel1.Controls.Add(Me.txtC004)
        Me.Panel1.Controls.Add(Me.txtC005)
        Me.Panel1.Controls.Add(Me.lblC005)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(587, 139)
        Me.Panel1.TabIndex = 0
        '
        'F001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(593, 475)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "F001"
        Me.Text = "F001 物料標籤製作"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.nUpAuto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtC008 As System.Windows.Forms.TextBox
    Friend WithEvents lblC008 As System.Windows.Forms.Label
    Friend WithEvents txtC007 As System.Windows.Forms.TextBox
    Friend WithEvents lblC007 As System.Windows.Forms.Label
    Friend WithEvents txtC006 As System.Windows.Forms.TextBox
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents txtC003Name As System.Windows.Forms.TextBox
    Friend WithEvents lblC003Name As System.Windows.Forms.Label
    Friend WithEvents btnFindC003 As System.Windows.Forms.Button
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnFindC004 As System.Windows.Forms.Button
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC002 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC003 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC003Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC004 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC005 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC006 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC007 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC008 As System.Windows.Forms.ColumnHeader
    Friend WithEvents nUpAuto As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
