' Checks the program's registration and trial state, and fills shared list controls and lookup
' dialogs from the database. gLoadSoftRegInfo reads the first row of tbl012 into the shared
' gSoftRegInfo record. On an empty table it writes an encrypted trial date; otherwise it decrypts
' the stored date and serial fields, compares them with the login time and the server serial, and
' leaves the outcome in gSoftRegInfo.RegReturn. The private encode and decode helpers wrap
' fSysSet's encrypt and decrypt calls, and each decoder must apply its encoder's argument pairs in
' reverse order. The remaining methods bind query results to ComboBox and TreeView controls, or
' open fSysSet's search dialog and return the picked value.
Imports sysPublic.clsPublic

Public Class clsLoadDataItems
    ''' <summary>
    ''' Every database call, encryption and search dialog in this class goes through this one
    ''' instance.
    ''' </summary>
    Private fSysSet As New clsPublic
    ''' <summary>
    ''' Straight after loading, the string fields hold encrypted text; once the decode steps have
    ''' run they hold plaintext. The four byte arrays are only passed as argument pairs to the
    ''' encrypt and decrypt calls, so values stored with one set of arrays are decoded with that
    ''' same set.
    ''' </summary>
    Public Structure SoftRegisterInfo
        Public ServerSN As String
        Public RegSN As String
        Public RegRN As String
        Public RegUseDate As String
        Public RegReWriteUseDate As String
        ''' <summary>
        ''' Outcome code. 1 comes from a successful read, a successful first-run write or a use date
        ''' not yet passed. 2 comes from a passed use date or its rewritten marker. 3 comes from
        ''' read, write or decode failures and failed date or server checks. 4 replaces a 1 when the
        ''' registration matches.
        ''' </summary>
        Public RegReturn As Integer
        Public RegUserCount As Integer
        Public IV() As Byte
        Public KEY() As Byte
        Public RegIV() As Byte
        Public RegKEY() As Byte
    End Structure
    ''' <summary>
    ''' Derives a 16-character code in 4-4-4-4 form from a serial. gRegSoftware and fCheckServerReg
    ''' compare a typed or stored code against this result, so any change here alters every expected
    ''' code. Returns an empty string when the trimmed input is not exactly 19 characters, or when
    ''' anything throws.
    ''' </summary>
    Public Function gGetSoftwareRN(ByVal mSNKey As String) As String
        Dim result As String
        Dim i As Integer = 0
        ' One derived character code per position; only the first 16 characters of the dash-free
        ' serial are read.
        Dim k As Integer() = New Integer(15) {}
        Dim c As String = "sfLKragiasyStuoMan"
        Dim s As String = "yFRTadfryuykaignukwvporswmnbikoqv"
        Dim e As String = ""
        Try
            ' The length test uses the trimmed text while the loop reads the raw argument, so
            ' leading blanks count as positions there.
            If mSNKey.Trim() = "" Or mSNKey.Trim().Length <> 19 Then
                result = ""
                GoTo L_END_gGetSoftwareRN
            End If
            ' Three dashes in 19 characters leave exactly 16. With fewer dashes the extra trailing
            ' characters are ignored. With more dashes the string is too short, Substring throws
            ' and the Catch returns an empty string.
            mSNKey = mSNKey.Replace("-", "")
            For i = 0 To 15
                ' Each code is the s character's code minus the distance between the c character
                ' and the serial character. With made-up codes s = 100, c = 80 and serial = 90,
                ' the result is 100 - 10 = 90, an uppercase letter.
                k(i) = Asc(s.Substring(i, 1)) - Math.Abs(Asc(c.Substring(i, 1)) - Asc(mSNKey.Substring(i, 1)))
                ' Three passes force the code into the ASCII ranges for digits and letters: up to
                ' two bumps of 10, then a fallback to E. For example, 40 becomes 50 (a digit)
                ' after one bump, 91 becomes 101 after one bump, and 10 goes to 20, then 30, and
                ' is then replaced by E.
                Select Case k(i)
                    Case 48 To 57, 65 To 90, 97 To 122
                    Case Else
                        k(i) += 10
                End Select
                Select Case k(i)
                    Case 48 To 57, 65 To 90, 97 To 122
                    Case Else
                        k(i) += 10
                End Select
                Select Case k(i)
                    Case 48 To 57, 65 To 90, 97 To 122
                    Case Else
                        k(i) = Asc("E")
                End Select
                e = e & Chr(k(i))
            Next
            ' Uppercasing before grouping means the code contains only digits and uppercase
            ' letters.
            Dim RNKEY = e.ToUpper  '格式化為 4-4-4-4
            Dim RN As String = ""
            ' Walks the 16 characters four at a time, appending each group and a dash, which
            ' leaves one trailing dash.
            For i = 0 To RNKEY.ToString().Trim().Length - 1 Step 4
                RN = RN & RNKEY.Substring(i, 4) & "-"
            Next
            Dim RegisterRN As String = ""
            ' Cuts off that trailing dash, giving 19 characters in the form XXXX-XXXX-XXXX-XXXX.
            RegisterRN = RN.ToString().Trim().Substring(0, RN.Trim().Length - 1)
            result = RegisterRN
        Catch err As Exception
            result = ""
        End Try
