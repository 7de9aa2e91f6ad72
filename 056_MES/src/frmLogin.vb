''' <summary>
''' The login dialog: user and password, checked by gLogin.
''' </summary>
Public Class frmLogin
    Inherits Form
    Friend WithEvents txtUser As New TextBox
    Friend WithEvents txtPwd As New TextBox With {.UseSystemPasswordChar = True}
    Friend WithEvents btnOK As New Button With {.Text = "登錄"}
    ''' <summary>
    ''' btnCancel's DialogResult closes the dialog with Cancel without any handler. btnOK has none,
    ''' so the form stays open until btnOK_Click sets OK after gLogin accepts the user.
    ''' </summary>
    Friend WithEvents btnCancel As New Button With {.Text = "取消", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "用戶登錄"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(280, 120)
        Dim lblUser As New Label With {.Text = "用戶名:", .AutoSize = True, .Location = New Point(16, 19)}
        Dim lblPwd As New Label With {.Text = "密碼:", .AutoSize = True, .Location = New Point(16, 51)}
        txtUser.SetBounds(90, 16, 170, 22)
        txtPwd.SetBounds(90, 48, 170, 22)
        btnOK.SetBounds(90, 82, 80, 26)
        btnCancel.SetBounds(180, 82, 80, 26)
        ' Enter runs btnOK_Click. Esc closes the dialog with Cancel, which Main takes as quitting
        ' before the main window opens.
        Me.AcceptButton = btnOK : Me.CancelButton = btnCancel
        Me.Controls.AddRange(New Control() {lblUser, txtUser, lblPwd, txtPwd, btnOK, btnCancel})
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim strMsg As String = gLogin(txtUser.Text, txtPwd.Text)
        If strMsg <> "" Then
            MsgBox(strMsg, MsgBoxStyle.Exclamation, Me.Text)
            ' On a failed login, the user name is kept and the whole password is selected so that
            ' typing replaces it.
            txtPwd.Focus() : txtPwd.SelectAll()
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class
