''' <summary>
''' The main window: the menu tree of gLoadMenuData; an entry (node Tag "2") opens its screen.
''' </summary>
Public Class frmMain
    Inherits Form
    Friend WithEvents tvwMenu As New TreeView With {.Dock = DockStyle.Fill}

    Public Sub New()
        Me.Text = Application.ProductName & " - " & clsPublic.gUserLoginInfo.UserName
        Me.ClientSize = New Size(320, 560)
        Me.Controls.Add(tvwMenu)
        Call New clsLoadDataItems().gLoadMenuData(tvwMenu)
        tvwMenu.ExpandAll()
    End Sub

    Private Sub tvwMenu_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvwMenu.NodeMouseDoubleClick
        If e.Node.Tag & "" <> "2" Then Exit Sub
        Try
            gOpenMenuForm(e.Node.Name)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, e.Node.Text)
        End Try
    End Sub
End Class