' The early exit for bad input jumps here, so the empty result is returned through the same
' assignment.
L_END_gGetSoftwareRN:
        gGetSoftwareRN = result
    End Function

    ''' <summary>
    ''' Returns True only when tbl012 has no rows; the caller then writes a new trial row. Otherwise
    ''' it copies the four stored, still encrypted columns into gSoftRegInfo and returns False.
    ''' isnull turns null columns into empty strings, and fGetSoftRegServerInfo relies on that to
    ''' skip an unregistered row.
    ''' </summary>
    Private Function fSoftFirstRun() As Boolean
        Dim result As Boolean
        Dim str_sql As String = "select top 1 isnull(c002,'') c002,isnull(c003,'') c003,isnull(c004,'') c004,isnull(c005,'') c005 from tbl012"
        Dim dt As New DataTable
        Try
            fSysSet.gExecuteDT(str_sql, dt)
            ' Set before the row check, so both the first-run path and the decode path start from
            ' 1 and later steps only move it away from there.
            gSoftRegInfo.RegReturn = 1
            If dt.Rows.Count = 0 Then
                ' The trial runs for three months from today. c005 gets only the use date's two-digit
                ' day, which later marks the trial as not yet expired.
                gSoftRegInfo.RegUseDate = Format(DateAdd(DateInterval.Month, 3, Today()), "yyyy-MM-dd")
                gSoftRegInfo.RegReWriteUseDate = gSoftRegInfo.RegUseDate.Substring(8, 2)
                result = True
                GoTo L_END_fsoftfirstRun
            Else
                ' These are the encrypted forms; fGetSoftRegInfo and fCheckServerReg later
                ' overwrite these fields in place with decrypted text.
                gSoftRegInfo.RegSN = dt.Rows(0).Item("c002").ToString()
                gSoftRegInfo.RegRN = dt.Rows(0).Item("c003").ToString()
                gSoftRegInfo.RegUseDate = dt.Rows(0).Item("c004").ToString()
                gSoftRegInfo.RegReWriteUseDate = dt.Rows(0).Item("c005").ToString()
                result = False
            End If
        Catch ex As Exception
            ' A read failure returns False, so gLoadSoftRegInfo takes the decode path with
            ' whatever the fields already held.
            gSoftRegInfo.RegReturn = 3
            result = False
        Finally
            dt = Nothing
        End Try
