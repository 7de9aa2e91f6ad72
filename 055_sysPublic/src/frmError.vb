''' <summary>
''' An error viewer that closes on double-click or Escape and, on load, resizes the error text box
''' from the form size and the positions of its controls.
''' </summary>
Public Class frmError
    Private Sub frmError_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Also handling txtErr.KeyDown lets Escape work while the text box has focus.
    ''' </summary>
    Private Sub frmError_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, txtErr.KeyDown
        ' 如果是 ESC 鍵
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
    Private Sub frmError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim m, Y As Double
            ' For example, width 500, lblErr.Left 60 and picError.Left 10 give 380.
            m = Me.Width - lblErr.Left - picError.Left - 50
            ' The height is the form height, minus twice the box's top offset, plus 50.
            Y = Me.Height - (2 * txtErr.Top) + 50
            txtErr.Width = m
            txtErr.Height = Y
        Catch ex As Exception
        End Try
    End Sub
End Class
