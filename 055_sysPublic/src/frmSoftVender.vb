''' <summary>
''' The vendor dialog that gShowSoftwareVender shows after a licence countdown has closed a form:
''' the program, its maker and the licence state from gSoftRegInfo.RegReturn.
''' </summary>
Public Class frmSoftVender
    Inherits System.Windows.Forms.Form
    Friend WithEvents lblInfo As New Label
    Friend WithEvents btnOK As New Button

    Public Sub New()
        Me.Text = "軟體供應商"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(400, 160)
        lblInfo.SetBounds(12, 12, 376, 100)
        btnOK.SetBounds(156, 120, 88, 28)
        btnOK.Text = "確定"
        btnOK.DialogResult = Windows.Forms.DialogResult.OK
        Me.AcceptButton = btnOK
        Me.Controls.AddRange(New Control() {lblInfo, btnOK})
        Dim strState As String
        Select Case clsPublic.gSoftRegInfo.RegReturn
            Case clsPublic.enSoftRegResult.enMinRestart : strState = "軟體試用中,請向軟體供應商註冊!"
            Case clsPublic.enSoftRegResult.enNumberTimes : strState = "軟體試用期已過,請向軟體供應商註冊!"
            Case Else : strState = "軟體註冊資料錯誤,請與軟體供應商聯繫!"
        End Select
        lblInfo.Text = clsPublic.gUserLoginInfo.ProgramName & vbCrLf & clsPublic.gUserLoginInfo.ProgramCompany & vbCrLf & vbCrLf & strState
    End Sub
End Class
