<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class L006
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(L006))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbResult = New System.Windows.Forms.TabControl()
        Me.tbpChange = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvChange = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtChangeEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtChangeBegin = New System.Windows.Forms.DateTimePicker()
        Me.chkChangeTime = New System.Windows.Forms.CheckBox()
        Me.btnFindChangeOp = New System.Windows.Forms.Button()
        Me.txtChangeOp = New System.Windows.Forms.TextBox()
        Me.chkChangeOp = New System.Windows.Forms.CheckBox()
        Me.btnFindChangeWo = New System.Windows.Forms.Button()
        Me.txtChangeWo = New System.Windows.Forms.TextBox()
        Me.chkChangeWo = New System.Windows.Forms.CheckBox()
        Me.btnFindChangeReWo = New System.Windows.Forms.Button()
        Me.txtChangeReWo = New System.Windows.Forms.TextBox()
        Me.chkChangeReWo = New System.Windows.Forms.CheckBox()
        Me.tbpReWork = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvReWork = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cboReNewRoute = New System.Windows.Forms.ComboBox()
        Me.chkReNewRoute = New System.Windows.Forms.CheckBox()
        Me.cboReOldRoute = New System.Windows.Forms.ComboBox()
        Me.chkReOldRoute = New System.Windows.Forms.CheckBox()
        Me.dtReEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtReBegin = New System.Windows.Forms.DateTimePicker()
        Me.chkReTime = New System.Windows.Forms.CheckBox()
        Me.btnFindReOp = New System.Windows.Forms.Button()
        Me.txtReOp = New System.Windows.Forms.TextBox()
        Me.chkReOp = New System.Windows.Forms.CheckBox()
        Me.btnFindReWo = New System.Windows.Forms.Button()
        Me.txtReWo = New System.Windows.Forms.TextBox()
        Me.chkReWo = New System.Windows.Forms.CheckBox()
        Me.tbResult.SuspendLayout()
        Me.tbpChange.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tbpReWork.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvReWork, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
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
        'tbResult
        '
        Me.tbResult.Controls.Add(Me.tbpChange)
        Me.tbResult.Controls.Add(Me.tbpReWork)
        Me.tbResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbResult.Location = New System.Drawing.Point(0, 35)
        Me.tbResult.Name = "tbResult"
        Me.tbResult.SelectedIndex = 0
        Me.tbResult.Size = New System.Drawing.Size(678, 497)
        Me.tbResult.TabIndex = 0
        '
        'tbpChange
        '
        Me.tbpChange.Controls.Add(Me.TableLayoutPanel1)
        Me.tbpChange.Location = New System.Drawing.Point(4, 21)
        Me.tbpChange.Name = "tbpChange"
        Me.tbpChange.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpChange.Size = New System.Drawing.Size(670, 472)
        Me.tbpChange.TabIndex = 0
        Me.tbpChange.Text = "更換條碼"
        Me.tbpChange.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.dgvChange, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(664, 466)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'dgvChange
        '
        Me.dgvChange.AllowUserToAddRows = False
        Me.dgvChange.AllowUserToDeleteRows = False
        Me.dgvChange.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvChange.ColumnHeadersHeight = 20
        Me.dgvChange.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvChange.Location = New System.Drawing.Point(3, 66)
        Me.dgvChange.Name = "dgvChange"
        Me.dgvChange.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvChange.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvChange.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvChange.RowTemplate.Height = 20
        Me.dgvChange.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvChange.Size = New System.Drawing.Size(658, 397)
        Me.dgvChange.TabIndex = 36
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtChangeEnd)
        Me.Panel1.Controls.Add(Me.dtChangeBegin)
        Me.Panel1.Controls.Add(Me.chkChangeTime)
        Me.Panel1.Controls.Add(Me.btnFindChangeOp)
        Me.Panel1.Controls.Add(Me.txtChangeOp)
        Me.Panel1.Controls.Add(Me.chkChangeOp)
        Me.Panel1.Controls.Add(Me.btnFindChangeWo)
        Me.Panel1.Controls.Add(Me.txtChangeWo)
        Me.Panel1.Controls.Add(Me.chkChangeWo)
        Me.Panel1.Controls.Add(Me.btnFindChangeReWo)
        Me.Panel1.Controls.Add(Me.txtChangeReWo)
        Me.Panel1.Controls.Add(Me.chkChangeReWo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(658, 57)
        Me.Panel1.TabIndex = 0
        '
        'dtChangeEnd
        '
        Me.dtChangeEnd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtChangeEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtChangeEnd.Location = New System.Drawing.Point(515, 33)
        Me.dtChangeEnd.Name = "dtChangeEnd"
        Me.dtChangeEnd.Size = New System.Drawing.Size(140, 22)
        Me.dtChangeEnd.TabIndex = 11
        '
        'dtChangeBegin
        '
        Me.dtChangeBegin.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtChangeBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtChangeBegin.Location = New System.Drawing.Point(369, 33)
        Me.dtChangeBegin.Name = "dtChangeBegin"
        Me.dtChangeBegin.Size = New System.Drawing.Size(140, 22)
        Me.dtChangeBegin.TabIndex = 10
        '
        'chkChangeTime
        '
        Me.chkChangeTime.AutoSize = True
        Me.chkChangeTime.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkChangeTime.Checked = True
        Me.chkChangeTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChangeTime.Location = New System.Drawing.Point(291, 36)
        Me.chkChangeTime.Name = "chkChangeTime"
        Me.chkChangeTime.Size = New System.Drawing.Size(72, 16)
        Me.chkChangeTime.TabIndex = 9
        Me.chkChangeTime.Text = "過帳時間"
        Me.chkChangeTime.UseVisualStyleBackColor = True
        '
        'btnFindChangeOp
        '
        Me.btnFindChangeOp.BackgroundImage = CType(resources.GetObject("btnFindChangeOp.BackgroundImage"), System.Drawing.Image)
        Me.btnFindChangeOp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindChangeOp.ImageIndex = 4
        Me.btnFindChangeOp.Location = New System.Drawing.Point(246, 33)
        Me.btnFindChangeOp.Name = "btnFindChangeOp"
        Me.btnFindChangeOp.Size = New System.Drawing.Size(23, 23)
        Me.btnFindChangeOp.TabIndex = 8
        Me.btnFindChangeOp.UseVisualStyleBackColor = True
        '
        'txtChangeOp
        '
        Me.txtChangeOp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtChangeOp.Location = New System.Drawing.Point(81, 33)
        Me.txtChangeOp.Name = "txtChangeOp"
        Me.txtChangeOp.Size = New System.Drawing.Size(159, 22)
        Me.txtChangeOp.TabIndex = 7
        '
        'chkChangeOp
        '
        Me.chkChangeOp.AutoSize = True
        Me.chkChangeOp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkChangeOp.Location = New System.Drawing.Point(15, 36)
        Me.chkChangeOp.Name = "chkChangeOp"
        Me.chkChangeOp.Size = New System.Drawing.Size(60, 16)
        Me.chkChangeOp.TabIndex = 6
        Me.chkChangeOp.Text = "作業員"
        Me.chkChangeOp.UseVisualStyleBackColor = True
        '
        'btnFindChangeWo
        '
        Me.btnFindChangeWo.BackgroundImage = CType(resources.GetObject("btnFindChangeWo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindChangeWo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindChangeWo.ImageIndex = 4
        Me.btnFindChangeWo.Location = New System.Drawing.Point(515, 5)
        Me.btnFindChangeWo.Name = "btnFindChangeWo"
        Me.btnFindChangeWo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindChangeWo.TabIndex = 5
        Me.btnFindChangeWo.UseVisualStyleBackColor = True
        '
        'txtChangeWo
        '
        Me.txtChangeWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtChangeWo.Location = New System.Drawing.Point(369, 5)
        Me.txtChangeWo.Name = "txtChangeWo"
        Me.txtChangeWo.Size = New System.Drawing.Size(140, 22)
        Me.txtChangeWo.TabIndex = 4
        '
        'chkChangeWo
        '
        Me.chkChangeWo.AutoSize = True
        Me.chkChangeWo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkChangeWo.Location = New System.Drawing.Point(303, 8)
        Me.chkChangeWo.Name = "chkChangeWo"
        Me.chkChangeWo.Size = New System.Drawing.Size(60, 16)
        Me.chkChangeWo.TabIndex = 3
        Me.chkChangeWo.Text = "原工單"
        Me.chkChangeWo.UseVisualStyleBackColor = True
        '
        'btnFindChangeReWo
        '
        Me.btnFindChangeReWo.BackgroundImage = CType(resources.GetObject("btnFindChangeReWo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindChangeReWo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindChangeReWo.ImageIndex = 4
        Me.btnFindChangeReWo.Location = New System.Drawing.Point(246, 5)
        Me.btnFindChangeReWo.Name = "btnFindChangeReWo"
        Me.btnFindChangeReWo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindChangeReWo.TabIndex = 2
        Me.btnFindChangeReWo.UseVisualStyleBackColor = True
        '
        'txtChangeReWo
        '
        Me.txtChangeReWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtChangeReWo.Location = New System.Drawing.Point(81, 5)
        Me.txtChangeReWo.Name = "txtChangeReWo"
        Me.txtChangeReWo.Size = New System.Drawing.Size(159, 22)
        Me.txtChangeReWo.TabIndex = 1
        '
        'chkChangeReWo
        '
        Me.chkChangeReWo.AutoSize = True
        Me.chkChangeReWo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkChangeReWo.Location = New System.Drawing.Point(3, 8)
        Me.chkChangeReWo.Name = "chkChangeReWo"
        Me.chkChangeReWo.Size = New System.Drawing.Size(72, 16)
        Me.chkChangeReWo.TabIndex = 0
        Me.chkChangeReWo.Text = "重工工單"
        Me.chkChangeReWo.UseVisualStyleBackColor = True
        '
        'tbpReWork
        '
        Me.tbpReWork.Controls.Add(Me.TableLayoutPanel2)
        Me.tbpReWork.Location = New System.Drawing.Point(4, 21)
        Me.tbpReWork.Name = "tbpReWork"
        Me.tbpReWork.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpReWork.Size = New System.Drawing.Size(670, 472)
        Me.tbpReWork.TabIndex = 1
        Me.tbpReWork.Text = "重工信息"
        Me.tbpReWork.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.dgvReWork, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(664, 466)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'dgvReWork
        '
        Me.dgvReWork.AllowUserToAddRows = False
        Me.dgvReWork.AllowUserToDeleteRows = False
        Me.dgvReWork.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvReWork.ColumnHeadersHeight = 20
        Me.dgvReWork.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvReWork.Location = New System.Drawing.Point(3, 93)
        Me.dgvReWork.Name = "dgvReWork"
        Me.dgvReWork.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvReWork.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvReWork.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvReWork.RowTemplate.Height = 20
        Me.dgvReWork.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvReWork.Size = New System.Drawing.Size(658, 370)
        Me.dgvReWork.TabIndex = 36
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cboReNewRoute)
        Me.Panel2.Controls.Add(Me.chkReNewRoute)
        Me.Panel2.Controls.Add(Me.cboReOldRoute)
        Me.Panel2.Controls.Add(Me.chkReOldRoute)
        Me.Panel2.Controls.Add(Me.dtReEnd)
        Me.Panel2.Controls.Add(Me.dtReBegin)
        Me.Panel2.Controls.Add(Me.chkReTime)
        Me.Panel2.Controls.Add(Me.btnFindReOp)
        Me.Panel2.Controls.Add(Me.txtReOp)
        Me.Panel2.Controls.Add(Me.chkReOp)
        Me.Panel2.Controls.Add(Me.btnFindReWo)
        Me.Panel2.Controls.Add(Me.txtReWo)
        Me.Panel2.Controls.Add(Me.chkReWo)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(658, 84)
        Me.Panel2.TabIndex = 0
        '
        'cboReNewRoute
        '
        Me.cboReNewRoute.FormattingEnabled = True
        Me.cboReNewRoute.Location = New System.Drawing.Point(496, 6)
        Me.cboReNewRoute.Name = "cboReNewRoute"
        Me.cboReNewRoute.Size = New System.Drawing.Size(159, 20)
        Me.cboReNewRoute.TabIndex = 4
        '
        'chkReNewRoute
        '
        Me.chkReNewRoute.AutoSize = True
        Me.chkReNewRoute.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReNewRoute.Location = New System.Drawing.Point(406, 8)
        Me.chkReNewRoute.Name = "chkReNewRoute"
        Me.chkReNewRoute.Size = New System.Drawing.Size(84, 16)
        Me.chkReNewRoute.TabIndex = 3
        Me.chkReNewRoute.Text = "返回工藝別"
        Me.chkReNewRoute.UseVisualStyleBackColor = True
        '
        'cboReOldRoute
        '
        Me.cboReOldRoute.FormattingEnabled = True
        Me.cboReOldRoute.Location = New System.Drawing.Point(81, 61)
        Me.cboReOldRoute.Name = "cboReOldRoute"
        Me.cboReOldRoute.Size = New System.Drawing.Size(159, 20)
        Me.cboReOldRoute.TabIndex = 9
        '
        'chkReOldRoute
        '
        Me.chkReOldRoute.AutoSize = True
        Me.chkReOldRoute.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReOldRoute.Location = New System.Drawing.Point(3, 63)
        Me.chkReOldRoute.Name = "chkReOldRoute"
        Me.chkReOldRoute.Size = New System.Drawing.Size(72, 16)
        Me.chkReOldRoute.TabIndex = 8
        Me.chkReOldRoute.Text = "原工藝別"
        Me.chkReOldRoute.UseVisualStyleBackColor = True
        '
        'dtReEnd
        '
        Me.dtReEnd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtReEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtReEnd.Location = New System.Drawing.Point(496, 60)
        Me.dtReEnd.Name = "dtReEnd"
        Me.dtReEnd.Size = New System.Drawing.Size(159, 22)
        Me.dtReEnd.TabIndex = 12
        '
        'dtReBegin
        '
        Me.dtReBegin.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtReBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtReBegin.Location = New System.Drawing.Point(496, 33)
        Me.dtReBegin.Name = "dtReBegin"
        Me.dtReBegin.Size = New System.Drawing.Size(159, 22)
        Me.dtReBegin.TabIndex = 11
        '
        'chkReTime
        '
        Me.chkReTime.AutoSize = True
        Me.chkReTime.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReTime.Checked = True
        Me.chkReTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReTime.Location = New System.Drawing.Point(418, 36)
        Me.chkReTime.Name = "chkReTime"
        Me.chkReTime.Size = New System.Drawing.Size(72, 16)
        Me.chkReTime.TabIndex = 10
        Me.chkReTime.Text = "過帳時間"
        Me.chkReTime.UseVisualStyleBackColor = True
        '
        'btnFindReOp
        '
        Me.btnFindReOp.BackgroundImage = CType(resources.GetObject("btnFindReOp.BackgroundImage"), System.Drawing.Image)
        Me.btnFindReOp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindReOp.ImageIndex = 4
        Me.btnFindReOp.Location = New System.Drawing.Point(246, 33)
        Me.btnFindReOp.Name = "btnFindReOp"
        Me.btnFindReOp.Size = New System.Drawing.Size(23, 23)
        Me.btnFindReOp.TabIndex = 7
        Me.btnFindReOp.UseVisualStyleBackColor = True
        '
        'txtReOp
        '
        Me.txtReOp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtReOp.Location = New System.Drawing.Point(81, 33)
        Me.txtReOp.Name = "txtReOp"
        Me.txtReOp.Size = New System.Drawing.Size(159, 22)
        Me.txtReOp.TabIndex = 6
        '
        'chkReOp
        '
        Me.chkReOp.AutoSize = True
        Me.chkReOp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReOp.Location = New System.Drawing.Point(15, 36)
        Me.chkReOp.Name = "chkReOp"
        Me.chkReOp.Size = New System.Drawing.Size(60, 16)
        Me.chkReOp.TabIndex = 5
        Me.chkReOp.Text = "作業員"
        Me.chkReOp.UseVisualStyleBackColor = True
        '
        'btnFindReWo
        '
        Me.btnFindReWo.BackgroundImage = CType(resources.GetObject("btnFindReWo.BackgroundImage"), System.Drawing.Image)
        Me.btnFindReWo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindReWo.ImageIndex = 4
        Me.btnFindReWo.Location = New System.Drawing.Point(246, 5)
        Me.btnFindReWo.Name = "btnFindReWo"
        Me.btnFindReWo.Size = New System.Drawing.Size(23, 23)
        Me.btnFindReWo.TabIndex = 2
        Me.btnFindReWo.UseVisualStyleBackColor = True
        '
        'txtReWo
        '
        Me.txtReWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtReWo.Location = New System.Drawing.Point(81, 5)
        Me.txtReWo.Name = "txtReWo"
        Me.txtReWo.Size = New System.Drawing.Size(159, 22)
        Me.txtReWo.TabIndex = 1
        '
        'chkReWo
        '
        Me.chkReWo.AutoSize = True
        Me.chkReWo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReWo.Location = New System.Drawing.Point(3, 8)
        Me.chkReWo.Name = "chkReWo"
        Me.chkReWo.Size = New System.Drawing.Size(72, 16)
        Me.chkReWo.TabIndex = 0
        Me.chkReWo.Text = "工單編號"
        Me.chkReWo.UseVisualStyleBackColor = True
        '
        'L006
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(678, 554)
        Me.Controls.Add(Me.tbResult)
        Me.Name = "L006"
        Me.Text = "L006 重工信息查詢"
        Me.Controls.SetChildIndex(Me.tbResult, 0)
        Me.tbResult.ResumeLayout(False)
        Me.tbpChange.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tbpReWork.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.dgvReWork, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbResult As System.Windows.Forms.TabControl
    Friend WithEvents tbpChange As System.Windows.Forms.TabPage
    Friend WithEvents tbpReWork As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents dgvChange As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnFindChangeWo As System.Windows.Forms.Button
    Friend WithEvents txtChangeWo As System.Windows.Forms.TextBox
    Friend WithEvents chkChangeWo As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindChangeReWo As System.Windows.Forms.Button
    Friend WithEvents txtChangeReWo As System.Windows.Forms.TextBox
    Friend WithEvents chkChangeReWo As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindChangeOp As System.Windows.Forms.Button
    Friend WithEvents txtChangeOp As System.Windows.Forms.TextBox
    Friend WithEvents chkChangeOp As System.Windows.Forms.CheckBox
    Friend WithEvents dtChangeEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtChangeBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkChangeTime As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents dgvReWork As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dtReEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtReBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkReTime As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindReOp As System.Windows.Forms.Button
    Friend WithEvents txtReOp As System.Windows.Forms.TextBox
    Friend WithEvents chkReOp As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindReWo As System.Windows.Forms.Button
    Friend WithEvents txtReWo As System.Windows.Forms.TextBox
    Friend WithEvents chkReWo As System.Windows.Forms.CheckBox
    Friend WithEvents cboReOldRoute As System.Windows.Forms.ComboBox
    Friend WithEvents chkReOldRoute As System.Windows.Forms.CheckBox
    Friend WithEvents cboReNewRoute As System.Windows.Forms.ComboBox
    Friend WithEvents chkReNewRoute As System.Windows.Forms.CheckBox
End Class
