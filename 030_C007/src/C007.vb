' Edits the ordered list of processes assigned to one model. A refresh loads the enabled processes
' into tvwResult and keeps them in fDvProcess for name lookups, then loads the enabled models into
' fDvModel. Both must exist before a model is chosen. Choosing a model, by typing it or through
' the search dialog, loads its flow rows into fDtModelProcess and shows them as nodes in tvwC002,
' named by process id. Adding, removing and moving nodes change the tree and the table together,
' and saving renumbers the remaining rows, writes the table back and reloads it.
Imports System.Data
Imports sysPublic
Imports sysPublic.clsPublic

Public Class C007
    ''' <summary>
    ''' Shared helper that runs every query and update on this form.
    ''' </summary>
    Dim fSysSet As New clsPublic
    Dim fDvModel As DataView
    Dim fDvProcess As DataView
    ''' <summary>
    ''' Holds the tbl021 flow rows of the loaded model. The order of Rows, not c004, decides the
    ''' saved sequence, and rows removed by the user stay as Deleted until the next save and reload.
    ''' </summary>
    Dim fDtModelProcess As DataTable

#Region "function"

    ''' <summary>
    ''' Only models with c007='1' enter fDvModel, so fExistsModel never finds other models. If the
    ''' query throws, the exception is swallowed and fDvModel keeps its previous view.
    ''' </summary>
    Private Sub fInitDvModel()
        Dim lstrSQL As String
        Dim ldtModel As New DataTable
        lstrSQL = "select c001,c002 from tbl019 where c007='1'"
        Try
            fSysSet.gExecuteDT(lstrSQL, ldtModel)
            fDvModel = New DataView(ldtModel)
        Catch ex As Exception

        Finally
            ' Clearing the local does not free the table, since fDvModel still refers to it.
            ldtModel = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Fills tvwResult with the enabled processes (c011='1'). Each node is named by c001 and
    ''' labelled with c002 and c003 joined by a space. The same table is kept in fDvProcess so
    ''' fLoadModelProcessList can turn process ids into labels.
    ''' </summary>
    Private Sub fLoadTvwResult()
        Dim lstrSQL As String
        Dim ldt As DataTable
        Dim lintI As Integer

        lstrSQL = "select c001,(c002+' '+c003) c002_name from tbl020 where c011='1' " & _
                        "order by c002"
        ldt = New DataTable
        Try
            tvwResult.Nodes.Clear()

            fSysSet.gExecuteDT(lstrSQL, ldt)

            For lintI = 0 To ldt.Rows.Count - 1
                tvwResult.Nodes.Add(ldt.Rows(lintI).Item("c001").ToString.Trim, ldt.Rows(lintI).Item("c002_name").ToString.Trim)
            Next

            fDvProcess = New DataView(ldt)
            tvwResult.ExpandAll()
        Catch ex As Exception

        Finally
            ldt = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Reloads one model's flow. Its tbl021 rows with c005='0', in c004 order, go into a fresh
    ''' fDtModelProcess, which drops any unsaved edits. A row gets a tvwC002 node only when its
    ''' process id (c003) is found in fDvProcess, so fLoadTvwResult must have run first.
    ''' </summary>
    Private Sub fLoadModelProcessList(ByVal mModelID As Integer)
        Dim lstrSQL As String
        Dim lintI As Integer

        lstrSQL = "select c001,c002,c003,c004,c005,c006 from tbl021 where c005='0' and c002=" & mModelID & " order by c004"

        Try
            tvwC002.Nodes.Clear()

            Me.fDtModelProcess = New DataTable

            fSysSet.gExecuteDT(lstrSQL, Me.fDtModelProcess)

            For lintI = 0 To Me.fDtModelProcess.Rows.Count - 1
                ' A row whose process is not in fDvProcess keeps its table row but gets no node.
                fDvProcess.RowFilter = "c001=" & Me.fDtModelProcess.Rows(lintI).Item("c003")
                If fDvProcess.Count > 0 Then
                    tvwC002.Nodes.Add(fDvProcess(0)("c001").ToString.Trim, fDvProcess(0)("c002_name").ToString.Trim)
                End If
            Next

            tvwC002.ExpandAll()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Besides checking, this leaves fDvModel filtered to the typed model and sets txtC002.Tag to
    ''' its c001, loading its flow first when another model was loaded. Callers rely on fDvModel(0)
    ''' and the Tag afterwards. fDvModel must already be built by fInitDvModel.
    ''' </summary>
    Private Function fExistsModel() As Boolean
        If txtC002.Text.Trim = "" Then Return False
        fDvModel.RowFilter = "c002='" & txtC002.Text.Trim.Replace("'", "''") & "'"
        If fDvModel.Count = 0 Then
            txtC002.Focus()
            Return False
        Else
            If txtC002.Tag & "" <> fDvModel.Item(0)("c001").ToString Then fLoadModelProcessList(fDvModel.Item(0)("c001"))
            txtC002.Tag = fDvModel.Item(0)("c001").ToString
            Return True
        End If

    End Function

    ''' <summary>
    ''' Renumbers c004 as 1, 2, 3 and so on over the rows that are not Deleted, in Rows order.
    ''' Example: rows B' (Added), A, B (Deleted), C get 1, 2, skip, 3.
    ''' </summary>
    Private Sub fSortModelProcess()
        Dim lintI As Integer
        Dim lintId As Integer

        lintId = 0
        For lintI = 0 To Me.fDtModelProcess.Rows.Count - 1
            If Me.fDtModelProcess.Rows(lintI).RowState <> DataRowState.Deleted Then
                Me.fDtModelProcess.Rows(lintI).Item("c004") = lintId + 1
                lintId += 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Guard for the move buttons. Calling fExistsModel here also rechecks the typed model and may
    ''' reload its flow.
    ''' </summary>
    Private Function fBlnMoveTvwNodes() As Boolean
        If tvwC002.Nodes.Count = 0 Then Return False
        If tvwC002.SelectedNode Is Nothing Then Return False
        If fExistsModel() = False Then Return False
        Return True
    End Function

    Private Sub fMoveModelProcessTable(ByVal blnUp As Boolean)
        Dim lintI As Integer
        Dim ldrSelectedModelProcess As DataRow = Nothing
        Dim ldrNewModelProcess As DataRow
        Dim ldrNeighbourModelProcess As DataRow = Nothing
        ' The neighbour is the row of the node that the selected node has just passed in the tree
        ' (below it after a move up, above it after a move down). Rows that have no node, such as
        ' those of processes disabled later, are passed over.
        Dim lstrNeighbour As String = tvwC002.Nodes(tvwC002.SelectedNode.Index + IIf(blnUp, 1, -1)).Name.Trim

        ldrNewModelProcess = Me.fDtModelProcess.NewRow
        ' Rows are matched to nodes by process id, so this relies on the clone made by the button
        ' handler keeping the node's Name.
        For lintI = 0 To Me.fDtModelProcess.Rows.Count - 1
            If Me.fDtModelProcess.Rows(lintI).RowState <> DataRowState.Deleted Then
                If Me.fDtModelProcess.Rows(lintI).Item("c003").ToString.Trim = tvwC002.SelectedNode.Name.ToString.Trim Then
                    ldrSelectedModelProcess = Me.fDtModelProcess.Rows(lintI)
                End If
                If Me.fDtModelProcess.Rows(lintI).Item("c003").ToString.Trim = lstrNeighbour Then
                    ldrNeighbourModelProcess = Me.fDtModelProcess.Rows(lintI)
                End If
            End If
        Next

        ' The copy is a new Added row and the original becomes Deleted, so the move is recorded as
        ' a delete plus an insert. Deleted rows stay in Rows until changes are accepted.
        ldrNewModelProcess.ItemArray = ldrSelectedModelProcess.ItemArray

        If blnUp = True Then
            ' The copy goes before the neighbour. Example: A,B,C with B moved up gives B',A,B,C,
            ' and after the delete B',A,C.
            Me.fDtModelProcess.Rows.InsertAt(ldrNewModelProcess, Me.fDtModelProcess.Rows.IndexOf(ldrNeighbourModelProcess))
        Else
            ' The copy goes after the neighbour. Example: A,B,C with B moved down gives
            ' A,B,C,B', and after the delete A,C,B'.
            Me.fDtModelProcess.Rows.InsertAt(ldrNewModelProcess, Me.fDtModelProcess.Rows.IndexOf(ldrNeighbourModelProcess) + 1)
        End If

        ' A row loaded from the database stays in Rows as Deleted, so the save removes it. A row
        ' added since the last load leaves Rows at once.
        ldrSelectedModelProcess.Delete()
        ldrSelectedModelProcess = Nothing
        ldrNewModelProcess = Nothing
    End Sub

