' Stand-in for the Excel automation library (Microsoft.Office.Interop.Excel), which cannot be had
' here. Written from the program's own calls: only the members it uses. A workbook is kept in a
' plain text file: a line "[name]" starts a sheet, each following line is one row (row 1 first)
' with its cells separated by TAB. Open reads that file and SaveAs writes it back.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum

    Public Class Application
        Private ReadOnly _workbooks As New Workbooks()

        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        Public ReadOnly Property Application As Global.Microsoft.Office.Interop.Excel.Application
            Get
                Return Me
            End Get
        End Property

        ' The sheets of the workbook opened last.
        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _workbooks.Active.Worksheets
            End Get
        End Property

        Public Sub Quit()
            _workbooks.Close()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly books As New List(Of Workbook)

        Friend ReadOnly Property Active As Workbook
            Get
                Return If(books.Count = 0, Nothing, books(books.Count - 1))
            End Get
        End Property

        ' The program passes only the file name, sometimes followed by unused arguments.
        Public Function Open(Filename As String, ParamArray Unused() As Object) As Workbook
            Dim path As String = Workbook.MapPath(Filename)
            If Not File.Exists(path) Then
                Throw New COMException("'" & Filename & "' could not be found.", &H800A03EC)
            End If
            Dim book As New Workbook()
            Dim sheet As Worksheet = Nothing
            For Each line As String In File.ReadAllLines(path)
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    sheet = book.Worksheets.Add(line.Substring(1, line.Length - 2))
                ElseIf sheet IsNot Nothing Then
                    sheet.LastRow += 1
                    Dim texts() As String = line.Split(ControlChars.Tab)
                    For c As Integer = 0 To texts.Length - 1
                        sheet.SetValue(sheet.LastRow, c + 1, Worksheet.FromText(texts(c)))
                    Next
                End If
            Next
            books.Add(book)
            Return book
        End Function

        Public Sub Close()
            books.Clear()
        End Sub
    End Class

    Public Class Workbook
        Private ReadOnly _sheets As New Sheets(Me)

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        ' Writes every sheet, up to its last used row and column, to Filename; ".xls" is added
        ' when the name has no extension.
        ' The program names CreateBackup and AccessMode (7th place); the others stay empty.
        Public Sub SaveAs(Filename As String, Optional Unused2 As Object = Nothing, Optional Unused3 As Object = Nothing,
                          Optional Unused4 As Object = Nothing, Optional Unused5 As Object = Nothing,
                          Optional CreateBackup As Object = Nothing,
                          Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange)
            Dim target As String = MapPath(Filename)
            If System.IO.Path.GetExtension(target) = "" Then target &= ".xls"
            Dim text As New System.Text.StringBuilder()
            For Each sheet As Worksheet In _sheets.List
                text.Append("[" & sheet.Name & "]" & vbLf)
                Dim lastCol As Integer = sheet.LastUsed(False)
                For r As Integer = 1 To sheet.LastUsed(True)
                    Dim cells As New List(Of String)
                    For c As Integer = 1 To lastCol
                        cells.Add(sheet.GetText(r, c))
                    Next
                    text.Append(String.Join(vbTab, cells) & vbLf)
                Next
            Next
            File.WriteAllText(target, text.ToString())
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub

        ' Paths in the program are written with "\"; off Windows they become "/".
        ' On a system with "/" paths, "\" becomes "/", and a folder or file not found as written is
        ' matched without regard to case, as Windows does. Windows drops a trailing dot from a file
        ' name ("x.xls." is "x.xls").
        Friend Shared Function MapPath(p As String) As String
            p = p.TrimEnd("."c)
            If System.IO.Path.DirectorySeparatorChar = "\"c Then Return p
            Dim parts() As String = p.Replace("\", "/").Split("/"c)
            Dim result As String = parts(0)
            For i As Integer = 1 To parts.Length - 1
                Dim folder As String = If(result = "", "/", result)
                Dim candidate As String = folder.TrimEnd("/"c) & "/" & parts(i)
                If Not File.Exists(candidate) AndAlso Not Directory.Exists(candidate) AndAlso Directory.Exists(folder) Then
                    For Each entry As String In Directory.GetFileSystemEntries(folder)
                        If String.Equals(System.IO.Path.GetFileName(entry), parts(i), StringComparison.OrdinalIgnoreCase) Then candidate = entry
                    Next
                End If
                result = candidate
            Next
            Return result
        End Function
    End Class

    Public Class Sheets
        Friend ReadOnly List As New List(Of Worksheet)
        Private ReadOnly Book As Workbook

        Friend Sub New(book As Workbook)
            Me.Book = book
        End Sub

        ' A sheet by its name (any case) or by its 1-based number.
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    For Each sheet As Worksheet In List
                        If String.Equals(sheet.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return sheet
                    Next
                ElseIf CInt(Index) >= 1 AndAlso CInt(Index) <= List.Count Then
                    Return List(CInt(Index) - 1)
                End If
                Throw New COMException("Invalid index.", &H8002000B)
            End Get
        End Property

        Friend Function Add(name As String) As Worksheet
            Dim sheet As New Worksheet(Book, name)
            List.Add(sheet)
            Return sheet
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly values As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Private ReadOnly Book As Workbook
        Friend LastRow As Integer

        Friend Sub New(book As Workbook, name As String)
            Me.Book = book
            Me.Name = name
        End Sub

        Public Property Name As String

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 16384)
            End Get
        End Property

        ' The block from the first to the last row and column that hold a value (A1 when empty).
        Public ReadOnly Property UsedRange As Range
            Get
                If values.Count = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Dim r1 As Integer = Integer.MaxValue, c1 As Integer = Integer.MaxValue
                For Each key As Tuple(Of Integer, Integer) In values.Keys
                    r1 = Math.Min(r1, key.Item1)
                    c1 = Math.Min(c1, key.Item2)
                Next
                Return New Range(Me, r1, c1, LastUsed(True), LastUsed(False))
            End Get
        End Property

        ' Saving a sheet saves its workbook.
        Public Sub SaveAs(Filename As String)
            Book.SaveAs(Filename)
        End Sub

        Friend Function LastUsed(row As Boolean) As Integer
            Dim last As Integer = 0
            For Each key As Tuple(Of Integer, Integer) In values.Keys
                last = Math.Max(last, If(row, key.Item1, key.Item2))
            Next
            Return last
        End Function

        Friend Function GetValue(r As Integer, c As Integer) As Object
            Dim v As Object = Nothing
            values.TryGetValue(Tuple.Create(r, c), v)
            Return v
        End Function

        ' A leading apostrophe only marks the entry as text, as when typed into Excel.
        Friend Sub SetValue(r As Integer, c As Integer, v As Object)
            If TypeOf v Is String AndAlso CStr(v).StartsWith("'") Then v = CStr(v).Substring(1)
            If v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then
                values.Remove(Tuple.Create(r, c))
            Else
                values(Tuple.Create(r, c)) = v
            End If
        End Sub

        Friend Function GetText(r As Integer, c As Integer) As String
            Dim v As String = Convert.ToString(GetValue(r, c), CultureInfo.InvariantCulture)
            Return v.Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
        End Function

        ' A cell read from a file: a number unless it is marked as text by a leading apostrophe.
        Friend Shared Function FromText(text As String) As Object
            Dim d As Double
            If Not text.StartsWith("'") AndAlso Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
            Return text
        End Function
    End Class

    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly r1, c1, r2, c2 As Integer
        Private ReadOnly countBy As Integer ' 0 cells, 1 rows, 2 columns

        Friend Sub New(sheet As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, Optional countBy As Integer = 0)
            Me.sheet = sheet
            Me.r1 = r1 : Me.c1 = c1 : Me.r2 = r2 : Me.c2 = c2
            Me.countBy = countBy
        End Sub

        ' The cell at row, column counted from this range's top-left cell.
        Default Public Property Item(RowIndex As Integer, ColumnIndex As Integer) As Object
            Get
                Return New Range(sheet, r1 + RowIndex - 1, c1 + ColumnIndex - 1, r1 + RowIndex - 1, c1 + ColumnIndex - 1)
            End Get
            Set(value As Object)
                sheet.SetValue(r1 + RowIndex - 1, c1 + ColumnIndex - 1, value)
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return Me
            End Get
        End Property

        ' Value of the top-left cell; setting fills every cell of the range.
        Public Property Value As Object
            Get
                Return sheet.GetValue(r1, c1)
            End Get
            Set(v As Object)
                For r As Integer = r1 To r2
                    For c As Integer = c1 To c2
                        sheet.SetValue(r, c, v)
                    Next
                Next
            End Set
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(sheet, r1, c1, r2, c2, 1)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(sheet, r1, c1, r2, c2, 2)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                If countBy = 1 Then Return r2 - r1 + 1
                If countBy = 2 Then Return c2 - c1 + 1
                Return (r2 - r1 + 1) * (c2 - c1 + 1)
            End Get
        End Property
    End Class

End Namespace
