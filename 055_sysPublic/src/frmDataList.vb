''' <summary>
''' A read-only grid viewer: it adjusts the inherited toolbar so only Export and Exit stay useful,
''' and exports the grid to Excel when there are rows to export. Escape in the grid closes the form.
''' On load the status bar shows the row count, and each row header is painted with its one-based
''' row number.
''' </summary>
Public Class frmDataList

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        ' The base setup runs first, so these settings win over whatever it enabled.
        Me.tlAddNew.Enabled = False
        Me.tlRefresh.Enabled = False
        Me.tlExport.Enabled = True
    End Sub


    Protected Overrides Sub tlExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With an empty grid it returns before any clsPublic object is created.
        If dgView.Rows.Count = 0 Then Exit Sub
        Try
            Dim oPublic As New clsPublic
            oPublic.gExportDataGridViewToExcel(dgView, True)
        Catch ex As Exception
            ' Export errors are shown in a dialog titled with the form caption and are not
            ' rethrown.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub frmDataList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            sbVer.Image = Nothing
            ' The count is read only once, at load, so rows added later don't change it; for
            ' example, 12 rows gives "Count:[12]".
            sbVer.Text = "Count:[" & dgView.Rows.Count().ToString & "]"
        Catch ex As Exception

        End Try
    End Sub
 
    Private Sub dgView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgView.KeyDown
        ' 如果是 ESC 鍵
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape goes through the Exit handler, so it closes the form the same way.
                Call tlExit_Click(sender, e)
        End Select
    End Sub


    '/// <summary>
    '/// ROW Index
    '/// </summary>
    '/// <param name="sender"></param>
    '/// <param name="e"></param>
    Private Sub dgView_RowPostPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgView.RowPostPaint
        Try
            Dim i As Rectangle
            ' The header area minus 4 pixels leaves a small right margin for the number.
            i = New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, sender.RowHeadersWidth - 4, e.RowBounds.Height)
            ' RowIndex is zero-based, so the first row shows 1. The number is right-aligned and
            ' vertically centred in the header font and colour.
            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), sender.RowHeadersDefaultCellStyle.Font, i, sender.RowHeadersDefaultCellStyle.ForeColor, System.Windows.Forms.TextFormatFlags.VerticalCenter Or System.Windows.Forms.TextFormatFlags.Right)
        Catch ex As Exception

        End Try
    End Sub
End Class
