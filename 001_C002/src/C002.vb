' Maintains one table's records through a tree view on a shared base form, whose overridable hooks
' this class fills in for init, add, modify, save, delete and refresh. Refresh loads rows from a
' view into tvwResult as root nodes keyed by c001, and each node's Tag packs c001, c002, c003 and
' c004 joined by Chr(176). Selecting a node unpacks that Tag into the edit boxes and stores c001
' in tvwResult.Tag, which the save and tree-update code read later. Saves and deletes call stored
' procedures and succeed only when the output @RETURN text is exactly "OK".
Imports System.Data.SqlClient
Public Class C002
    Inherits sysPublic.frmBaseForm
    Private fSysSet As New sysPublic.clsPublic
    ''' <summary>
    ''' Rewrites the node whose key is tvwResult.Tag from the edit boxes, so that key must already
    ''' exist in the tree. For example, key 7, code "A1", name "Box" and a checked box give Text "A1
    ''' Box", image 3 and Tag "7°A1°Box°0".
    ''' </summary>
    Private Sub fUpdateTvwResultTag()
        With tvwResult
            .Nodes(.Tag.ToString().Trim()).Text = txtC002.Text.Trim() + " " + txtC003.Text.Trim()
            .Nodes(.Tag.ToString().Trim()).ImageIndex = IIf(chkC004.Checked = True, 3, 0)
            .Nodes(.Tag.ToString().Trim()).Tag = .Tag.ToString().Trim() + Chr(176) + _
                                                 txtC002.Text.Trim() + Chr(176) + _
                                                 txtC003.Text.Trim() + Chr(176) & _
                                                 IIf(chkC004.Checked = True, 0, 1)
        End With

    End Sub
    ''' <summary>
    ''' Node text comes from c002_name, and rows are ordered by c002.
    ''' </summary>
    Private Sub fLoadTvwNodes()
        Dim strSqlCmmnd As String = "select c001,c002,c002_name,c003,c004 from v_t02 order by c002"
        Dim dt As New DataTable
        Dim intC004 As Integer = 0

        Try

            Cursor = Cursors.WaitCursor
            tvwResult.Nodes.Clear()
            fSysSet.gExecuteDT(strSqlCmmnd, dt)

            For i As Integer = 0 To dt.Rows.Count - 1
                ' Appending "" turns a DBNull into an empty string, so Val returns 0 instead of
                ' throwing.
                intC004 = Val(dt.Rows(i)("c004") & "")
                ' Keying by c001 lets later code find the node through Nodes(key). A c004 of 0
                ' shows image 3, the same image a checked chkC004 produces.
                tvwResult.Nodes.Add(dt.Rows(i)("c001").ToString.Trim(), _
                                        dt.Rows(i)("c002_name").ToString().Trim, IIf(intC004 = 0, 3, 0))


                ' The trailing Chr(176) makes Split return five parts with an empty last one. Only
                ' the first four are read on selection.
                tvwResult.Nodes(dt.Rows(i)("c001").ToString.Trim()).Tag = dt.Rows(i)("c001").ToString.Trim + Chr(176) + _
                                                                          dt.Rows(i)("c002").ToString.Trim + Chr(176) + _
                                                                          dt.Rows(i)("c003").ToString.Trim + Chr(176) + _
                                                                          dt.Rows(i)("c004").ToString.Trim + Chr(176)
            Next
            tvwResult.ExpandAll()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            dt = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub
