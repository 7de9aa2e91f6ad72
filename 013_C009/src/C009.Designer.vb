<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C009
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C009))
        Me.btnFindC002 = New System.Windows.Forms.Button()
        Me.txtC003 = New System.Windows.Forms.TextBox()
        Me.lblC003 = New System.Windows.Forms.Label()
        Me.lblC002 = New System.Windows.Forms.Label()
        Me.txtC002 = New System.Windows.Forms.TextBox()
        Me.lblC005 = New System.Windows.Forms.Label()
        Me.txtC004 = New System.Windows.Forms.TextBox()
        Me.lblC004 = New System.Windows.Forms.Label()
        Me.txtC005 = New System.Windows.Forms.TextBox()
        Me.lblC006 = New System.Windows.Forms.Label()
        Me.txtC006 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lstResult = New System.Windows.Forms.ListView()
        Me.lstC1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstC6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lstImport = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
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
        'btnFindC002
        '
        Me.btnFindC002.BackgroundImage = CType(resources.GetObject("btnFindC002.BackgroundImage"), System.Drawing.Image)
        Me.btnFindC002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFindC002.ImageIndex = 4
        Me.btnFindC002.Location = New System.Drawing.Point(272, 3)
        Me.btnFindC002.Name = "btnFindC002"
        Me.btnFindC002.Size = New System.Drawing.Size(23, 23)
        Me.btnFindC002.TabIndex = 1
        Me.btnFindC002.UseVisualStyleBackColor = True
        '
        'txtC003
        '
        Me.txtC003.Location = New System.Drawing.Point(359, 3)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(212, 22)
        Me.txtC003.TabIndex = 2
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(324, 8)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(29, 12)
        Me.lblC003.TabIndex = 19
        Me.lblC003.Text = "名稱"
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(27, 8)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(29, 12)
        Me.lblC002.TabIndex = 18
        Me.lblC002.Text = "編號"
        '
        'txtC002
        '
        Me.txtC002.Location = New System.Drawing.Point(62, 3)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(204, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC005
        '
        Me.lblC005.AutoSize = True
        Me.lblC005.Location = New System.Drawing.Point(324, 36)
        Me.lblC005.Name = "lblC005"
        Me.lblC005.Size = New System.Drawing.Size(29, 12)
        Me.lblC005.TabIndex = 21
        Me.lblC005.Text = "規格"
        '
        'txtC004
        '
        Me.txtC004.Location = New System.Drawing.Point(62, 31)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.Size = New System.Drawing.Size(204, 22)
        Me.txtC004.TabIndex = 3
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(3, 36)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(53, 12)
        Me.lblC004.TabIndex = 23
        Me.lblC004.Text = "封裝方式"
        '
        'txtC005
        '
        Me.txtC005.Location = New System.Drawing.Point(359, 31)
        Me.txtC005.Name = "txtC005"
        Me.txtC005.Size = New System.Drawing.Size(212, 22)
        Me.txtC005.TabIndex = 4
        '
        'lblC006
        '
        Me.lblC006.AutoSize = True
        Me.lblC006.Location = New System.Drawing.Point(27, 59)
        Me.lblC006.Name = "lblC006"
        Me.lblC006.Size = New System.Drawing.Size(29, 12)
        Me.lblC006.TabIndex = 25
        Me.lblC006.Text = "備註"
        '
        'txtC006
        '
        Me.txtC006.Location = New System.Drawing.Point(62, 59)
        Me.txtC006.Multiline = True
        Me.txtC006.Name = "txtC006"
        Me.txtC006.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC006.Size = New System.Drawing.Size(204, 57)
        Me.txtC006.TabIndex = 5
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 127)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(574, 289)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(566, 264)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "內容"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstC1, Me.lstC2, Me.lstC3, Me.lstC4, Me.lstC5, Me.lstC6})
        Me.lstResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(3, 3)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(560, 258)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 0
        Me.lstResult.UseCompatibleStateImageBehavior = False
        Me.lstResult.View = System.Windows.Forms.View.Details
        '
        'lstC1
        '
        Me.lstC1.Text = "序號"
        Me.lstC1.Width = 45
        '
        'lstC2
        '
        Me.lstC2.Text = "編號"
        Me.lstC2.Width = 150
        '
        'lstC3
        '
        Me.lstC3.Text = "名稱"
        Me.lstC3.Width = 150
        '
        'lstC4
        '
        Me.lstC4.Text = "封裝方式"
        Me.lstC4.Width = 150
        '
        'lstC5
        '
        Me.lstC5.Text = "規格"
        Me.lstC5.Width = 150
        '
        'lstC6
        '
        Me.lstC6.Text = "備註"
        Me.lstC6.Width = 200
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lstImport)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(566, 253)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "匯入資料"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lstImport
        '
        Me.lstImport.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstImport.FullRowSelect = True
        Me.lstImport.GridLines = True
        Me.lstImport.Location = New System.Drawing.Point(3, 3)
        Me.lstImport.Name = "lstImport"
        Me.lstImport.Size = New System.Drawing.Size(560, 247)
        Me.lstImport.SmallImageList = Me.imgLst
        Me.lstImport.TabIndex = 1
        Me.lstImport.UseCompatibleStateImageBehavior = False
        Me.lstImport.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "序號"
        Me.ColumnHeader1.Width = 45
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "編號"
        Me.ColumnHeader2.Width = 177
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "說明"
        Me.ColumnHeader3.Width = 332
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 124.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(580, 419)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtC003)
        Me.Panel1.Controls.Add(Me.lblC006)
        Me.Panel1.Controls.Add(Me.txtC002)
        Me.Panel1.Controls.Add(Me.txtC006)
        Me.Panel1.Controls.Add(Me.lblC002)
        Me.Panel1.Controls.Add(Me.lblC004)
        Me.Panel1.Controls.Add(Me.lblC003)
        Me.Panel1.Controls.Add(Me.txtC005)
        Me.Panel1.Controls.Add(Me.btnFindC002)
        Me.Panel1.Controls.Add(Me.lblC005)
        Me.Panel1.Controls.Add(Me.txtC004)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(574, 118)
        Me.Panel1.TabIndex = 0
        '
        'C009
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(580, 476)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "C009"
        Me.Text = "C009 料號設置"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnFindC002 As System.Windows.Forms.Button
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC005 As System.Windows.Forms.Label
    Friend WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents txtC005 As System.Windows.Forms.TextBox
    Friend WithEvents lblC006 As System.Windows.Forms.Label
    Friend WithEvents txtC006 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstC1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lstImport As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