#End Region
#Region "base"
    Protected Overrides Sub fBaseInit()
        MyBase.fBaseInit()

        txtC002.Text = ""
        tvwC002.Nodes.Clear()
        tvwResult.Nodes.Clear()
    End Sub

    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()

        ' Rows are added by double-clicking tvwResult, not through the toolbar.
        tlAddNew.Enabled = False
        tlSave.Enabled = True
    End Sub

    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)

        ' Both views must be loaded before a model is checked or its flow is loaded.
        fLoadTvwResult()
        fInitDvModel()
    End Sub

    Protected Overrides Sub tlSave_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim lstrSQL As String

        ' fExistsModel makes txtC002.Tag match the typed model, reloading its flow if needed, so
        ' the Tag used below names the model whose rows are in fDtModelProcess.
        If fExistsModel() = False Then Return

        Try
            sbInfo.Text = ""

            ' The same query that loads the flow is passed to gUpdateTable together with the
            ' edited table.
            lstrSQL = "select c001,c002,c003,c004,c005,c006 from tbl021 where c005='0' and c002=" & Val(txtC002.Tag & "") & " order by c004"

            ' Renumbering first makes the saved c004 values follow the current row order, which
            ' the move buttons keep in step with the tree.
            fSortModelProcess()

            If fSysSet.gUpdateTable(Me.fDtModelProcess, lstrSQL) Then
                sbInfo.Text = "OK"
                ' Reloading replaces the Added and Deleted rows with the stored ones and rebuilds
                ' the tree.
                fLoadModelProcessList(Val(txtC002.Tag & ""))
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.Trim
        End Try
    End Sub
