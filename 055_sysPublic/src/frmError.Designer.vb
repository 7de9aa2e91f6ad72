<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmError
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmError))
        Me.picError = New System.Windows.Forms.PictureBox()
        Me.lblErr = New System.Windows.Forms.Label()
        Me.txtErr = New System.Windows.Forms.TextBox()
        CType(Me.picError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picError
        '
        Me.picError.Image = CType(resources.GetObject("picError.Image"), System.Drawing.Image)
        Me.picError.Location = New System.Drawing.Point(72, 75)
        Me.picError.Name = "picError"
        Me.picError.Size = New System.Drawing.Size(106, 91)
        Me.picError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picError.TabIndex = 1
        Me.picError.TabStop = False
        '
        'lblErr
        '
        Me.lblErr.AutoSize = True
        Me.lblErr.Font = New System.Drawing.Font("SimSun", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblErr.ForeColor = System.Drawing.Color.White
        Me.lblErr.Location = New System.Drawing.Point(196, 118)
        Me.lblErr.Name = "lblErr"
        Me.lblErr.Size = New System.Drawing.Size(170, 48)
        Me.lblErr.TabIndex = 2
        Me.lblErr.Text = "Error!"
        '
        'txtErr
        '
        Me.txtErr.BackColor = System.Drawing.Color.Red
        Me.txtErr.Font = New System.Drawing.Font("SimSun", 42.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtErr.ForeColor = System.Drawing.Color.Yellow
        Me.txtErr.Location = New System.Drawing.Point(204, 180)
        Me.txtErr.Multiline = True
        Me.txtErr.Name = "txtErr"
        Me.txtErr.ReadOnly = True
        Me.txtErr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtErr.Size = New System.Drawing.Size(303, 104)
        Me.txtErr.TabIndex = 3
        '
        'frmError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Red
        Me.ClientSize = New System.Drawing.Size(540, 312)
        Me.Controls.Add(Me.txtErr)
        Me.Controls.Add(Me.lblErr)
        Me.Controls.Add(Me.picError)
        Me.Font = New System.Drawing.Font("SimSun", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmError"
        Me.Opacity = 0.7R
        Me.Text = "frmError"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.picError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picError As System.Windows.Forms.PictureBox
    Friend WithEvents lblErr As System.Windows.Forms.Label
    Public WithEvents txtErr As System.Windows.Forms.TextBox
End Class