L_END_fsoftfirstRun:
        fSoftFirstRun = result
    End Function

    ''' <summary>
    ''' Encrypts the use date in two layers. fDeC004 must peel them in the opposite order with the
    ''' same pairs: RegIV/KEY first, then RegKEY/KEY.
    ''' </summary>
    Private Function fC004() As String
        Dim result As String
        result = fSysSet.gMd5Encrypt(gSoftRegInfo.RegUseDate, gSoftRegInfo.RegKEY, gSoftRegInfo.KEY)
        result = fSysSet.gMd5Encrypt(result, gSoftRegInfo.RegIV, gSoftRegInfo.KEY)
        fC004 = result
    End Function
    ''' <summary>
    ''' Single layer over the two-character day. It uses the IV/RegIV pair that fReC005 and fDeC005
    ''' share, so one decoder reads both the two- and four-character forms.
    ''' </summary>
    Private Function fC005() As String
        Dim result = fSysSet.gMd5Encrypt(gSoftRegInfo.RegReWriteUseDate, gSoftRegInfo.IV, gSoftRegInfo.RegIV)
        fC005 = result
    End Function
    ''' <summary>
    ''' Builds day then month from a plaintext yyyy-MM-dd date; a day of 07 and a month of 03 give
    ''' 0703. That four-character length is what fGetSoftRegInfo reads as the rewritten state.
    ''' RegUseDate is already plaintext here, because only fSoftUseDate calls this, after
    ''' fGetSoftRegInfo has decoded it.
    ''' </summary>
    Private Function fReC005() As String
        Dim tmpdate As String = gSoftRegInfo.RegUseDate.Substring(8, 2) & gSoftRegInfo.RegUseDate.Substring(5, 2)
        Dim result As String = fSysSet.gMd5Encrypt(tmpdate, gSoftRegInfo.IV, gSoftRegInfo.RegIV)
        fReC005 = result
    End Function
    ''' <summary>
    ''' Expects RegUseDate to still hold the stored ciphertext; the result is the plaintext date.
    ''' </summary>
    Private Function fDeC004() As String
        Dim result As String = fSysSet.gMd5Decrypt(gSoftRegInfo.RegUseDate, gSoftRegInfo.RegIV, gSoftRegInfo.KEY)
        result = fSysSet.gMd5Decrypt(result, gSoftRegInfo.RegKEY, gSoftRegInfo.KEY)
        fDeC004 = result
    End Function
    ''' <summary>
    ''' Yields either a two-character day or a four-character day and month, depending on which form
    ''' was last written.
    ''' </summary>
    Private Function fDeC005() As String
        Dim result As String = fSysSet.gMd5Decrypt(gSoftRegInfo.RegReWriteUseDate, gSoftRegInfo.IV, gSoftRegInfo.RegIV)
        fDeC005 = result
    End Function
    ''' <summary>
    ''' Encrypts the serial once, with RegIV in both positions; fDeSN mirrors it.
    ''' </summary>
    Private Function fSN(ByVal mSN As String) As String
        Dim result As String = fSysSet.gMd5Encrypt(mSN, gSoftRegInfo.RegIV, gSoftRegInfo.RegIV)
        fSN = result
    End Function
    ''' <summary>
    ''' Two layers, KEY/RegIV then RegIV/KEY; fDeRN removes the outer layer first.
    ''' </summary>
    Private Function fRN(ByVal mRN As String) As String
        Dim result As String = fSysSet.gMd5Encrypt(mRN, gSoftRegInfo.KEY, gSoftRegInfo.RegIV)
        result = fSysSet.gMd5Encrypt(result, gSoftRegInfo.RegIV, gSoftRegInfo.KEY)
        fRN = result
    End Function
    ''' <summary>
    ''' Reads the encrypted code from RegRN; fCheckServerReg overwrites RegRN with this plaintext.
    ''' </summary>
    Private Function fDeRN() As String
        Dim result As String = fSysSet.gMd5Decrypt(gSoftRegInfo.RegRN, gSoftRegInfo.RegIV, gSoftRegInfo.KEY)
        result = fSysSet.gMd5Decrypt(result, gSoftRegInfo.KEY, gSoftRegInfo.RegIV)
        fDeRN = result
    End Function
    Private Function fDeSN() As String
        Dim result As String = fSysSet.gMd5Decrypt(gSoftRegInfo.RegSN, gSoftRegInfo.RegIV, gSoftRegInfo.RegIV)
        fDeSN = result
    End Function

    ''' <summary>
    ''' Inserts a row holding only the encrypted use date and day marker; c002 and c003 are filled
    ''' later by gRegSoftware's update. It relies on fSoftFirstRun having just set RegUseDate and
    ''' RegReWriteUseDate as plaintext. The outcome is 1 on a successful insert and 3 otherwise.
    ''' </summary>
    Private Sub fWriteSoftFirstRun()
        Try
            Dim C004 As String = fC004()
            Dim C005 As String = fC005()
            Dim sql As String = "insert into tbl012(c004,c005) values(N'" & C004 & "',N'" & C005 & "')"
            If fSysSet.gExecuteSQL(sql) = True Then
                gSoftRegInfo.RegReturn = 1
            Else
                gSoftRegInfo.RegReturn = 3
            End If
        Catch ex As Exception
            gSoftRegInfo.RegReturn = 3
        End Try
    End Sub
    ''' <summary>
    ''' Compares the plaintext use date with the first ten characters of the login time as strings,
    ''' which orders correctly only while both use the zero-padded yyyy-MM-dd layout. A use date on
    ''' or after the login day gives 1. An earlier one gives 2 and rewrites c005 in the
    ''' four-character form, so later loads report 2 without comparing dates again.
    ''' </summary>
    Private Sub fSoftUseDate()
        Try
            If gSoftRegInfo.RegUseDate >= gUserLoginInfo.LoginTime.Substring(0, 10) Then
                gSoftRegInfo.RegReturn = 1
            Else
                gSoftRegInfo.RegReturn = 2
                Dim c005 As String = fReC005()
                ' The update has no WHERE clause, so it writes c005 in every row of tbl012; a
                ' failed write turns the 2 into 3.
                Dim sql As String = "update tbl012 set c005=N'" & c005 & "'"
                If fSysSet.gExecuteSQL(sql) = False Then
                    gSoftRegInfo.RegReturn = 3
                End If
            End If
        Catch ex As Exception
            gSoftRegInfo.RegReturn = 3
        End Try
    End Sub
    ''' <summary>
    ''' Decodes the stored date and marker, checks that they agree, and then either runs the date
    ''' comparison or reports the rewritten state.
    ''' </summary>
    Private Sub fGetSoftRegInfo()
        Try
            ' Both values are decrypted before either field is overwritten, because each decoder
            ' reads the encrypted text still held in gSoftRegInfo.
            Dim C004 As String = fDeC004()
            Dim C005 As String = fDeC005()
            gSoftRegInfo.RegUseDate = C004
            gSoftRegInfo.RegReWriteUseDate = C005
            ' A decode that does not yield a date stops here with 3, before any Substring on the
            ' date could fail.
            If Not IsDate(gSoftRegInfo.RegUseDate) Then
                gSoftRegInfo.RegReturn = 3  '非法解密
                Exit Sub
            End If
            ' The marker's length picks the case. Two characters give 0, the form written on first
            ' run. Four give 2, the form written by fSoftUseDate. Any other length is rejected.
            Select Case gSoftRegInfo.RegReWriteUseDate.Length - 2
                Case 0
                    ' The two-character marker must match characters 8-9 of the decoded date; only
                    ' then is the date checked against the login time.
                    If gSoftRegInfo.RegReWriteUseDate.Trim = gSoftRegInfo.RegUseDate.Substring(8, 2) Then
                        fSoftUseDate()
                    Else
                        gSoftRegInfo.RegReturn = 3  '非法解密
                        Exit Sub
                    End If
                Case 2  '已改天數
                    ' Rebuilds day and month the same way fReC005 did, so a match confirms the
                    ' marker came from that step.
                    Dim tmpdate As String = gSoftRegInfo.RegUseDate.Substring(8, 2) & gSoftRegInfo.RegUseDate.Substring(5, 2)
                    If tmpdate = gSoftRegInfo.RegReWriteUseDate Then
                        gSoftRegInfo.RegReturn = 2  '已改天數
                    Else
                        gSoftRegInfo.RegReturn = 3  '非法解密
                    End If
                Case Else
                    gSoftRegInfo.RegReturn = 3  '非法解密
                    Exit Sub
            End Select
        Catch ex As Exception
            gSoftRegInfo.RegReturn = 3  '非法解密
        End Try
    End Sub
    ''' <summary>
    ''' Decodes the stored code and serial in place, then checks that the code equals gGetSoftwareRN
    ''' of the serial and that the serial equals the server serial. A code mismatch returns with
    ''' RegReturn unchanged. A server mismatch sets 3. A full match turns 1 into 4 and leaves 2 or 3
    ''' as they are.
    ''' </summary>
    Private Sub fCheckServerReg()
        gSoftRegInfo.RegRN = fDeRN()
        gSoftRegInfo.RegSN = fDeSN()
        ' From here on, RegSN and RegRN hold plaintext for the rest of the session.
        If gGetSoftwareRN(gSoftRegInfo.RegSN) <> gSoftRegInfo.RegRN Then
            Exit Sub
        End If
        gSoftRegInfo.ServerSN = fSysSet.gGetServerSN()
        If gSoftRegInfo.ServerSN = gSoftRegInfo.RegSN Then
            If gSoftRegInfo.RegReturn = 1 Then
                gSoftRegInfo.RegReturn = 4  '已過期/已註冊
            End If
        Else
            gSoftRegInfo.RegReturn = 3  '非法解密
        End If
    End Sub
    ''' <summary>
    ''' Runs the server check only when both encrypted columns are non-blank, which a row written
    ''' only by fWriteSoftFirstRun does not have. Any exception during decoding or the server lookup
    ''' gives 3.
    ''' </summary>
    Private Sub fGetSoftRegServerInfo()
        Try
            If gSoftRegInfo.RegRN.Trim <> "" And gSoftRegInfo.RegSN.Trim <> "" Then
                fCheckServerReg()
            End If
        Catch ex As Exception
            gSoftRegInfo.RegReturn = 3  '非法解密
        End Try

    End Sub
    ''' <summary>
    ''' Takes a serial and code typed by the user and rejects them with a message box unless the
    ''' code equals gGetSoftwareRN of the serial. Otherwise it stores both encrypted in c002 and
    ''' c003 of every tbl012 row. On success it raises 1 to 4 and keeps the plaintext in
    ''' gSoftRegInfo, setting ServerSN to the serial itself rather than querying the server.
    ''' </summary>
    Public Function gRegSoftware(ByVal mSN As String, ByVal mRN As String) As Boolean
        Dim result As Boolean
        ' Both sides are trimmed, so blanks around the typed code do not cause a rejection.
        If gGetSoftwareRN(mSN).Trim() <> mRN.Trim() Then
            MsgBox("註冊碼錯誤!", MsgBoxStyle.Information, "Msg")
            result = False
            GoTo L_END_gRegSoftware
        End If
        '加密注冊
        Dim SaveSN As String = mSN
        Dim SaveRN As String = mRN
        Try
            mSN = fSN(mSN)
            mRN = fRN(mRN)
            Dim Sql As String = "update tbl012 set c002=N'" & mSN & "',c003=N'" & mRN & "'"
            If fSysSet.gExecuteSQL(Sql) = True Then
                ' A 2 or 3 is left as it is, the same rule fCheckServerReg applies.
                If gSoftRegInfo.RegReturn = 1 Then
                    gSoftRegInfo.RegReturn = 4   '已過期/已註冊
                End If
                gSoftRegInfo.RegRN = SaveRN
                gSoftRegInfo.RegSN = SaveSN
                gSoftRegInfo.ServerSN = SaveSN
                result = True
            Else
                result = False
            End If
        Catch ex As Exception
            MsgBox("註冊資料錯誤!", MsgBoxStyle.Critical, "Msg")
            result = False
        End Try
