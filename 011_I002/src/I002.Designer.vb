<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I002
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(I002))
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.lblC002 = New System.Windows.Forms.Label
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstC1 = New System.Windows.Forms.ColumnHeader
        Me.lstC2 = New System.Windows.Forms.ColumnHeader
        Me.lstC3 = New System.Windows.Forms.ColumnHeader
        Me.lstC4 = New System.Windows.Forms.ColumnHeader
        Me.lstC5 = New System.Windows.Forms.ColumnHeader
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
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
        '
        'txtC003
        '
        Me.txtC003.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC003.Location = New System.Drawing.Point(379, 3)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.Size = New System.Drawing.Size(212, 22)
        Me.txtC003.TabIndex = 1
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Location = New System.Drawing.Point(86, 3)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.Size = New System.Drawing.Size(212, 22)
        Me.txtC002.TabIndex = 0
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(308, 8)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(65, 12)
        Me.lblC003.TabIndex = 45
        Me.lblC003.Text = "原工單條碼"
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(3, 8)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(77, 12)
        Me.lblC002.TabIndex = 44
        Me.lblC002.Text = "重工工單條碼"
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstC1, Me.lstC2, Me.lstC3, Me.lstC4, Me.lstC5})
        Me.lstResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstResult.FullRowSelect = True
        Me.lstResult.GridLines = True
        Me.lstResult.Location = New System.Drawing.Point(3, 3)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(580, 349)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 0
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
        Me.lstC2.Text = "重工工單條碼"
        Me.lstC2.Width = 160
        '
        'lstC3
        '
        Me.lstC3.Text = "重工工單"
        Me.lstC3.Width = 100
        '
        'lstC4
        '
        Me.lstC4.Text = "原工單條碼"
        Me.lstC4.Width = 160
        '
        'lstC5
        '
        Me.lstC5.Text = "原工單編號"
        Me.lstC5.Width = 100
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(594, 380)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstResult)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(586, 355)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "內容"
        Me.TabPage1.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(600, 419)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtC003)
        Me.Panel1.Controls.Add(Me.lblC003)
        Me.Panel1.Controls.Add(Me.txtC002)
        Me.Panel1.Controls.Add(Me.lblC002)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(594, 27)
        Me.Panel1.TabIndex = 0
        '
        'I002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(600, 476)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "I002"
        Me.Text = "I002 重工工單更換條碼"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstC1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
