' Lists online users and their login log in two grids. Online users come from the global temporary
' tables in tempdb whose names start with "##" plus the current database name. Refresh first binds
' both grids to empty column layouts and then loads the users. Double-clicking a user row fills
' the log grid from v_t10 for that user and login day. Export sends both grids to Excel together.
Imports System.Threading

Public Class Z001
    Inherits sysPublic.frmBaseForm

    Private fThread As Threading.Thread
    Private fSysSet As New sysPublic.clsPublic

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()

        tlAddNew.Enabled = False
        tlExport.Enabled = True
    End Sub

    Protected Overrides Sub fBasetlExportClick()
        Try
            ' Upper bound 1 gives two slots, so the online grid and the log grid are exported in
            ' one call.
            Dim arydgv(1) As DataGridView
            arydgv(0) = dgView
            arydgv(1) = dgvList
            fSysSet.gExportDataGridViewToExcel(arydgv, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Layouts are bound before loading, so if no matching temp tables exist, dgView keeps the
    ''' empty columns instead of stale rows.
    ''' </summary>
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        fInitDgvList()
        fInitDgView()
        fLoadDgView()
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    Private Sub fInitDgView()
        Dim strSQL As String
        Dim oDT As DataTable
        ' "top 0" returns no rows, only named columns, so the grid gets headers before any data
        ' arrives.
        strSQL = "select top 0 '' [User Name]," & _
                 "'' [Department Name]," & _
                 "'' [Computer Name]," & _
                 "'' [Computer IP]," & _
                 "'' [Computer MAC]," & _
                 "'' [Login Time]"
        oDT = New DataTable
        fSysSet.gExecuteDT(strSQL, oDT)
        Me.dgView.DataSource = oDT
        Me.dgView.Tag = "在線用戶"
        oDT = Nothing
    End Sub

    Private Sub fInitDgvList()
        Dim strSQL As String
        Dim oDT As DataTable
        strSQL = "select top 0 c002_name [User Name],c005 [Computer Name],c004 [Computer IP],c003 [Computer MAC],c006 [Login Type],c008 [Form Name],c009 [Date Time] from v_t10"
        oDT = New DataTable
        fSysSet.gExecuteDT(strSQL, oDT)
        Me.dgvList.DataSource = oDT
        Me.dgvList.Tag = "用戶登錄日誌"
        oDT = Nothing
    End Sub

    Private Sub fLoadDgView()
        Dim strSQL As String
        Dim oDT As DataTable
        ' The LIKE pattern matches names that start with "##" and the database name.
        strSQL = "select name from tempdb.dbo.sysobjects where [type]='U' and [name] like '##'+db_name()+'%' order by [name]"
        oDT = New DataTable
        fSysSet.gExecuteDT(strSQL, oDT)
        strSQL = ""
        For i As Integer = 0 To oDT.Rows.Count - 1
            ' Closing brackets are doubled so that a table name stays inside its [ ] quoting.
            strSQL = strSQL & "select * from tempdb.dbo.[" & oDT.Rows(i)("name").ToString.Trim.Replace("]", "]]") & "] union all "
        Next
        If strSQL.Trim <> "" Then
            ' Dropping the last 10 characters removes the trailing "union all ", leaving one
            ' space; for tables A and B this gives "select * from tempdb.dbo.[A] union all select
            ' * from tempdb.dbo.[B] ". UNION ALL needs every table to share a column layout.
            strSQL = strSQL.Substring(0, strSQL.Length - 10)
            oDT = New DataTable
            fSysSet.gExecuteDT(strSQL, oDT)
            Me.dgView.DataSource = oDT
        End If
        oDT = Nothing
    End Sub

    Private Sub dgView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgView.DoubleClick
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim strSQL As String
            Dim oDT As DataTable
            ' Column 0 is the user name and column 5 the login time; its first 10 characters
            ' become a LIKE prefix on c009. Text shorter than 10 characters throws, and the empty
            ' Catch leaves dgvList unchanged.
            strSQL = "select c002_name [User Name],c005 [Computer Name],c004 [Computer IP],c003 [Computer MAC],c006 [Login Type],c008 [Form Name],c009 [Date Time] from v_t10 where c002_name=N'" & dgView.CurrentRow.Cells(0).Value.ToString.Trim.Replace("'", "''") & "' and c009 like '" & dgView.CurrentRow.Cells(5).Value.ToString.Substring(0, 10).Replace("'", "''") & "%' order by c009"
            oDT = New DataTable
            fSysSet.gExecuteDT(strSQL, oDT)
            Me.dgvList.DataSource = oDT
            oDT = Nothing
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub dgView_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvList.RowPostPaint, dgView.RowPostPaint
        Try
            ' The rectangle is the row header minus 4 pixels, so the 1-based row number is drawn
            ' right-aligned with a small margin.
            Dim rectR As New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, sender.RowHeadersWidth - 4, e.RowBounds.Height)
            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, sender.RowHeadersDefaultCellStyle.Font, rectR, sender.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        Catch ex As Exception

        End Try
    End Sub

End Class