L_END_gRegSoftware:
        gRegSoftware = result
    End Function

    ''' <summary>
    ''' Entry point for the registration check. The order matters: fGetSoftRegInfo sets the date
    ''' outcome first, and fGetSoftRegServerInfo can then raise only a 1 to 4 and never clears a 2
    ''' or 3.
    ''' </summary>
    Public Sub gLoadSoftRegInfo()
        If fSoftFirstRun() = True Then
            fWriteSoftFirstRun()
        Else
            fGetSoftRegInfo()
            fGetSoftRegServerInfo()
        End If
    End Sub

    ''' <summary>
    ''' 加載部門數據到ComboBox控件
    ''' </summary>
    ''' <param name="cboResult">輸出ComboBox控件</param>
    Public Sub gLoadDepartmentData(ByVal cboResult As ComboBox)
        ' Lists only rows with c005 = '1', using c002 as the bound value and c002_name as the
        ' shown text.
        Dim str_sql As String = "select c002,c002_name from v_t02 where c005='1' order by c002"
        Dim Dt As New DataTable
        Try
            fSysSet.gExecuteDT(str_sql, Dt)
            With cboResult
                .ValueMember = "c002"
                .DisplayMember = "c002_name"
                ' The member names are set before DataSource, so the control binds with them as
                ' soon as the table is attached; clearing Dt afterwards drops only the local
                ' reference.
                .DataSource = Dt
            End With
        Catch ex As Exception
            ' Errors reach the caller; Throw ex restarts the stack trace at this line.
            Throw ex
        Finally
            Dt = Nothing
        End Try
    End Sub
    '載入工序內容
    Public Sub gLoadProcessData(ByVal cboResult As ComboBox)
        ' The query returns c002 under the alias No and a combined code-and-name text under the
        ' name c002, so DisplayMember c002 shows the combined text.
        Dim str_sql As String = "select c001,c002 No,(c002+' '+c003) c002 from tbl020 order by c002"
        Dim Dt As New DataTable
        Try
            fSysSet.gExecuteDT(str_sql, Dt)
            With cboResult
                .ValueMember = "c001"
                .DisplayMember = "c002"
                .DataSource = Dt
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Dt = Nothing
        End Try
    End Sub
    '載入工序內容
    Public Sub gLoadProcessData(ByVal cboResult As ComboBox, ByVal ValueMemberNo As Boolean)
        ' Same query as the one-argument overload; ValueMemberNo picks the code column No instead
        ' of c001 as the bound value.
        Dim str_sql As String = "select c001,c002 No,(c002+' '+c003) c002 from tbl020 order by c002"
        Dim Dt As New DataTable
        Try
            fSysSet.gExecuteDT(str_sql, Dt)
            With cboResult
                If ValueMemberNo = True Then
                    .ValueMember = "No"
                Else
                    .ValueMember = "c001"
                End If
                .DisplayMember = "c002"
                .DataSource = Dt
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Dt = Nothing
        End Try
    End Sub
    '加載用戶數據到ComboxBox控件
    Public Sub gLoadUserData(ByVal cboResult As ComboBox)
        ' Lists only rows with c006 = '1', bound the same way as gLoadDepartmentData.
        Dim str_sql As String = "select c002,c002_name from v_t01 where c006='1' order by c002"
        Dim Dt As New DataTable
        Try
            fSysSet.gExecuteDT(str_sql, Dt)
            With cboResult
                .ValueMember = "c002"
                .DisplayMember = "c002_name"
                .DataSource = Dt
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Dt = Nothing
        End Try
    End Sub
    '加載維修狀態到ComboBox控件
    Public Sub gLoadRepairState(ByVal cboRepairState As ComboBox)
        ' Keeps rows of tbl014 with c003 = 7 except code G04, then binds c004 as the value and
        ' c002 as the text.
        Dim str_sql As String = "select c002,c004 from tbl014 where c003=7 and c004<>'G04' order by c004"
        Dim Dt As New DataTable
        ' The Catch below is empty, so a failed query leaves the combo as it was instead of
        ' reaching the caller.
        Try
            fSysSet.gExecuteDT(str_sql, Dt)
            With cboRepairState
                .ValueMember = "c004"
                .DisplayMember = "c002"
                .DataSource = Dt
            End With
        Catch ex As Exception
        Finally
            Dt = Nothing
        End Try
    End Sub
    '加載菜單到TreeView控件
    Public Sub gLoadMenuData(ByVal tvwResult As System.Windows.Forms.TreeView)
        ' Holds the key of the last top-level node created. ORDER BY mC002 keeps each group's rows
        ' together, so a change in mC002 means a new top-level node.
        Dim curr_ParentNode As String = ""
        Dim str_sql As String = "SELECT * FROM V_SysMenuList WHERE mC005='1' and sC007='1' ORDER BY mC002,sC003"
        Dim Dt As New DataTable
        Dim bolUseImage As Boolean = False
        Try
            tvwResult.Nodes.Clear()
            ' Image indices 0 and 1 are passed only when an ImageList is attached.
            If tvwResult.ImageList Is Nothing Then  '必須先設定ImageList屬性 Image
                bolUseImage = False
            Else
                bolUseImage = True
            End If
            fSysSet.gExecuteDT(str_sql, Dt)
            For r As Integer = 0 To Dt.Rows.Count - 1
                'Create main menu node
                If curr_ParentNode.Trim() <> Dt.Rows(r).Item("mC002").ToString().Trim() Then
                    If bolUseImage = True Then
                        tvwResult.Nodes.Add(Dt.Rows(r).Item("mC002").ToString().Trim(), Dt.Rows(r).Item("mC002_CN").ToString().Trim(), 0)
                    Else
                        tvwResult.Nodes.Add(Dt.Rows(r).Item("mC002").ToString().Trim(), Dt.Rows(r).Item("mC002_CN").ToString().Trim())
                    End If
                    ' Top-level nodes are tagged 1 and submenu nodes 2; each top-level node is
                    ' found again by its mC002 key.
                    tvwResult.Nodes(Dt.Rows(r).Item("mC002").ToString().Trim()).Tag = "1"
                    curr_ParentNode = Dt.Rows(r).Item("mC002").ToString().Trim()
                End If
                'Create Sub Menu
                If Dt.Rows(r).Item("sC003").ToString().Trim() <> "" Then
                    ' Rows with an empty sC003 produce only the top-level node. Other rows add a
                    ' child, keyed by sC003, under the node keyed by this row's mC002.
                    With tvwResult.Nodes(Dt.Rows(r).Item("mC002").ToString().Trim())
                        If bolUseImage = True Then
                            .Nodes.Add(Dt.Rows(r).Item("sC003").ToString().Trim(), Dt.Rows(r).Item("sC003_sub_cn").ToString().Trim(), 1)
                        Else
                            .Nodes.Add(Dt.Rows(r).Item("sC003").ToString().Trim(), Dt.Rows(r).Item("sC003_sub_cn").ToString().Trim())
                        End If
                        .Nodes(Dt.Rows(r).Item("sC003").ToString().Trim()).Tag = "2"
                    End With
                End If
            Next
            ' Expands every group once all nodes exist.
            tvwResult.ExpandAll()
        Catch ex As Exception
            Throw ex
        Finally
            Dt = Nothing
        End Try
    End Sub
    '加載設備到TreeView控件
    Public Sub gLoadMachineList(ByVal tvwResult As System.Windows.Forms.TreeView)
        ' Groups on a change in LineDesc, the first sort key, but keys each line node by LineID;
        ' machine nodes are keyed by MachineID.
        Dim dt As New DataTable
        Dim curr_ParentNode As String = ""
        Dim str_sql As String = "select LineID,LineDesc,MachineID,MachineNo,MachineName,ProcessID,ProcessDesc,UseComputer from dbo.V_MachineList order by LineDesc,ProcessDesc"
        Try
            tvwResult.Nodes.Clear()
            fSysSet.gExecuteDT(str_sql, dt)
            For r As Integer = 0 To dt.Rows.Count - 1
                'Create line node
                If curr_ParentNode.Trim() <> dt.Rows(r).Item("LineDesc").ToString().Trim() Then
                    ' Image indices 0 and 1 are passed whether or not an ImageList is set, unlike
                    ' gLoadMenuData.
                    tvwResult.Nodes.Add(dt.Rows(r).Item("LineID").ToString().Trim(), dt.Rows(r).Item("LineDesc").ToString().Trim(), 0)
                    tvwResult.Nodes(dt.Rows(r).Item("LineID").ToString().Trim()).Tag = "1"
                    curr_ParentNode = dt.Rows(r).Item("LineDesc").ToString().Trim()
                End If
                'Create machine node
                If dt.Rows(r).Item("MachineNo").ToString().Trim() <> "" Then
                    ' Rows with a blank MachineNo create only the line node.
                    With tvwResult.Nodes(dt.Rows(r).Item("LineID").ToString().Trim())
                        .Nodes.Add(dt.Rows(r).Item("MachineID").ToString().Trim(), dt.Rows(r).Item("MachineNo").ToString().Trim() & " " & dt.Rows(r).Item("MachineName").ToString().Trim(), 1)
                        With .Nodes(dt.Rows(r).Item("MachineID").ToString().Trim())
                            ' Packs eight fields separated by Chr(176). Splitting on that
                            ' character yields MachineID, LineID, LineDesc, MachineNo,
                            ' MachineName, ProcessID, ProcessDesc and UseComputer at indices 0 to
                            ' 7.
                            .Tag = dt.Rows(r).Item("MachineID").ToString().Trim() & Chr(176) & dt.Rows(r).Item("LineID").ToString().Trim() & Chr(176) & _
                                   dt.Rows(r).Item("LineDesc").ToString().Trim() & Chr(176) & dt.Rows(r).Item("MachineNo").ToString().Trim() & Chr(176) & _
                                   dt.Rows(r).Item("MachineName").ToString().Trim() & Chr(176) & dt.Rows(r).Item("ProcessID").ToString().Trim() & Chr(176) & _
                                   dt.Rows(r).Item("ProcessDesc").ToString().Trim() & Chr(176) & dt.Rows(r).Item("UseComputer").ToString().Trim()
                        End With
                    End With
                End If
            Next
            tvwResult.ExpandAll()
        Catch ex As Exception
            Throw ex
        Finally
            dt = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 獲取工單
    ''' </summary>
    ''' <param name="mWoNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>工單編號</returns>
    Public Function gFindWoNo(ByVal mWoNo As String) As String
        ' Each gFind method follows this pattern: the keyword is trimmed, single quotes are
        ' doubled, and it is wrapped in % wildcards, so an empty keyword lists every row. On OK
        ' the picked value replaces the keyword; on cancel or any exception the original,
        ' untrimmed argument comes back.
        Try
            Dim str_sql As String = "select c002 N'工單編號',(c003_no+' '+c003_name) N'客戶',C005_name N'工單類型',c006_no N'機種',c009 N'生產數量' from v_t39 where c002 like N'%" + mWoNo.Trim.Replace("'", "''") + "%' order by c002"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 800, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                ' Index 0 lines up with c002, the first selected column.
                mWoNo = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindWoNo = mWoNo
    End Function

    ''' <summary>
    ''' 獲取用戶編號
    ''' </summary>
    ''' <param name="mUserNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>用戶編號</returns>
    Public Function gFindUserNo(ByVal mUserNo As String) As String
        Try
            ' Only rows with c006 = '1' are offered, and the match is on c002 alone.
            Dim str_sql As String = "select c002 N'編號',c004 N'名稱' from tbl001 where c006='1' and c002 like N'%" + mUserNo.Trim.Replace("'", "''") + "%' order by c002"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mUserNo = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindUserNo = mUserNo
    End Function

    ''' <summary>
    ''' 獲取工廠線別
    ''' </summary>
    ''' <param name="mLineNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>工廠線別</returns>
    Public Function gFindLineNo(ByVal mLineNo As String) As String
        Try
            ' The match is on the code column c002, not on the name.
            Dim str_sql As String = "select c002 N'編號',c003 N'名稱' from tbl030 where c002 like N'%" & mLineNo.Trim().Replace("'", "''") & "%' order by c002"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mLineNo = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindLineNo = mLineNo
    End Function

    ''' <summary>
    ''' 獲取工廠設備號
    ''' </summary>
    ''' <param name="mMachineNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>工廠設備號</returns>
    Public Function gFindMachineNo(ByVal mMachineNo As String) As String
        Try
            ' Rows with a null or empty MachineNo are excluded before the LIKE test.
            Dim str_sql As String = "select LineDesc N'線別',ProcessDesc N'工藝別',MachineNo N'編號',MachineName N'名稱' from dbo.V_MachineList where isnull(MachineNo,'')<>'' and MachineNo like N'%" & mMachineNo.Trim().Replace("'", "''") & "%' order by LineDesc,ProcessDesc,MachineNo"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 800, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                ' Index 2 lines up with MachineNo, the third column of the select list.
                mMachineNo = Dqi.ReturnValues(2)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindMachineNo = mMachineNo
    End Function

    ''' <summary>
    ''' 獲取不良代碼
    ''' </summary>
    ''' <param name="mBadcode">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>不良代碼</returns>
    Public Function gFindBadcode(ByVal mBadcode As String) As String
        Try
            ' Matches on c003 only, though rows are sorted by c002_name first.
            Dim str_sql As String = "select c002_name N'工藝別',c003 N'編號',c004 N'名稱' from v_t23 where c003 like N'%" & mBadcode.Trim().Replace("'", "''") & "%' order by c002_name,c003"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                ' Index 1 lines up with c003, the code column.
                mBadcode = Dqi.ReturnValues(1)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindBadcode = mBadcode
    End Function
    ''' <summary>
    ''' 獲取PN
    ''' </summary>
    ''' <param name="mPN">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>PN</returns>
    Public Function gFindPN(ByVal mPN As String) As String
        Try
            ' Searches tbl024 by c002; the other columns are shown to help the choice.
            Dim str_sql As String = "select c002 N'編號',c003 N'名稱',c004 N'封裝方式',c005 N'規格',c006 N'備註' from tbl024 where c002 like N'%" & mPN.Trim().Replace("'", "''") & "%' order by c002"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 800, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mPN = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindPN = mPN
    End Function
    ''' <summary>
    ''' 獲取維修單號
    ''' </summary>
    ''' <param name="mRepairNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>維修單號</returns>
    Public Function gFindRepairNo(ByVal mRepairNo As String) As String
        Try
            ' Each NG column joins a number and a name with a space; the search applies to
            ' RepairNo only.
            Dim str_sql As String = "select RepairNo N'維修單號',Barcode N'條碼編號',WoNo N'工單編號',WoModelNo N'機種',(MachineLineNo+' '+MachineLineName) N'NG線別',(MachineNo+' '+MachineName) N'NG機台'," & _
                                    "(CurrentRouteNo+' '+CurrentRouteName) N'NG工藝別',UserName N'NG作業員',BarcodeTime N'NG時間' " & _
                                    "from v_t43 where RepairNo like N'%" & mRepairNo.Trim().Replace("'", "''") & "%' order by RepairNo"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 800, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mRepairNo = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindRepairNo = mRepairNo
    End Function

    ''' <summary>
    ''' 獲取用盤編號
    ''' </summary>
    ''' <param name="mPkgNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>用盤編號</returns>
    Public Function gFindPkgNo(ByVal mPkgNo As String) As String
        Try
            ' GROUP BY collapses repeated BarcodePkgNo values from v_t41 into one row each, and
            ' empty ones are excluded.
            Dim str_sql As String = "select BarcodePkgNo N'編號' from v_t41 where BarcodePkgNo like N'%" & mPkgNo.Trim().Replace("'", "''") & "%' and BarcodePkgNo<>'' group by BarcodePkgNo order by BarcodePkgNo"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mPkgNo = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindPkgNo = mPkgNo
    End Function
    ''' <summary>
    ''' 獲取錫渣編號
    ''' </summary>
    ''' <param name="mTinNo">傳入參數為空或者是模糊查詢錫渣編號</param>
    ''' <returns>錫渣編號</returns>
    Public Function gFindUseTinNo(ByVal mTinNo As String) As String
        Try
            ' Grouping on both TinNo and TinOpenTime lists a TinNo once per distinct open time.
            Dim str_sql As String = "select TinNo N'編號',TinOpenTime N'開封時間' from v_t41 where TinNo like N'%" & mTinNo.Trim().Replace("'", "''") & "%' and tinno<>'' group by TinNo,TinOpenTime order by TinNo"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mTinNo = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindUseTinNo = mTinNo
    End Function

    ''' <summary>
    ''' 獲取鋼板編號
    ''' </summary>
    ''' <param name="mSteelNo">傳入參數為空或者是模糊查詢鋼板編號</param>
    ''' <returns>鋼板編號</returns>
    Public Function gFindUseSteelNo(ByVal mSteelNo As String) As String
        Try
            ' Same distinct-value search as gFindPkgNo, over SteelNo.
            Dim str_sql As String = "select SteelNo N'編號' from v_t41 where SteelNo like N'%" & mSteelNo.Trim().Replace("'", "''") & "%' and SteelNo<>'' group by SteelNo order by SteelNo"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mSteelNo = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindUseSteelNo = mSteelNo
    End Function

    ''' <summary>
    ''' 獲取刮刀編號
    ''' </summary>
    ''' <param name="mScraperNo">傳入參數為空或者是模糊查詢刮刀編號</param>
    ''' <returns>刮刀編號</returns>
    Public Function gFindUseScraperNo(ByVal mScraperNo As String) As String
        Try
            ' Same distinct-value search, over ScraperNo.
            Dim str_sql As String = "select ScraperNo N'編號' from v_t41 where ScraperNo like N'%" & mScraperNo.Trim().Replace("'", "''") & "%' and ScraperNo<>'' group by ScraperNo order by ScraperNo"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mScraperNo = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindUseScraperNo = mScraperNo
    End Function


    ''' <summary>
    ''' 獲取客戶編號
    ''' </summary>
    ''' <param name="mCustomerNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>客戶編號</returns>
    Public Function gFindCustomerNo(ByVal mCustomerNo As String) As String
        Try
            ' Limited to c003 = 'H01' and c005 = '1'; gFindVenderNo reads the same table with H02.
            Dim str_sql As String = "SELECT c002 N'編號',c004 N'名稱' FROM tbl017 WHERE c003='H01' and c005='1' and C002 LIKE N'%" & mCustomerNo.Trim().Replace("'", "''") & "%' ORDER BY C002"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                ' The picked value is trimmed here, unlike in the earlier gFind methods.
                mCustomerNo = Dqi.ReturnValues(0).Trim()
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindCustomerNo = mCustomerNo
    End Function

    ''' <summary>
    ''' 獲取供應商編號
    ''' </summary>
    ''' <param name="mVenderNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>供應商編號</returns>
    Public Function gFindVenderNo(ByVal mVenderNo As String) As String
        Try
            ' Same query as gFindCustomerNo, with c003 = 'H02'.
            Dim str_sql As String = "SELECT c002 N'編號',c004 N'名稱' FROM tbl017 WHERE c003='H02' and c005='1' and C002 LIKE N'%" & mVenderNo.Trim().Replace("'", "''") & "%' ORDER BY C002"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mVenderNo = Dqi.ReturnValues(0).Trim()
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindVenderNo = mVenderNo
    End Function


    ''' <summary>
    ''' 獲取供應商料號
    ''' </summary>
    ''' <param name="mVenderPN">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>供應商料號</returns>
    Public Function gFindVenderPN(ByVal mVenderPN As String) As String
        Try
            ' distinct together with the isnull test lists each non-empty c006 once.
            Dim str_sql As String = "SELECT distinct c006 N'PN' FROM tbl038 WHERE isnull(c006,'')<>'' and C006 LIKE N'%" & mVenderPN.Trim().Replace("'", "''") & "%' ORDER BY C006"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mVenderPN = Dqi.ReturnValues(0).Trim()
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindVenderPN = mVenderPN
    End Function
    ''' <summary>
    ''' 獲取盛料盤編號
    ''' </summary>
    ''' <param name="mTrayNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>盛料盤編號</returns>
    Public Function gFindTrayNo(ByVal mTrayNo As String) As String
        Try
            ' The search is on c002, the tray number; supplier and material columns are only
            ' shown.
            Dim str_sql As String = "SELECT c002 N'Tray No',(c003_no+' '+c003_name) N'供應商',c004_no N'料號',c004_name N'物料名稱',c005 N'Lot No',c006 N'供應商料號',c007 N'D/C',c008 N'數量' FROM v_t38 WHERE c002 LIKE N'%" & mTrayNo.Trim().Replace("'", "''") & "%' ORDER BY C002"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 800, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mTrayNo = Dqi.ReturnValues(0).Trim()
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindTrayNo = mTrayNo
    End Function
    ''' <summary>
    ''' 獲取機種編號
    ''' </summary>
    ''' <param name="mModelNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>機種編號</returns>
    Public Function gFindModelNo(ByVal mModelNo As String) As String
        Try
            ' Only rows with c007 = '1' are offered.
            Dim str_sql As String = "SELECT c002 N'編號',c003 N'名稱',c004 N'客戶機種',c005 N'內包數量',c006 N'外包數量',c008 N'備註' FROM tbl019 WHERE c007='1' and C002 LIKE N'%" & mModelNo.Trim().Replace("'", "''") & "%' ORDER BY C002"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 800, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mModelNo = Dqi.ReturnValues(0).Trim()
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindModelNo = mModelNo
    End Function

    ''' <summary>
    ''' 獲取出貨單編號
    ''' </summary>
    ''' <param name="mShipmentNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>出貨單號</returns>
    Public Function gFindShipmentNo(ByVal mShipmentNo As String) As String
        Try
            ' The search is on c002 only; the other columns are shown for choosing.
            Dim str_sql As String = "select c002 N'出貨單號',c003 N'訂單編號',c004_no N'機種',c004_cusno N'客戶機種',c005 N'出貨數量',c006 N'出貨日期',c007 N'出貨地點'," & _
                                    "(c008_no+' '+c008_name) N'客戶',c009 N'客戶PO',c010 N'收貨地點' from v_t45 where c002 like N'%" & mShipmentNo.Trim().Replace("'", "''") & "%' order by c002"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 800, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mShipmentNo = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindShipmentNo = mShipmentNo
    End Function

    ''' <summary>
    ''' 獲取訂單編號
    ''' </summary>
    ''' <param name="mOrderNo">傳入參數為空或者是模糊查詢訂單編號</param>
    ''' <returns>訂單編號</returns>
    Public Function gFindOrderNo(ByVal mOrderNo As String) As String
        Try
            Dim str_sql As String = "select customerno N'客戶編號',customername N'客戶名稱',orderno N'訂單編號' from V_Order where orderno like N'%" & mOrderNo.Trim().Replace("'", "''") & "%' order by customerno,orderno"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                ' Index 2 lines up with orderno, so the order number rather than the customer
                ' number comes back.
                mOrderNo = Dqi.ReturnValues(2)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindOrderNo = mOrderNo
    End Function

    ''' <summary>
    ''' 獲取客戶機種編號
    ''' </summary>
    ''' <param name="mCustomerModelNo">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>客戶機種編號</returns>
    Public Function gFindCustomerModelNo(ByVal mCustomerModelNo As String) As String
        Try
            Dim str_sql As String = "select ModelNo N'機種編號',ModelName N'機種名稱',CustomerModelNo N'客戶機種' from V_CustomerModel where CustomerModelNo like N'%" & mCustomerModelNo.Trim().Replace("'", "''") & "%' order by CustomerModelNo"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                ' Index 2 returns CustomerModelNo, the third column and the one searched.
                mCustomerModelNo = Dqi.ReturnValues(2)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindCustomerModelNo = mCustomerModelNo
    End Function

    ''' <summary>
    ''' 獲取客戶PO編號
    ''' </summary>
    ''' <param name="mCustomerPO">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>客戶PO編號</returns>
    Public Function gFindCustomerPO(ByVal mCustomerPO As String) As String
        Try
            Dim str_sql As String = "select CustomerNo N'客戶編號',CustomerName N'客戶名稱',CustomerPO N'訂單編號' from V_CustomerPO where CustomerPO like N'%" & mCustomerPO.Trim().Replace("'", "''") & "%' order by CustomerNo,CustomerPO"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                ' Index 2 returns CustomerPO, the third column and the one searched.
                mCustomerPO = Dqi.ReturnValues(2)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindCustomerPO = mCustomerPO
    End Function

    ''' <summary>
    ''' 獲取出貨地點
    ''' </summary>
    ''' <param name="mShipmentAddress">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>出貨地點</returns>
    Public Function gFindShipmentAddress(ByVal mShipmentAddress As String) As String
        Try
            ' Lists each distinct non-empty c007 from tbl045.
            Dim str_sql As String = "select c007 N'出貨地點' from tbl045 where isnull(c007,'')<>'' and c007 like N'%" & mShipmentAddress.Trim().Replace("'", "''") & "%' group by c007 order by c007"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mShipmentAddress = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindShipmentAddress = mShipmentAddress
    End Function


    ''' <summary>
    ''' 獲取收貨地點
    ''' </summary>
    ''' <param name="mAcceptAddress">傳入參數為空或者是模糊查詢關鍵字</param>
    ''' <returns>收貨地點</returns>
    Public Function gFindAcceptAddress(ByVal mAcceptAddress As String) As String
        Try
            ' Same as gFindShipmentAddress, over c010.
            Dim str_sql As String = "select c010 N'收貨地點' from tbl045 where isnull(c010,'')<>'' and c010 like N'%" & mAcceptAddress.Trim().Replace("'", "''") & "%' group by c010 order by c010"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mAcceptAddress = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindAcceptAddress = mAcceptAddress
    End Function

    ''' <summary>
    ''' 獲取出貨棧板
    ''' </summary>
    ''' <param name="mShipmentPallet">傳入參數為空或者是模糊查詢棧板</param>
    ''' <returns>棧板編號</returns>
    Public Function gFindShipmentPallet(ByVal mShipmentPallet As String) As String
        Try
            ' Lists each distinct non-empty c004 from tbl046.
            Dim str_sql As String = "select c004 N'出貨棧板' from tbl046 where isnull(c004,'')<>'' and c004 like N'%" & mShipmentPallet.Trim().Replace("'", "''") & "%' group by c004 order by c004"
            Dim Dqi As DataQueryItems
            Dqi = fSysSet.gShowFormsSearchData(str_sql, 0, 532, 438)
            If Dqi.DlgResult = DialogResult.OK Then
                mShipmentPallet = Dqi.ReturnValues(0)
            End If
        Catch ex As Exception
            '有錯誤繼續執行
        End Try
        gFindShipmentPallet = mShipmentPallet
    End Function

End Class
