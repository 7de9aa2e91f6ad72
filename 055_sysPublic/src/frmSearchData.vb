' Provides a modal lookup dialog that shows a caller-supplied DataView in a grid, filters it by
' one column and hands the selected rows' values back through
' clsPublic.gDataQueryItems.ReturnValues. On Load, fInit clears the inputs and fInitSearchItems
' fills the column combo, binds the view and hides the leading HideColCount columns.
' btnSearch_Click builds a RowFilter from the chosen column's data type and the typed text.
' btnOK_Click, also reached by double-clicking a cell, writes one comma-joined string per grid
' column and closes with OK. Escape or Cancel closes with Cancel.
Imports System.Windows.Forms

Public Class frmSearchData
    ''' <summary>
    ''' Gives the column captions and data types used for the combo and for choosing the filter
    ''' form; combo index i maps to column i + HideColCount.
    ''' </summary>
    Public fDataTable As DataTable = New DataTable
    ''' <summary>
    ''' The view shown in the grid and filtered by btnSearch_Click. It must be assigned before Load,
    ''' because fInitSearchItems binds it and then hides columns by index.
    ''' </summary>
    Public fSerchView As DataView

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

    End Sub

    '***************************************************************************/
    '* 機能　     : 画面初期化関数
    '* パラメータ : 
    '* 戻り値     : 
    '* 備考       : 
    '***************************************************************************/
    Private Sub fInit()

        txtItems.Text = ""
        ' Unbinds the grid so that fInitSearchItems rebinds it from scratch.
        dgView.DataSource = Nothing
    End Sub

    '***************************************************************************/
    '* 機能　     : コンボボックス初期化関数
    '* パラメータ : 
    '* 戻り値     : 
    '* 備考       : 
    '***************************************************************************/
    Private Sub fInitSearchItems()

        cboItems.Items.Clear()
        ' Skips the hidden leading columns. For example, HideColCount 2 with 5 columns lists
        ' columns 2, 3 and 4, so combo index 1 stands for column 3.
        For iCount As Integer = clsPublic.gDataQueryItems.HideColCount To fDataTable.Columns.Count - 1
            cboItems.Items.Add(fDataTable.Columns(iCount).Caption.ToString.Trim)
        Next
        If cboItems.Items.Count > 0 Then
            ' Selecting an item here raises cboItems_SelectedIndexChanged, which moves focus to
            ' the text box.
            cboItems.SelectedIndex = 0
        End If
        Me.dgView.DataSource = Me.fSerchView
        ' Hides the same leading columns that the combo skips. They still count in dgView.Columns,
        ' so btnOK_Click returns their values too.
        For iCount As Integer = 0 To clsPublic.gDataQueryItems.HideColCount - 1
            dgView.Columns(iCount).Visible = False
        Next

    End Sub

    '***************************************************************************/
    '* 機能　     : データ検索フォームキャンセル
    '* パラメータ : de  DialogResult
    '* 戻り値     : 
    '* 備考       : 
    '***************************************************************************/
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    '***************************************************************************/
    '* 機能　     : データ検索フォーム確認
    '* パラメータ : de  DialogResult
    '* 戻り値     : 
    '* 備考       : 
    '***************************************************************************/
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim iCount As Integer = 0

        ' With no rows there is nothing to return, so the dialog closes as Cancel and ReturnValues
        ' is left untouched.
        If dgView.Rows.Count = 0 Then
            Me.DialogResult = DialogResult.Cancel
            Exit Sub
        End If
        ' One slot per grid column, hidden columns included, reset to "" so columns without values
        ' return an empty string.
        ReDim clsPublic.gDataQueryItems.ReturnValues(dgView.Columns.Count - 1)
        For iCount = 0 To clsPublic.gDataQueryItems.ReturnValues.Length - 1
            clsPublic.gDataQueryItems.ReturnValues(iCount) = ""
        Next
        For i As Integer = 0 To dgView.Rows.Count - 1
            If dgView.Rows(i).Selected Then
                For j As Integer = 0 To dgView.Columns.Count - 1
                    ' Blank cells are skipped, so they add no empty entry between commas.
                    If Not Trim(dgView.Rows(i).Cells(j).Value & "") = "" Then
                        clsPublic.gDataQueryItems.ReturnValues(j) = clsPublic.gDataQueryItems.ReturnValues(j) & Trim(dgView.Rows(i).Cells(j).Value.ToString & "") & ","
                    End If
                Next
            End If
        Next
        ' Drops the trailing comma. For example, selected rows with "A" and "B" in column 0 give
        ' "A,B," and then "A,B".
        For iCount = 0 To dgView.Columns.Count - 1
            If Not Trim(clsPublic.gDataQueryItems.ReturnValues(iCount) & "") = "" Then
                clsPublic.gDataQueryItems.ReturnValues(iCount) = clsPublic.gDataQueryItems.ReturnValues(iCount).Substring(0, clsPublic.gDataQueryItems.ReturnValues(iCount).Length - 1)
            End If
        Next
        ' Setting DialogResult on a modal form closes it and hands this result to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    '***************************************************************************/
    '* 機能　     : データ検索フォームキー検索
    '* パラメータ : de  DialogResult
    '* 戻り値     : 
    '* 備考       : 
    '***************************************************************************/
    Private Sub frmSearchData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            ' Key code 27 is Escape.
            Case 27
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    '***************************************************************************/
    '* 機能　     : データ検索フォーム起動関数
    '* パラメータ : 
    '* 戻り値     : 
    '* 備考       : 
    '***************************************************************************/
    Private Sub frmSearchData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fInit()
        fInitSearchItems()
    End Sub

    '***************************************************************************/
    '* 機能　     : コンボボックスフォーカス進行関数
    '* パラメータ : 
    '* 戻り値     : 
    '* 備考       : 
    '***************************************************************************/
    Private Sub cboItems_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItems.Enter, txtItems.Enter
        ' Shared by the combo and the text box, so sender is late-bound. The Try ignores any
        ' control where the select-all properties fail.
        sender.backcolor = clsPublic.gColor.GotColor
        Try
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Catch ex As Exception

        End Try

    End Sub

    '***************************************************************************/
    '* 機能　     : テキストボックスキーダウン
    '* パラメータ : 
    '* 戻り値     : 
    '* 備考       : 
    '***************************************************************************/
    Private Sub txtItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItems.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter

                ' Enter in the text box runs the same search as the button.
                btnSearch_Click(sender, e)

        End Select
    End Sub

    '***************************************************************************/
    '* 機能　     : コンボボックスキーダウン
    '* パラメータ : 
    '* 戻り値     : 
    '* 備考       : 
    '***************************************************************************/
    Private Sub cboItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboItems.KeyDown
        Select Case e.KeyCode
            ' Key code 13 is Enter, which moves on to the search text.
            Case 13
                txtItems.Focus()
        End Select
    End Sub

    '***************************************************************************/
    '* 機能　     : コンボボックスフォーカス離脱
    '* パラメータ : 
    '* 戻り値     : 
    '* 備考       : 
    '***************************************************************************/
    Private Sub cboItems_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItems.Leave, txtItems.Leave
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub

    '***************************************************************************/
    '* 機能　     : 検索して結果表示関数
    '* パラメータ : 
    '* 戻り値     : 
    '* 備考       : 
    '***************************************************************************/
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        Dim strRowFilter As String

        Try
            strRowFilter = ""
            ' The column's .NET type name picks how the typed text is embedded in the filter
            ' expression.
            Select Case fDataTable.Columns(cboItems.SelectedIndex + clsPublic.gDataQueryItems.HideColCount).DataType.Name.ToString.Trim
                Case "String"
                    ' Text columns match anywhere via LIKE '%…%', with quotes doubled and the
                    ' wildcards * % [ ] bracketed by fEscapeLike. For example, column Name and text
                    ' O'Neil give [Name] like '%O''Neil%'. Empty text gives '%%', which matches
                    ' every non-null value.
                    strRowFilter = "[" & cboItems.SelectedItem.ToString() & "] like '%" & fEscapeLike(Me.txtItems.Text.Trim) & "%'"
                Case "Int32", "Int64", "Decimal", "Double", "Boolean"
                    ' Numbers and booleans go in unquoted. For example, Qty and 5 give [Qty] =5.
                    ' Empty or non-numeric text makes an invalid expression, and the Catch below
                    ' reports it.
                    strRowFilter = "[" & cboItems.SelectedItem.ToString() & "] =" & Me.txtItems.Text.Trim
                Case Else
                    ' Other types, such as dates, are compared as quoted literals with single
                    ' quotes doubled.
                    strRowFilter = "[" & cboItems.SelectedItem.ToString() & "] = '" & Me.txtItems.Text.Trim.Replace("'", "''") & "'"
            End Select

            ' Assigning RowFilter refilters the bound grid immediately. A parse or type error
            ' throws here and is shown as a warning.
            Me.fSerchView.RowFilter = strRowFilter

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Escapes text for a LIKE pattern in a DataColumn expression. For example, 50% becomes 50[%]
    ''' and it's becomes it''s.
    ''' </summary>
    Private Function fEscapeLike(ByVal strValue As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In strValue
            Select Case c
                Case "*"c, "%"c, "["c, "]"c
                    ' Brackets make a wildcard or bracket character match literally.
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Sub dgView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgView.CellDoubleClick
        ' A double-click confirms the current selection exactly as the OK button does.
        btnOK_Click(sender, e)
    End Sub

    Private Sub dgView_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgView.RowPostPaint
        Dim strIndex As String
        Dim indexRect As Rectangle

        Try
            '行ヘッダーに表示する文字列(行番号)を作成する
            strIndex = (e.RowIndex + 1).ToString
            '文字列を描画する長方形範囲を決定する
            '行ヘッダーから行番号の描画の邪魔にならない範囲を取得する
            indexRect = New Rectangle(e.RowBounds.Location.X, _
                                        e.RowBounds.Location.Y, _
                                        sender.RowHeadersWidth - 4, _
                                        e.RowBounds.Height)
            '行ヘッダーに文字列を描画する
            TextRenderer.DrawText(e.Graphics, strIndex, _
                            sender.RowHeadersDefaultCellStyle.Font, _
                            indexRect, _
                            sender.RowHeadersDefaultCellStyle.ForeColor, _
                            TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItems.SelectedIndexChanged
        ' Moves the user straight to the search text after choosing a column. This also runs when
        ' fInitSearchItems selects the first item.
        Me.txtItems.Focus()
    End Sub
End Class
