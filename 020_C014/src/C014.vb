' Maintains the rows of tbl032 through a tree list and an edit group. Each row has a key c001, a
' name c002 and two HH:mm:ss times c003 and c004. fLoadTvwNodes fills the tree, keying each node
' by c001 and packing the four values into the node's Tag joined by Chr(176). Selecting a node
' unpacks that Tag into the edit controls and keeps the key in tvwResult.Tag. Saves and deletes
' call stored procedures that succeed only when their @RETURN output reads "OK". The matching
' UpdateFormItems override then updates the tree in place instead of reloading it.
Imports sysPublic
Imports sysPublic.clsPublic


Public Class C014
    ''' <summary>
    ''' Used here only for gExecuteDT when the tree is loaded.
    ''' </summary>
    Dim fSysSet As New sysPublic.clsPublic

    Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

#Region "Private Functions"
    ''' <summary>
    ''' Rewrites the caption and packed Tag of the node whose key is held in tvwResult.Tag, so that
    ''' Tag must name a node already in the tree.
    ''' </summary>
    Private Sub fUpdateTvwResultTag()
        With tvwResult
            .Nodes(.Tag.ToString.Trim).Text = txtC002.Text.Trim
            .Nodes(.Tag.ToString.Trim).Tag = .Tag.ToString.Trim & Chr(176) & txtC002.Text.Trim & Chr(176) & Format(dtC003.Value, "HH:mm:ss") & Chr(176) & Format(dtC004.Value, "HH:mm:ss")
        End With
    End Sub

    Private Sub fLoadTvwNodes()
        ' Rows come back sorted by name, so the tree lists nodes alphabetically by c002.
        Dim fSQLStr As String = "select c001,c002,c003,c004 from tbl032 order by c002"
        Dim fWriteDT As New DataTable
        Dim fIntCount As Integer = 0
        Dim iCnt As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            tvwResult.Nodes.Clear()
            ' On any error a message is shown and the tree may stay empty or half filled.
            fSysSet.gExecuteDT(fSQLStr, fWriteDT)

            For iCnt = 0 To fWriteDT.Rows.Count - 1
                With tvwResult
                    .Nodes.Add(fWriteDT.Rows(iCnt).Item("c001").ToString.Trim, fWriteDT.Rows(iCnt).Item("c002").ToString.Trim, 0)
                    ' This Tag ends with a trailing separator, while fUpdateTvwResultTag writes
                    ' none, so a split gives five or four parts; tvwResult_AfterSelect reads only
                    ' indices 0 to 3, which fits both forms.
                    .Nodes(fWriteDT.Rows(iCnt).Item("c001").ToString.Trim).Tag = fWriteDT.Rows(iCnt).Item("c001").ToString.Trim & Chr(176) & fWriteDT.Rows(iCnt).Item("c002").ToString.Trim & Chr(176) & fWriteDT.Rows(iCnt).Item("c003").ToString.Trim & Chr(176) & fWriteDT.Rows(iCnt).Item("c004").ToString.Trim & Chr(176)
                End With
            Next
            tvwResult.ExpandAll()
        Catch ex As Exception 'handle the error 
            MsgBox(ex.Message, vbCritical, "Error")
        Finally
            fWriteDT = Nothing
            Me.Cursor = Cursors.Default

        End Try
    End Sub
#End Region

#Region "Base Fuction"
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        ' Today's date and a time are joined as text and converted back to a Date, so the pickers
        ' default to 08:00:00 and 20:00:00 of the current day.
        dtC003.Value = Today & " " & CDate("08:00:00")
        dtC004.Value = Today & " " & CDate("20:00:00")
    End Sub

    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()
        tvwResult.Nodes.Clear()
        ' The edit group stays locked until add or modify unlocks it.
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
        fLoadTvwNodes()
    End Sub

    Protected Overrides Function fBaseBlnSaveData() As Boolean
        ' Only the name is required; the two times are not checked against each other.
        If "" = txtC002.Text.Trim Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim & "!"
            txtC002.Focus()
            Return False
        End If
        Return True

    End Function

    Protected Overrides Function fBaseSaveData(ByVal blnAddNew As Boolean) As Boolean
        Dim cnnCommand As SqlClient.SqlCommand
        Dim prmReturn As SqlClient.SqlParameter

        Dim cnn As New SqlClient.SqlConnection(gStrConn.StrCnn)
        cnnCommand = New SqlClient.SqlCommand
        Try
            cnn.Open()
            ' Adding inserts a new row; any other save updates the row whose key is in
            ' tvwResult.Tag.
            cnnCommand.CommandText = IIf(blnAddNew = True, "usp_InsertTbl032", "usp_UpdateTbl032")
            cnnCommand.CommandType = CommandType.StoredProcedure
            cnnCommand.Connection = cnn
            cnnCommand.Parameters.Clear()
            Dim prmRetValue As New SqlClient.SqlParameter

            If blnAddNew = False Then
                ' Appending "" turns a Nothing Tag into "", which Val reads as 0; a Tag of "15"
                ' gives 15.
                cnnCommand.Parameters.Add("@c001", SqlDbType.Int).Value = Val(tvwResult.Tag & "")
            End If
            cnnCommand.Parameters.Add("@c002", SqlDbType.NVarChar, 20).Value = txtC002.Text.Trim
            cnnCommand.Parameters.Add("@c003", SqlDbType.NChar, 8).Value = Format(dtC003.Value, "HH:mm:ss")
            cnnCommand.Parameters.Add("@c004", SqlDbType.NChar, 8).Value = Format(dtC004.Value, "HH:mm:ss")
            cnnCommand.Parameters.Add("@c005", SqlDbType.Int).Value = gUserLoginInfo.UserID

            If blnAddNew = True Then
                ' On insert, @c001 comes back as an output holding the key of the new row.
                prmRetValue = cnnCommand.Parameters.Add("@c001", SqlDbType.Int)
                prmRetValue.Direction = ParameterDirection.Output
            End If

            prmReturn = cnnCommand.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmReturn.Direction = ParameterDirection.Output
            cnnCommand.ExecuteNonQuery()
            If blnAddNew = True Then
                ' The new key feeds fBaseSaveAddNewUpdateFormItems, which uses tvwResult.Tag as
                ' the key of the node it adds.
                tvwResult.Tag = Val(prmRetValue.Value & "")
            End If
            sbInfo.Text = prmReturn.Value.ToString.Trim
            cnn.Close()
            cnn = Nothing
            ' Any @RETURN text other than "OK" stays in sbInfo as the message, and the save
            ' reports failure.
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception 'handle the error
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        Finally
            ' After a success cnn is already Nothing, so this close runs only when an exception
            ' skipped the normal close.
            If cnn IsNot Nothing Then cnn.Close()
        End Try
    End Function

    Protected Overrides Function fBaseDeleteData() As Boolean
        Dim cnnCommand As SqlClient.SqlCommand
        Dim prmPara As SqlClient.SqlParameter
        Dim prmReturn As SqlClient.SqlParameter

        Dim cnn As New SqlClient.SqlConnection(gStrConn.StrCnn)
        cnnCommand = New SqlClient.SqlCommand("usp_DeleteTbl032", cnn)
        Try
            cnn.Open()
            cnnCommand.CommandType = CommandType.StoredProcedure
            cnnCommand.Parameters.Clear()

            ' The row to delete is identified by the name in txtC002, not by the c001 key.
            prmPara = cnnCommand.Parameters.Add("@c002", SqlDbType.NVarChar, 20)
            prmPara.Direction = ParameterDirection.Input
            prmPara.Value = txtC002.Text.Trim

            prmReturn = cnnCommand.Parameters.Add("@RETURN", SqlDbType.NVarChar, 1000)
            prmReturn.Direction = ParameterDirection.Output
            cnnCommand.ExecuteNonQuery()
            sbInfo.Text = prmReturn.Value.ToString.Trim
            cnn.Close()
            cnn = Nothing
            Return IIf(sbInfo.Text.Trim = "OK", True, False)
        Catch ex As Exception 'handle the error
            sbInfo.Text = ex.Message.ToString.Trim
            Return False
        Finally
            If cnn IsNot Nothing Then cnn.Close()
        End Try
    End Function

    Protected Overrides Sub fBaseSaveAddNewUpdateFormItems()
        ' The node is keyed by the id set during fBaseSaveData, then given its packed Tag.
        tvwResult.Nodes.Add(tvwResult.Tag.ToString.Trim, txtC002.Text.Trim, 0)
        fUpdateTvwResultTag()
        ' The edit group stays open and is cleared so the next entry can be typed at once.
        fBaseClearItems()
        txtC002.Focus()
    End Sub

    Protected Overrides Sub fBaseSaveModifyUpdateFormItems()
        ' Unlike the add path, a modify returns the form to browse mode: the toolbar is reset, the
        ' group is locked and sbNote goes back to "Note".
        fUpdateTvwResultTag()
        fBaseClearItems()
        fBaseInitToolBar()
        grpBox.Enabled = False
        sbNote.Text = "Note"
        sbInfo.Text = ""
    End Sub

    Protected Overrides Sub fBaseDeleteDataUpdateFormItems()
        sbInfo.Text = ""
        ' The selected node is assumed to be the one just deleted, because its selection loaded
        ' the name used by the delete.
        tvwResult.Nodes.Remove(tvwResult.SelectedNode)
        fBaseClearItems()
        fBaseInitToolBar()

    End Sub
#End Region

    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter
        ' The sender's members are late bound, so this handler expects a control with BackColor
        ' and text-selection members.
        sender.backcolor = gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception 'handle the error 

        End Try
    End Sub

    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave
        sender.backcolor = gColor.LostColor
    End Sub

    Private Sub tvwResult_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwResult.AfterSelect
        Dim A() As String
        If tvwResult.Nodes.Count = 0 Then Exit Sub
        ' While sbNote shows the add or modify caption, selecting a node must not overwrite the
        ' values being edited.
        If sbNote.Text.Trim = tlAddNew.Text.Trim Or sbNote.Text.Trim = tlModify.Text.Trim Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Both buttons stay disabled if the Tag cannot be split or its times cannot be parsed.
            tlModify.Enabled = False
            tlDel.Enabled = False

            A = tvwResult.SelectedNode.Tag.ToString.Trim.Split(Chr(176))
            tvwResult.Tag = A(0).Trim
            txtC002.Text = A(1).Trim
            ' The stored "HH:mm:ss" text is joined to today's date, so only the time part of the
            ' picker carries meaning.
            dtC003.Value = Today & " " & CDate(A(2).Trim)
            dtC004.Value = Today & " " & CDate(A(3).Trim)

            tlModify.Enabled = True
            tlDel.Enabled = True
        Catch ex As Exception 'handle the error 
            MsgBox(ex.Message, vbCritical, "Error")
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub
End Class
