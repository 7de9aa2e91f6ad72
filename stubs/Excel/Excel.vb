' Excel stand-in: Excel (COM) cannot be had, so this assembly, named like the interop one, holds only
' the members the code calls and does their work on real .xls (BIFF8) files through NPOI.
' CreateObject("Excel.Application") finds Application by its ProgId.
' PrintOut is the printer stand-in: it appends the sheet's non-empty cells (one line per row, the
' cells' text tab-separated, a form feed line ending each printout) in UTF-8 to the file named by
' the environment variable EXCEL_PRINTOUT, or else to printout.txt beside the running program.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public DisplayAlerts As Boolean = True
        Public Visible As Boolean
        Public Selection As Object
        Public ReadOnly Workbooks As New Workbooks(Me)

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return Workbooks.L.LastOrDefault()
            End Get
        End Property

        Public Sub Quit()
            Workbooks.L.Clear()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Friend ReadOnly L As New List(Of Workbook)
        Private ReadOnly App As Application

        Friend Sub New(a As Application)
            App = a
        End Sub

        Public Function Add() As Workbook
            Dim w As New HSSFWorkbook
            For i As Integer = 1 To 3
                w.CreateSheet("Sheet" & i)
            Next
            Return Opened(w)
        End Function

        Public Function Open(file As String) As Workbook
            Using s As New FileStream(file, FileMode.Open, FileAccess.Read)
                Return Opened(New HSSFWorkbook(s))
            End Using
        End Function

        Private Function Opened(w As HSSFWorkbook) As Workbook
            Dim b As New Workbook With {.App = App, .W = w, .Worksheets = New Sheets}
            b.Worksheets.B = b
            L.Add(b)
            Return b
        End Function
    End Class

    Public Class Workbook
        Friend App As Application
        Friend W As HSSFWorkbook
        Public Worksheets As Sheets

        Public Sub SaveAs(file As String)
            Using s As New FileStream(file, FileMode.Create)
                W.Write(s)
            End Using
        End Sub

        ' Closed without saving, as Excel does with its alerts off.
        Public Sub Close()
            App.Workbooks.L.Remove(Me)
        End Sub
    End Class

    Public Class Sheets
        Friend B As Workbook

        ' A 1-based index or a sheet name.
        Default Public ReadOnly Property Item(index As Object) As Worksheet
            Get
                Dim s As ISheet = If(TypeOf index Is String, B.W.GetSheet(index), B.W.GetSheetAt(CInt(index) - 1))
                If s Is Nothing Then Throw New COMException("No sheet " & index)
                Return New Worksheet With {.B = B, .S = s}
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return B.W.NumberOfSheets
            End Get
        End Property

        ' As in Excel, the new sheet goes before the active one and becomes active.
        Public Function Add() As Worksheet
            Dim n As Integer = Count + 1
            Do While B.W.GetSheet("Sheet" & n) IsNot Nothing
                n += 1
            Loop
            Dim a As Integer = B.W.ActiveSheetIndex
            Dim s As ISheet = B.W.CreateSheet("Sheet" & n)
            B.W.SetSheetOrder(s.SheetName, a)
            B.W.SetActiveSheet(a)
            B.W.SetSelectedTab(a)
            Return New Worksheet With {.B = B, .S = s}
        End Function
    End Class

    Public Class Worksheet
        Friend B As Workbook
        Friend S As ISheet

        Public Property Name As String
            Get
                Return S.SheetName
            End Get
            Set(value As String)
                B.W.SetSheetName(B.W.GetSheetIndex(S), value)
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 0, 0, 65535, 255)
            End Get
        End Property

        Public ReadOnly Property Range(cell1 As Object, cell2 As Object) As Range
            Get
                Dim a As Range = cell1, b As Range = cell2
                Return New Range(Me, a.R1, a.C1, b.R2, b.C2)
            End Get
        End Property

        ' The cells in use, from the first to the last used row and column (A1 on an empty sheet).
        Public ReadOnly Property UsedRange As Range
            Get
                Dim c1 As Integer = 255, c2 As Integer = 0
                For Each r As IRow In S
                    If r.LastCellNum > 0 Then c1 = Math.Min(c1, r.FirstCellNum) : c2 = Math.Max(c2, r.LastCellNum - 1)
                Next
                Return New Range(Me, S.FirstRowNum, Math.Min(c1, c2), S.LastRowNum, c2)
            End Get
        End Property

        Public Sub [Select]()
            B.W.SetActiveSheet(B.W.GetSheetIndex(S))
        End Sub

        Public Sub SaveAs(file As String)
            B.SaveAs(file)
        End Sub

        Public Sub PrintOut()
            Dim f As String = Environment.GetEnvironmentVariable("EXCEL_PRINTOUT")
            If String.IsNullOrEmpty(f) Then f = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "printout.txt")
            Dim t As New System.Text.StringBuilder
            For Each r As IRow In S
                Dim l = From c In r.Cells Let x = New Range(Me, c.RowIndex, c.ColumnIndex, 0, 0).Text Where x <> "" Select x
                If l.Any Then t.AppendLine(String.Join(vbTab, l))
            Next
            File.AppendAllText(f, t.ToString & vbFormFeed & Environment.NewLine)
        End Sub
    End Class

    ' Cells R1..R2, C1..C2 (0-based) of a sheet; Rows and Columns give the same cells counted by row or column.
    Public Class Range
        Friend ReadOnly R1, C1, R2, C2 As Integer
        Private ReadOnly Sh As Worksheet
        Private By As Integer

        Friend Sub New(s As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Sh = s : Me.R1 = r1 : Me.C1 = c1 : Me.R2 = Math.Max(r1, r2) : Me.C2 = Math.Max(c1, c2)
        End Sub

        ' Cells(row, column), 1-based from the range's first cell; setting it sets that cell's value.
        Default Public Property Item(row As Object, column As Object) As Object
            Get
                Return New Range(Sh, R1 + row - 1, C1 + column - 1, 0, 0)
            End Get
            Set(value As Object)
                Item(row, column).Value = value
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Sh, R1, C1, R2, C2) With {.By = 1}
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Sh, R1, C1, R2, C2) With {.By = 2}
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return If(By = 1, 1, C2 - C1 + 1) * If(By = 2, 1, R2 - R1 + 1)
            End Get
        End Property

        Private Function Cell(Optional make As Boolean = False) As ICell
            Dim r As IRow = Sh.S.GetRow(R1)
            If r Is Nothing AndAlso make Then r = Sh.S.CreateRow(R1)
            Dim c As ICell = r?.GetCell(C1)
            If c Is Nothing AndAlso make Then c = r.CreateCell(C1)
            Return c
        End Function

        ' The first cell's value: a number as Double (a date as Date), text as String, empty as Nothing.
        ' Setting "" empties the cell.
        Public Property Value As Object
            Get
                Dim c As ICell = Cell()
                If c Is Nothing Then Return Nothing
                Dim t As CellType = If(c.CellType = CellType.Formula, c.CachedFormulaResultType, c.CellType)
                If t = CellType.Numeric Then Return If(DateUtil.IsCellDateFormatted(c), CObj(c.DateCellValue), c.NumericCellValue)
                If t = CellType.String Then Return c.StringCellValue
                If t = CellType.Boolean Then Return c.BooleanCellValue
                Return Nothing
            End Get
            Set(v As Object)
                Dim c As ICell = Cell(True)
                If TypeOf v IsNot String AndAlso IsNumeric(v) Then
                    c.SetCellValue(CDbl(v))
                ElseIf v & "" = "" Then
                    c.SetBlank()
                Else
                    c.SetCellValue(v.ToString)
                End If
            End Set
        End Property

        ' The first cell's value as shown.
        Public ReadOnly Property Text As String
            Get
                Dim c As ICell = Cell()
                Return If(c Is Nothing, "", New DataFormatter().FormatCellValue(c, Sh.B.W.GetCreationHelper.CreateFormulaEvaluator))
            End Get
        End Property

        Public Sub [Select]()
            Sh.B.App.Selection = Me
        End Sub

        ' Sets the number format of every cell of the range ("@" = text).
        Public WriteOnly Property NumberFormatLocal As String
            Set(f As String)
                Dim st As ICellStyle = Sh.B.W.CreateCellStyle
                st.DataFormat = Sh.B.W.CreateDataFormat.GetFormat(f)
                For r As Integer = R1 To R2
                    For c As Integer = C1 To C2
                        Dim x As New Range(Sh, r, c, 0, 0)
                        x.Cell(True).CellStyle = st
                    Next
                Next
            End Set
        End Property
    End Class

End Namespace
