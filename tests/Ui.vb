Imports System.Reflection

''' <summary>
''' Runs the program's own code as a user does: the message boxes and pick lists that it opens are
''' answered here, and their texts kept.
''' </summary>
Public Module Ui
    Private fMessages As New List(Of String)
    Private fAnswers As New Queue(Of DialogResult)

    ''' <summary>Runs act; each message box gets the next answer (OK when none is left). Returns the texts shown.</summary>
    Public Function Run(ByVal act As Action, ByVal ParamArray answers() As DialogResult) As List(Of String)
        fMessages.Clear()
        fAnswers = New Queue(Of DialogResult)(answers)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, AddressOf fTick
            t.Start()
            act()
        End Using
        Application.DoEvents()
        Return New List(Of String)(fMessages)
    End Function

    ''' <summary>Clicks a button or toolbar button of the form, by its name.</summary>
    Public Function Click(ByVal frm As Form, ByVal name As String, ByVal ParamArray answers() As DialogResult) As List(Of String)
        Return Run(Sub() Item(frm, name).PerformClick(), answers)
    End Function

    ''' <summary>A control or toolbar item of the form (or of its base form), by its name.</summary>
    Public Function Item(ByVal frm As Form, ByVal name As String) As Object
        Dim t As Type = frm.GetType()
        While t IsNot Nothing
            Dim f = t.GetField("_" & name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(frm)
            t = t.BaseType
        End While
        Return frm.Controls.Find(name, True).First()
    End Function

    ''' <summary>The pick list (frmSearchData) takes the first row that holds this text; "" takes the first row.</summary>
    Public Pick As String = ""
    ''' <summary>The file that a file dialog takes; "" keeps the name the code proposed.</summary>
    Public FileName As String = ""

    Private Function fAll(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(fAll(x)))
    End Function

    ''' <summary>The form's status text (frmBaseForm's sbInfo).</summary>
    Public Function Info(ByVal frm As Form) As String
        Return Item(frm, "sbInfo").Text
    End Function

    Private Sub fTick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                fMessages.Add(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                f.DialogResult = If(fAnswers.Count > 0, fAnswers.Dequeue(), DialogResult.OK)
            ElseIf TypeOf f Is frmSearchData Then
                Dim dgv = CType(f, frmSearchData).dgView
                Dim row = dgv.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) (c.Value & "").ToString().Contains(Pick)))
                If row IsNot Nothing Then dgv.ClearSelection() : row.Selected = True
                fMessages.Add("pick:" & If(row Is Nothing, "", row.Cells(0).Value & ""))
                Item(f, "btnOK").PerformClick()
            ElseIf f.Text = "Save As" OrElse f.Text = "Open" Then
                ' Mono's file dialog: the file name goes into its name box, then its Save/Open button.
                Dim all = fAll(f)
                If FileName <> "" Then all.OfType(Of ComboBox)().First(Function(c) c.Visible AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                fMessages.Add(f.Text)
                all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = f.Text.Split(" "c)(0)).PerformClick()
            Else
                fMessages.Add(If(TypeOf f Is frmError, CType(f, frmError).txtErr.Text, f.Text))
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub
End Module
