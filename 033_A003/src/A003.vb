' Edits a single record in tbl006 made of nine text fields (c002 to c010) and an image (c011),
' shown in text boxes and a picture box. fLoadData fills the controls from the first row returned,
' and tlRefresh_Click triggers it. Saving runs fBlnSaveData, then fSaveData writes the text
' columns, then fUpdateImage writes the image. The picture box's ImageLocation links
' btnLoad_Click, btnClear_Click and fUpdateImage, because it decides whether the image column is
' set to file bytes, set to NULL or left alone. After a save, c002 and c003 are copied into the
' shared clsPublic.gUserLoginInfo.
Imports sysPublic

Imports System.IO
Imports System.Data.SqlClient

Public Class A003
    Dim fSysSet As New clsPublic
    Sub New()

        ' 此調用是設計器所必須的。
        InitializeComponent()

        ' 在 InitializeComponent() 調用之後添加任何初始化。

    End Sub

    ''' <summary>
    ''' The form only ever edits one record, so adding a new one is disabled and Save stays
    ''' available.
    ''' </summary>
    Protected Overrides Sub fBaseInitToolBar()
        MyBase.fBaseInitToolBar()
        tlAddNew.Enabled = False
        tlSave.Enabled = True
    End Sub
    Protected Overrides Sub fBaseClearItems()
        txtC002.Text = ""
        txtC003.Text = ""
        txtC004.Text = ""
        txtC005.Text = ""
        txtC006.Text = ""
        txtC007.Text = ""
        txtC008.Text = ""
        txtC009.Text = ""
        txtC010.Text = ""
        picC011.Image = Nothing
    End Sub

    ''' <summary>
    ''' Only row 0 is used, even if the query returns several rows.
    ''' </summary>
    Private Sub fLoadData()
        Dim lStrSql As String = ""
        Dim lDtLoad As New DataTable

        Try
            Cursor = Cursors.WaitCursor
            lStrSql = "select c002,c003,c004,c005,c006,c007,c008,c009,c010,c011 from tbl006"
            fSysSet.gExecuteDT(lStrSql, lDtLoad)

            If lDtLoad.Rows.Count > 0 Then
                ' Appending "" turns a DBNull into an empty string before Trim, so NULL columns
                ' show as blank text.
                txtC002.Text = Trim(lDtLoad.Rows(0).Item("c002") & "")
                txtC003.Text = Trim(lDtLoad.Rows(0).Item("c003") & "")
                txtC004.Text = Trim(lDtLoad.Rows(0).Item("c004") & "")
                txtC005.Text = Trim(lDtLoad.Rows(0).Item("c005") & "")
                txtC006.Text = Trim(lDtLoad.Rows(0).Item("c006") & "")
                txtC007.Text = Trim(lDtLoad.Rows(0).Item("c007") & "")
                txtC008.Text = Trim(lDtLoad.Rows(0).Item("c008") & "")
                txtC009.Text = Trim(lDtLoad.Rows(0).Item("c009") & "")
                txtC010.Text = Trim(lDtLoad.Rows(0).Item("c010") & "")

                ' A DBNull converts to "" and skips this branch. A stored byte array converts to
                ' its type name, which is not empty, so it goes on to be decoded as an image.
                If lDtLoad.Rows(0).Item("c011").ToString().Trim() <> "" Then
                    Dim buffer() As Byte = CType(lDtLoad.Rows(0).Item("c011"), Byte())
                    Dim lngDataUsed As Long = UBound(buffer)
                    Dim writer As New MemoryStream(buffer)
                    picC011.Image = Image.FromStream(writer)
                End If
            Else
                ' When the table is empty, c002 starts with the application's product name so the
                ' first save has a value for it.
                txtC002.Text = My.Application.Info.ProductName
            End If
        Catch ex As Exception
            sbInfo.Text = ex.Message.Trim()
        Finally
            lDtLoad = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Only c002 and c003 are required. On the first blank one it shows a prompt built from that
    ''' field's label, moves focus there and stops.
    ''' </summary>
    Private Function fBlnSaveData() As Boolean
        If txtC002.Text.Trim() = "" Then
            sbInfo.Text = "請輸入" & lblC002.Text.Trim() & "!"
            txtC002.Focus()
            Return False
        End If
        If txtC003.Text.Trim() = "" Then
            sbInfo.Text = "請輸入" & lblC003.Text.Trim() & "!"
            txtC003.Focus()
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Reads the whole file into memory. FileStream throws if the path is missing or locked, and
    ''' the exception propagates to fSaveData's handler.
    ''' </summary>
    Private Function fGetPhoto(ByVal filePath As String) As Byte()
        'The code below take a photo (file path e.g c:\Me.Jpg) as input
        'and converts to a byte array which is returned and stored as a binary data in sql server
        Dim fs As FileStream = New FileStream(filePath, FileMode.Open, FileAccess.Read)
        Dim br As BinaryReader = New BinaryReader(fs)
        Dim photo() As Byte = br.ReadBytes(CInt(fs.Length))

        br.Close()
        fs.Close()
        Return photo
    End Function
    ''' <summary>
    ''' Runs on its own connection after the text columns are saved, and has no WHERE clause, so
    ''' every row in tbl006 gets the same c011. There are three cases: no image writes NULL; an
    ''' image with no ImageLocation (one loaded from the database) leaves c011 unchanged; an image
    ''' with a file path stores that file's bytes.
    ''' </summary>
    Private Sub fUpdateImage()
        Dim lStrSql As String = "update tbl006 set c011=@c011"
        Dim lCnn As New SqlConnection(clsPublic.gStrConn.StrCnn)
        Dim lCmm As New SqlCommand(lStrSql, lCnn)

        If picC011.Image Is Nothing Then
            lCmm.Parameters.Add(New SqlParameter("@c011", SqlDbType.Image)).Value = DBNull.Value
            Try
                lCnn.Open()
                lCmm.ExecuteNonQuery()
            Catch ex As Exception
                sbInfo.Text = ex.Message.Trim()
            Finally
                lCnn.Close()
                lCnn = Nothing
            End Try
        Else
            ' An image that came from fLoadData has no ImageLocation, so nothing is written and
            ' the stored bytes are kept.
            If picC011.ImageLocation Is Nothing Then
            Else
                ' The bytes are read again from the file on disk rather than taken from the
                ' displayed Image, so the stored data is the original file content.
                Dim lBytImage() As Byte = fGetPhoto(picC011.ImageLocation)

                Try
                    With lCmm
                        If picC011.Image Is Nothing Then
                            .Parameters.Add(New SqlParameter("@c011", SqlDbType.Image)).Value = DBNull.Value
                        Else
                            .Parameters.Add(New SqlParameter("@c011", SqlDbType.Image)).Value = lBytImage
                        End If
                    End With

                    lCnn.Open()
                    lCmm.ExecuteNonQuery()
                Catch ex As Exception
                    sbInfo.Text = ex.Message.ToString().Trim()
                Finally
                    lCnn.Close()
                    lCnn = Nothing
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Re-enabling tlSave when validation fails is repeated by tlSave_Click afterwards, so it has
    ''' no effect on the final state.
    ''' </summary>
    Private Sub fSaveData()
        If Not fBlnSaveData() Then
            tlSave.Enabled = True
            Return
        End If
        Dim lStrSql As String = ""
        Dim lDtSave As New DataTable

        Try
            ' The row count picks the statement: any existing row means an UPDATE of all rows, and
            ' an empty table means an INSERT. c001 is never written here.
            lStrSql = "select c001 from tbl006"
            fSysSet.gExecuteDT(lStrSql, lDtSave)
            If lDtSave.Rows.Count > 0 Then
                ' Single quotes are doubled so names like O'Brien stay inside the N'...' literals.
                ' Each value is trimmed before it is stored.
                lStrSql = "update tbl006 set c002=N'" & txtC002.Text.Trim().Replace("'", "''") & _
                        "',c003=N'" & txtC003.Text.Trim().Replace("'", "''") & _
                        "',c004=N'" & txtC004.Text.Trim().Replace("'", "''") & _
                        "',c005=N'" & txtC005.Text.Trim().Replace("'", "''") & _
                        "',c006=N'" & txtC006.Text.Trim().Replace("'", "''") & _
                        "',c007=N'" & txtC007.Text.Trim().Replace("'", "''") & _
                        "',c008=N'" & txtC008.Text.Trim().Replace("'", "''") & _
                        "',c009=N'" & txtC009.Text.Trim().Replace("'", "''") & _
                        "',c010=N'" & txtC010.Text.Trim().Replace("'", "''") & "'"
            Else
                lStrSql = "insert into tbl006(c002,c003,c004,c005,c006,c007,c008,c009,c010)" & _
                        " values(N'" & txtC002.Text.Trim().Replace("'", "''") & _
                        "',N'" & txtC003.Text.Trim().Replace("'", "''") & _
                        "',N'" & txtC004.Text.Trim().Replace("'", "''") & _
                        "',N'" & txtC005.Text.Trim().Replace("'", "''") & _
                        "',N'" & txtC006.Text.Trim().Replace("'", "''") & _
                        "',N'" & txtC007.Text.Trim().Replace("'", "''") & _
                        "',N'" & txtC008.Text.Trim().Replace("'", "''") & _
                        "',N'" & txtC009.Text.Trim().Replace("'", "''") & _
                        "',N'" & txtC010.Text.Trim().Replace("'", "''") & "')"
            End If

            fSysSet.gExecuteSQL(lStrSql)

            ' The image is written only after the text statement succeeds. If gExecuteSQL throws,
            ' control jumps to the Catch and the image is not updated.
            fUpdateImage()

            '隨時更新用戶登入信息中的設置值
            clsPublic.gUserLoginInfo.ProgramName = txtC002.Text.Trim()
            ' Updating the shared login info keeps other forms that read it in step with the saved
            ' values without reloading.
            clsPublic.gUserLoginInfo.ProgramCompany = txtC003.Text.Trim()
        Catch ex As Exception
            sbInfo.Text = ex.Message.ToString().Trim()
        Finally
            lDtSave = Nothing
        End Try
    End Sub
    Private Sub A003_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Protected Overrides Sub tlRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.tlRefresh_Click(sender, e)
        fLoadData()
        txtC002.Focus()
    End Sub
    ''' <summary>
    ''' Save is disabled while it runs so a double click cannot start a second save, and it is
    ''' re-enabled whatever the outcome.
    ''' </summary>
    Protected Overrides Sub tlSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Cursor = Cursors.WaitCursor
        tlSave.Enabled = False
        fSaveData()
        tlSave.Enabled = True
        Cursor = Cursors.Default
    End Sub

    Protected Overrides Sub tlExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim lOpenFileDialog As New OpenFileDialog

        lOpenFileDialog.Filter = "图像文件 (*.*)|*.bmp;*.jpg;*.gif;*.png"
        Try
            If lOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' ImageLocation is set before Load, and it is the path that fUpdateImage later
                ' reads bytes from. An invalid image file throws here and is reported in a message
                ' box.
                picC011.ImageLocation = lOpenFileDialog.FileName
                picC011.Load()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Clearing both Image and ImageLocation makes the next save write NULL to c011.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        picC011.Image = Nothing
        picC011.ImageLocation = Nothing
    End Sub

    ''' <summary>
    ''' One handler serves all nine text boxes. sender is typed Object, so the property calls are
    ''' resolved at run time through late binding.
    ''' </summary>
    Private Sub txtC002_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtC002.Enter, txtC003.Enter, txtC004.Enter, txtC005.Enter, _
        txtC006.Enter, txtC007.Enter, txtC008.Enter, _
        txtC009.Enter, txtC010.Enter
        '設置進入 TextBox 時，改變背景顏色，并全選文字
        sender.backcolor = clsPublic.gColor.GotColor
        ' Selecting all of the text means typing replaces the old value instead of adding to it.
        sender.SelectionStart = 0
        sender.SelectionLength = sender.Text.Length
    End Sub

    Private Sub txtC002_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtC002.Leave, txtC003.Leave, txtC004.Leave, txtC005.Leave, _
        txtC006.Leave, txtC007.Leave, txtC008.Leave, _
        txtC009.Leave, txtC010.Leave
        ' Restores the unfocused colour that the Enter handler replaced.
        sender.backcolor = clsPublic.gColor.LostColor
    End Sub
End Class