#Region "Base"

    ''' <summary>
    ''' Clears only the edit boxes, so tvwResult.Tag keeps the last selected or saved key.
    ''' </summary>
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        chkC004.Checked = False
    End Sub
    ''' <summary>
    ''' Empties the tree and locks the edit group. Only a refresh fills the tree again.
    ''' </summary>
    Protected Overrides Sub fBaseInit()

        MyBase.fBaseInit()
        tvwResult.Nodes.Clear()
        grpBox.Enabled = False

    End Sub
    Protected Overrides Sub fBasetlAddNewClick()
        MyBase.fBasetlAddNewClick()
        grpBox.Enabled = True
        txtC002.Focus()
    End Sub
    Protected Overrides Sub fBasetlModifyClick()
        MyBase.fBasetlModifyClick()
        grpBox.Enabled = True
        txtC002.Focus()
    End Sub
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        ' Reloads the tree after the base refresh runs.
        fLoadTvwNodes()
    End Sub
    ''' <summary>
    ''' Checks the code box first and then the name box. The first empty one gets a status message
    ''' and focus, and the method returns False.
    ''' </summary>
    Protected Overrides Function fBaseBlnSaveData() As Boolean
        If "" = txtC002.Text.Trim() Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim() & "!"
            txtC002.Focus()
            Return False
        End If
        If "" = txtC003.Text.Trim() Then
            sbInfo.Text = "請輸入" & lblC003.Text.Trim() & "!"
            txtC003.Focus()
            Return False
        End If
        Return True
    End Function
    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        ' The connection string comes from shared settings in sysPublic.
        Dim clsConn As New SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim mySqlCmd As New SqlCommand

        Try
            clsConn.Open()
            If blnAddNew Then
                mySqlCmd.CommandText = "usp_InsertTbl002"
            Else
                mySqlCmd.CommandText = "usp_UpdateTbl002"
            End If
            mySqlCmd.CommandType = CommandType.StoredProcedure
            mySqlCmd.Connection = clsConn
            mySqlCmd.Parameters.Clear()
            Dim sc001 As New SqlParameter
            
            ' An update identifies the record by the c001 held in tvwResult.Tag. Val of Tag & ""
            ' gives 0 when Tag is Nothing.
            If Not blnAddNew Then
                sc001 = mySqlCmd.Parameters.Add("@c001", SqlDbType.Int)
                sc001.Direction = ParameterDirection.Input
                sc001.Value = Val(tvwResult.Tag & "")
            End If

            Dim sc002 As SqlParameter = mySqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 20)
            sc002.Direction = ParameterDirection.Input
            sc002.Value = txtC002.Text.Trim()

            Dim sc003 As SqlParameter = mySqlCmd.Parameters.Add("@c003", SqlDbType.NVarChar, 50)
            sc003.Direction = ParameterDirection.Input
            sc003.Value = txtC003.Text.Trim()

            Dim sc004 As SqlParameter = mySqlCmd.Parameters.Add("@c004", SqlDbType.NChar, 1)
            sc004.Direction = ParameterDirection.Input
            ' The checkbox is inverted: checked sends "0", which matches the load and select code.
            sc004.Value = IIf(chkC004.Checked = True, "0", "1")

            Dim sc005 As SqlParameter = mySqlCmd.Parameters.Add("@c005", SqlDbType.Int)
            sc005.Direction = ParameterDirection.Input
            sc005.Value = sysPublic.clsPublic.gUserLoginInfo.UserID

            ' On insert, @c001 is added last as an output. The procedure fills it with the new
            ' key, which is then stored in tvwResult.Tag.
            If blnAddNew Then
                sc001 = mySqlCmd.Parameters.Add("@c001", SqlDbType.Int)
                sc001.Direction = ParameterDirection.Output
            End If

            Dim scReturn As SqlParameter = mySqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            scReturn.Direction = ParameterDirection.Output
            mySqlCmd.ExecuteNonQuery()

            If blnAddNew Then
                tvwResult.Tag = Val(sc001.Value & "")
            End If

            sbInfo.Text = scReturn.Value.ToString().Trim()
            clsConn.Close()
            clsConn = Nothing
            ' Any text other than "OK" stays in the status bar as the message shown to the user.
            Return IIf(sbInfo.Text.Trim() = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim()
            Return False
        Finally
            ' On success clsConn is already Nothing, so only the exception path closes it here.
            If clsConn IsNot Nothing Then clsConn.Close()
            mySqlCmd.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Deletes by the code in txtC002, not by c001.
    ''' </summary>
    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim clsConn As New SqlConnection(sysPublic.clsPublic.gStrConn.StrCnn)
        Dim mySqlCmd As New SqlCommand("usp_DeleteTbl002", clsConn)
        Try
            clsConn.Open()
            mySqlCmd.CommandType = CommandType.StoredProcedure
            mySqlCmd.Parameters.Clear()

            Dim sc002 As SqlParameter = mySqlCmd.Parameters.Add("@c002", SqlDbType.NVarChar, 20)
            sc002.Direction = ParameterDirection.Input
            sc002.Value = txtC002.Text.Trim()
            Dim scReturn As SqlParameter = mySqlCmd.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            scReturn.Direction = ParameterDirection.Output

            mySqlCmd.ExecuteNonQuery()
            sbInfo.Text = scReturn.Value.ToString().Trim()
            clsConn.Close()
            clsConn = Nothing
            Return IIf(sbInfo.Text.Trim() = "OK", True, False)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim()
            Return False
        Finally
            If clsConn IsNot Nothing Then clsConn.Close()
            mySqlCmd.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Adds a node keyed by the c001 the insert returned, then fUpdateTvwResultTag fills its text,
    ''' image and Tag. Focus goes back to the code box, ready for another entry.
    ''' </summary>
    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        tvwResult.Nodes.Add(tvwResult.Tag.ToString().Trim(), txtC002.Text.Trim() + " " + txtC003.Text.Trim(), IIf(chkC004.Checked = True, 3, 0))
        fUpdateTvwResultTag()
        fBaseClearItems()
        txtC002.Focus()
    End Sub
    ''' <summary>
    ''' Resetting sbNote to "Note" ends the edit mode that AfterSelect checks, so selecting a node
    ''' loads its data again.
    ''' </summary>
    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        fUpdateTvwResultTag()
        fBaseClearItems()
        fBaseInitToolBar()
        grpBox.Enabled = False
        sbNote.Text = "Note"
        sbInfo.Text = ""
    End Sub
    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        sbInfo.Text = ""
        ' Assumes the selected node is the record just deleted.
        tvwResult.Nodes.Remove(tvwResult.SelectedNode)
        fBaseClearItems()
        fBaseInitToolBar()
    End Sub
#End Region
#Region "Items"
    ''' <summary>
    ''' Shared by both text boxes through the late-bound sender. It highlights the box and selects
    ''' all of its text.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter, txtC003.Enter
        sender.backcolor = sysPublic.clsPublic.gColor.GotColor
        sender.SelectionStart = 0
        sender.SelectionLength = sender.Text.Length

    End Sub
    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave, txtC003.Leave
        sender.backcolor = sysPublic.clsPublic.gColor.LostColor
    End Sub
    Private Sub tvwResult_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwResult.AfterSelect
        If 0 = tvwResult.Nodes.Count Then
            Exit Sub
        End If
        ' sbNote equals an add or modify button's text while editing. Skipping here keeps a node
        ' click from overwriting unsaved input.
        If sbNote.Text.Trim() = tlAddNew.Text.Trim() Or sbNote.Text.Trim() = tlModify.Text.Trim() Then
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor
            ' Modify and delete are disabled first and only turned back on after the Tag parses. A
            ' malformed Tag therefore leaves them disabled.
            Me.tlModify.Enabled = False
            Me.tlDel.Enabled = False
            Dim aryRes() As String = tvwResult.SelectedNode.Tag.ToString().Trim().Split(Chr(176))
            tvwResult.Tag = aryRes(0).Trim
            txtC002.Text = aryRes(1).Trim()
            txtC003.Text = aryRes(2).Trim()
            ' A stored c004 of "0" checks the box, mirroring how save maps the box.
            chkC004.Checked = IIf(aryRes(3).Trim() = "0", True, False)
            Me.tlModify.Enabled = True
            Me.tlDel.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Nothing runs on load; only a refresh fills the tree.
    ''' </summary>
    Private Sub C002_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