#End Region
    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    Private Sub txtC002_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Enter
        ' sender is used late bound, so these members are resolved at run time.
        sender.backcolor = gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtC002_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtC002.KeyDown
        Select Case e.KeyCode
            ' F3 opens the same search as the button, but only while the button is enabled.
            Case Keys.F3
                If btnFindC002.Enabled = True Then Call btnFindC002_Click(sender, e)
        End Select
    End Sub

    Private Sub txtC002_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC002.Leave
        sender.backcolor = gColor.LostColor
    End Sub

    Private Sub btnFindC002_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFindC002.Click
        Dim lstrSQL As String
        Dim lQuery As DataQueryItems

        Try
            sbInfo.Text = ""
            ' The typed text is matched as a substring of c002, with single quotes doubled. The
            ' first two returned values are used as the model id and number.
            lstrSQL = "SELECT c001 ID,c002 N'No.',c003 N'Name',c004 N'Customer No.',c005 N'Inner packing count',c006 N'External packing count',c008 N'Description' FROM tbl019 WHERE C002 LIKE '%" & txtC002.Text.Trim.Replace("'", "''") & "%' and c007='1' ORDER BY C002"
            lQuery = fSysSet.gShowFormsSearchData(lstrSQL, 1, 800, 438)

            If lQuery.DlgResult = DialogResult.OK Then
                txtC002.Tag = lQuery.ReturnValues(0).Trim
                txtC002.Text = lQuery.ReturnValues(1).Trim

                ' The flow is reloaded even when the same model is chosen again, so unsaved edits
                ' are dropped.
                fLoadModelProcessList(CInt(Val(txtC002.Tag & "")))
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString.Trim
        End Try
    End Sub

    Private Sub tvwResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwResult.DoubleClick
        sbInfo.Text = ""
        Try
            If tvwResult.Nodes.Count = 0 Then Return
            ' fExistsModel leaves fDvModel filtered to the typed model, which is what makes
            ' fDvModel(0) below that model's row.
            If fExistsModel() = False Then Return
            '重複不再添加
            For Each nd As TreeNode In tvwC002.Nodes
                If nd.Name.ToString.Trim = tvwResult.SelectedNode.Name.ToString.Trim Then
                    sbInfo.Text = "[" & nd.Text.Trim & "]" & "已存在"
                    Return
                End If
            Next

            tvwC002.Nodes.Add(tvwResult.SelectedNode.Name, tvwResult.SelectedNode.Text.Trim)
            ' The new row holds 0 as c001, then the model id, the process id, a temporary c004,
            ' "0" for c005 and the user id. Rows.Count still counts Deleted rows, so c004 may
            ' exceed the visible position. fSortModelProcess corrects it on save.
            Me.fDtModelProcess.Rows.Add(0, Val(fDvModel(0)("c001").ToString & ""), Val(tvwResult.SelectedNode.Name & ""), (Me.fDtModelProcess.Rows.Count + 1), "0", gUserLoginInfo.UserID)

        Catch ex As Exception
            sbInfo.Text = ex.Message.Trim
        End Try
    End Sub

    Private Sub tvwC002_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwC002.DoubleClick
        sbInfo.Text = ""
        Try
            If tvwC002.Nodes.Count = 0 Then Return
            If fExistsModel() = False Then Return

            Try
                For Each dr As DataRow In Me.fDtModelProcess.Rows
                    ' A loaded row is only marked Deleted and is removed on save. A row added
                    ' since the load leaves Rows at once.
                    If dr.RowState <> DataRowState.Deleted AndAlso dr("c003").ToString.Trim = tvwC002.SelectedNode.Name.ToString.Trim Then
                        dr.Delete()
                    End If
                Next
            Catch ex As Exception

            End Try

            tvwC002.Nodes.Remove(tvwC002.SelectedNode)
        Catch ex As Exception
            sbInfo.Text = ex.Message.Trim
        End Try
    End Sub

    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        If fBlnMoveTvwNodes() = False Then Exit Sub

        Dim lintId As Integer = 0
        Dim litem As New TreeNode

        Try
            sbInfo.Text = ""

            litem = tvwC002.SelectedNode

            lintId = litem.Index
            ' Example: nodes A, B, C with C selected (index 2). The clone goes in at 1, giving A,
            ' C', B, C. Removing the original gives A, C', B, and index 1 is selected.
            If lintId > 0 Then
                tvwC002.Nodes.Insert(lintId - 1, litem.Clone)
                litem.Remove()
                tvwC002.SelectedNode = tvwC002.Nodes(lintId - 1)

                ' Runs after the tree move because fMoveModelProcessTable reads the selected
                ' node's new index to find its neighbour.
                fMoveModelProcessTable(True)
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.Trim
        Finally
            litem = Nothing
        End Try
    End Sub

    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If fBlnMoveTvwNodes() = False Then Exit Sub

        Dim lintId As Integer
        Dim litem As New TreeNode

        Try
            sbInfo.Text = ""

            litem = tvwC002.SelectedNode

            lintId = litem.Index
            ' Example: nodes A, B, C with A selected (index 0). The clone goes in at 2, giving A,
            ' B, A', C. Removing A gives B, A', C, and index 1 is selected. The offset is +2
            ' because the original still holds its slot when the clone is inserted.
            If lintId < tvwC002.Nodes.Count - 1 Then
                tvwC002.Nodes.Insert(lintId + 2, litem.Clone)
                litem.Remove()
                tvwC002.SelectedNode = tvwC002.Nodes(lintId + 1)

                ' The tree has already moved, so the table row is placed after the node now just
                ' above the selected one.
                fMoveModelProcessTable(False)
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.Trim
        Finally
            litem = Nothing
        End Try

    End Sub

    Private Sub C007_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call fSysSet.gSetFindButtonSizeLocation(txtC002, btnFindC002)
    End Sub
End Class
