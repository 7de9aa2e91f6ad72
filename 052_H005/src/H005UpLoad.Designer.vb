<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class H005UpLoad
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(H005UpLoad))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtC003 = New System.Windows.Forms.TextBox
        Me.lblC003 = New System.Windows.Forms.Label
        Me.txtC002 = New System.Windows.Forms.TextBox
        Me.lblC002 = New System.Windows.Forms.Label
        Me.txtC004 = New System.Windows.Forms.TextBox
        Me.lblC004 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lstResult = New System.Windows.Forms.ListView
        Me.lstC1 = New System.Windows.Forms.ColumnHeader
        Me.lstC2 = New System.Windows.Forms.ColumnHeader
        Me.lstC3 = New System.Windows.Forms.ColumnHeader
        Me.lstC4 = New System.Windows.Forms.ColumnHeader
        Me.lstC5 = New System.Windows.Forms.ColumnHeader
        Me.lstC6 = New System.Windows.Forms.ColumnHeader
        Me.lstC7 = New System.Windows.Forms.ColumnHeader
        Me.lstC8 = New System.Windows.Forms.ColumnHeader
        Me.lstC9 = New System.Windows.Forms.ColumnHeader
        Me.lstBox = New System.Windows.Forms.ListBox
        Me.timerUpload = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtC003)
        Me.Panel1.Controls.Add(Me.lblC003)
        Me.Panel1.Controls.Add(Me.txtC002)
        Me.Panel1.Controls.Add(Me.lblC002)
        Me.Panel1.Controls.Add(Me.txtC004)
        Me.Panel1.Controls.Add(Me.lblC004)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(767, 34)
        Me.Panel1.TabIndex = 12
        '
        'txtC003
        '
        Me.txtC003.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC003.Enabled = False
        Me.txtC003.Location = New System.Drawing.Point(574, 6)
        Me.txtC003.Name = "txtC003"
        Me.txtC003.ReadOnly = True
        Me.txtC003.Size = New System.Drawing.Size(135, 22)
        Me.txtC003.TabIndex = 11
        Me.txtC003.TabStop = False
        '
        'lblC003
        '
        Me.lblC003.AutoSize = True
        Me.lblC003.Location = New System.Drawing.Point(539, 11)
        Me.lblC003.Name = "lblC003"
        Me.lblC003.Size = New System.Drawing.Size(29, 12)
        Me.lblC003.TabIndex = 10
        Me.lblC003.Text = "工單"
        '
        'txtC002
        '
        Me.txtC002.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC002.Enabled = False
        Me.txtC002.Location = New System.Drawing.Point(375, 6)
        Me.txtC002.Name = "txtC002"
        Me.txtC002.ReadOnly = True
        Me.txtC002.Size = New System.Drawing.Size(158, 22)
        Me.txtC002.TabIndex = 9
        Me.txtC002.TabStop = False
        '
        'lblC002
        '
        Me.lblC002.AutoSize = True
        Me.lblC002.Location = New System.Drawing.Point(328, 11)
        Me.lblC002.Name = "lblC002"
        Me.lblC002.Size = New System.Drawing.Size(41, 12)
        Me.lblC002.TabIndex = 8
        Me.lblC002.Text = "料棧表"
        '
        'txtC004
        '
        Me.txtC004.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtC004.Enabled = False
        Me.txtC004.Location = New System.Drawing.Point(207, 6)
        Me.txtC004.Name = "txtC004"
        Me.txtC004.ReadOnly = True
        Me.txtC004.Size = New System.Drawing.Size(115, 22)
        Me.txtC004.TabIndex = 7
        Me.txtC004.TabStop = False
        '
        'lblC004
        '
        Me.lblC004.AutoSize = True
        Me.lblC004.Location = New System.Drawing.Point(172, 11)
        Me.lblC004.Name = "lblC004"
        Me.lblC004.Size = New System.Drawing.Size(29, 12)
        Me.lblC004.TabIndex = 6
        Me.lblC004.Text = "線別"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 167.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lstResult, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lstBox, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 69)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(767, 305)
        Me.TableLayoutPanel1.TabIndex = 13
        '
        'lstResult
        '
        Me.lstResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lstC1, Me.lstC2, Me.lstC3, Me.lstC4, Me.lstC5, Me.lstC6, Me.lstC7, Me.lstC8, Me.lstC9})
        Me.lstResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstResult.Font = New System.Drawing.Font("PMingLiU", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lstResult.FullRowSelect = True
        Me.lstResult.Location = New System.Drawing.Point(170, 3)
        Me.lstResult.Name = "lstResult"
        Me.lstResult.Size = New System.Drawing.Size(594, 299)
        Me.lstResult.SmallImageList = Me.imgLst
        Me.lstResult.TabIndex = 39
        Me.lstResult.TabStop = False
        Me.lstResult.UseCompatibleStateImageBehavior = False
        Me.lstResult.View = System.Windows.Forms.View.Details
        '
        'lstC1
        '
        Me.lstC1.Text = "序號"
        '
        'lstC2
        '
        Me.lstC2.Text = "插槽編號"
        Me.lstC2.Width = 85
        '
        'lstC3
        '
        Me.lstC3.Text = "料盤編號"
        Me.lstC3.Width = 240
        '
        'lstC4
        '
        Me.lstC4.Text = "料號"
        Me.lstC4.Width = 240
        '
        'lstC5
        '
        Me.lstC5.Text = "作業員"
        Me.lstC5.Width = 140
        '
        'lstC6
        '
        Me.lstC6.Text = "上料時間"
        Me.lstC6.Width = 180
        '
        'lstC7
        '
        Me.lstC7.Text = "Slot_ID"
        Me.lstC7.Width = 0
        '
        'lstC8
        '
        Me.lstC8.Text = "Tray_ID"
        Me.lstC8.Width = 0
        '
        'lstC9
        '
        Me.lstC9.Text = "Operater_ID"
        Me.lstC9.Width = 0
        '
        'lstBox
        '
        Me.lstBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstBox.Font = New System.Drawing.Font("PMingLiU", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lstBox.ForeColor = System.Drawing.Color.Red
        Me.lstBox.FormattingEnabled = True
        Me.lstBox.IntegralHeight = False
        Me.lstBox.ItemHeight = 15
        Me.lstBox.Location = New System.Drawing.Point(3, 3)
        Me.lstBox.Name = "lstBox"
        Me.lstBox.Size = New System.Drawing.Size(161, 299)
        Me.lstBox.TabIndex = 0
        Me.lstBox.TabStop = False
        '
        'timerUpload
        '
        Me.timerUpload.Interval = 1000
        '
        'H005UpLoad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(767, 396)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "H005UpLoad"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "上料作業"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtC003 As System.Windows.Forms.TextBox
    Friend WithEvents lblC003 As System.Windows.Forms.Label
    Public WithEvents txtC002 As System.Windows.Forms.TextBox
    Friend WithEvents lblC002 As System.Windows.Forms.Label
    Public WithEvents txtC004 As System.Windows.Forms.TextBox
    Friend WithEvents lblC004 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lstBox As System.Windows.Forms.ListBox
    Friend WithEvents lstResult As System.Windows.Forms.ListView
    Friend WithEvents lstC1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstC9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents timerUpload As System.Windows.Forms.Timer
End Class
