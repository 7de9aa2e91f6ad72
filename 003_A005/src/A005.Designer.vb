<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A005
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSN = New System.Windows.Forms.Label
        Me.lblRN = New System.Windows.Forms.Label
        Me.txtSN = New System.Windows.Forms.TextBox
        Me.txtRN = New System.Windows.Forms.TextBox
        Me.btnReg = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblSN
        '
        Me.lblSN.AutoSize = True
        Me.lblSN.Location = New System.Drawing.Point(41, 22)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(75, 12)
        Me.lblSN.TabIndex = 0
        Me.lblSN.Text = "Serial Number:"
        '
        'lblRN
        '
        Me.lblRN.AutoSize = True
        Me.lblRN.Location = New System.Drawing.Point(41, 71)
        Me.lblRN.Name = "lblRN"
        Me.lblRN.Size = New System.Drawing.Size(105, 12)
        Me.lblRN.TabIndex = 1
        Me.lblRN.Text = "Registration Number:"
        '
        'txtSN
        '
        Me.txtSN.Location = New System.Drawing.Point(43, 37)
        Me.txtSN.Name = "txtSN"
        Me.txtSN.ReadOnly = True
        Me.txtSN.Size = New System.Drawing.Size(181, 22)
        Me.txtSN.TabIndex = 3
        '
        'txtRN
        '
        Me.txtRN.Location = New System.Drawing.Point(43, 86)
        Me.txtRN.Name = "txtRN"
        Me.txtRN.Size = New System.Drawing.Size(181, 22)
        Me.txtRN.TabIndex = 0
        '
        'btnReg
        '
        Me.btnReg.Location = New System.Drawing.Point(96, 124)
        Me.btnReg.Name = "btnReg"
        Me.btnReg.Size = New System.Drawing.Size(75, 23)
        Me.btnReg.TabIndex = 1
        Me.btnReg.Text = "Register"
        Me.btnReg.UseVisualStyleBackColor = True
        '
        'A005
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(267, 159)
        Me.Controls.Add(Me.btnReg)
        Me.Controls.Add(Me.txtRN)
        Me.Controls.Add(Me.txtSN)
        Me.Controls.Add(Me.lblRN)
        Me.Controls.Add(Me.lblSN)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "A005"
        Me.Text = "A005 軟件註冊"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents lblRN As System.Windows.Forms.Label
    Friend WithEvents txtSN As System.Windows.Forms.TextBox
    Friend WithEvents txtRN As System.Windows.Forms.TextBox
    Friend WithEvents btnReg As System.Windows.Forms.Button
End Class
