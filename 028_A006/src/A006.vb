' Shows a tree of entries and loads the selected node's tag into the text boxes. Saving writes the
' current work computer name, user ID and timestamp to the tbl031 row matching txtC003's text. It
' then copies the line, station and route IDs and numbers into the shared clsPublic.gWorkEvt,
' persists them with gWriteWorkEvt, and rewrites the node's tag to match. Refresh rebuilds the
' tree through gLoadMachineList.
Imports sysPublic

Public Class A006
    Dim fSysSet As New clsPublic
    Dim fSysLoad As New clsLoadDataItems

    Private Sub fUpdateTvwResultTag()
        Dim nodC1 As TreeNode
        ' Finds the parent node by key txtC002.Tag and the child by key txtC003.Tag; a missing key
        ' yields Nothing, so the tag assignment throws into tlSave_Click's Catch.
        nodC1 = tvwResult.Nodes.Item(txtC002.Tag.ToString.Trim)
        ' Rebuilds the tag in the field order tvwResult_AfterSelect splits: station tag, line tag,
        ' line text, station text, C004, route tag, route text, C007.
        nodC1.Nodes.Item(txtC003.Tag.ToString.Trim).Tag = txtC003.Tag & Chr(176) & txtC002.Tag & Chr(176) & txtC002.Text.Trim & Chr(176) & _
                txtC003.Text.Trim & Chr(176) & txtC004.Text.Trim & Chr(176) & _
                txtC005.Tag & Chr(176) & txtC005.Text.Trim & Chr(176) & txtC007.Text.Trim
        nodC1 = Nothing
    End Sub

    ''' <summary>
    ''' Returns False at the first empty required box and reports its label in sbInfo; only the
    ''' C003, C004 and C005 boxes also take focus.
    ''' </summary>
    Private Function fBlnSaveData() As Boolean

        If "" = txtC002.Text.Trim Then
            sbInfo.Text = "請確認" & lblC002.Text.Trim & "!"
            Return False
        End If

        If "" = txtC003.Text.Trim Then
            sbInfo.Text = "請確認" & lblC003.Text.Trim & "!"
            txtC003.Focus()
            Return False
        End If

        If "" = txtC004.Text.Trim Then
            sbInfo.Text = "請確認" & lblC004.Text.Trim & "!"
            txtC004.Focus()
            Return False
        End If

        If "" = txtC005.Text.Trim Then
            sbInfo.Text = "請確認" & lblC005.Text.Trim & "!"
            txtC005.Focus()
            Return False
        End If

        Return True
    End Function

    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        txtC004.Text = ""
        txtC005.Text = ""
        txtC007.Text = ""
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False
        tlSave.Enabled = True
    End Sub

    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)

        Try
            Me.Cursor = Cursors.WaitCursor
            fSysLoad.gLoadMachineList(tvwResult)
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Protected Overrides Sub tlSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim Sql As String

            sbInfo.Text = ""
            tlSave.Enabled = False
            ' Exit Sub inside Try still runs Finally, so the Save button is re-enabled after a
            ' failed check.
            If Not fBlnSaveData() Then Exit Sub

            ' Single quotes are doubled so the computer name and station text stay inside their
            ' SQL literals; c011 gets the server time as a 19-character yyyy-mm-dd hh:mi:ss
            ' string.
            Sql = "update tbl031 set c007='" & Replace(clsPublic.gWorkEvt.workCmpName, "'", "''") & "'" & _
                    ",c010=" & clsPublic.gUserLoginInfo.UserID & _
                    ",c011=convert(nchar(19),getdate(),120) where c003='" & Replace(txtC003.Text.Trim, "'", "''") & "'"
            If fSysSet.gExecuteSQL(Sql) Then
                ' Appending "" turns a Nothing tag into an empty string, which Val reads as 0.
                clsPublic.gWorkEvt.workLine_ID = Val(txtC002.Tag & "")
                clsPublic.gWorkEvt.workLine_No = txtC002.Text.Trim
                clsPublic.gWorkEvt.workStation_ID = Val(txtC003.Tag & "")
                clsPublic.gWorkEvt.workStation_No = txtC003.Text.Trim
                clsPublic.gWorkEvt.workRoute_ID = Val(txtC005.Tag & "")
                clsPublic.gWorkEvt.workRoute_No = txtC005.Text.Trim
                fSysSet.gWriteWorkEvt()
                txtC007.Text = clsPublic.gWorkEvt.workCmpName.Trim
                fUpdateTvwResultTag()
            End If

        Catch ex As Exception
            sbInfo.Text = ex.Message
        Finally
            tlSave.Enabled = True
        End Try
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tvwResult_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwResult.AfterSelect
        sbInfo.Text = ""
        If tvwResult.Nodes.Count = 0 Then Exit Sub
        Try
            ' A tag of "1" marks a node that carries no record, so the boxes are cleared instead
            ' of filled.
            If tvwResult.SelectedNode.Tag.ToString.Trim = "1" Then
                fBaseClearItems()
                Exit Sub
            End If

            ' A tag such as "7°3°L1°S2°x°5°R1°PC" gives station tag 7, line tag 3, line L1 and so
            ' on; fewer than eight fields throws, and the message goes to sbInfo.
            Dim aryData() As String = tvwResult.SelectedNode.Tag.ToString.Trim.Split(Chr(176))
            txtC002.Tag = aryData(1).Trim
            txtC002.Text = aryData(2).Trim
            txtC003.Tag = aryData(0)
            txtC003.Text = aryData(3).Trim
            txtC004.Text = aryData(4).Trim
            txtC005.Tag = aryData(5).Trim
            txtC005.Text = aryData(6).Trim
            txtC007.Text = aryData(7).Trim
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub
End Class
