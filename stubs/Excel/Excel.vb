' Stand-in for Microsoft Excel driven through Microsoft.Office.Interop.Excel (a host program): plain replacement that keeps the cells written to it; not the real library.
' No Excel runs. A workbook keeps its cells in memory; SaveAs writes them to the named file as plain rows of
' tab-separated text (a name without a folder goes to the user's Documents folder), and Workbooks.Open reads
' such a file back. Formatting (fonts, borders, column widths) is accepted and not kept.
Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlFileFormat
        xlWorkbookNormal = -4143
    End Enum

    Public Enum XlSaveAsAccessMode
        xlExclusive = 3
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlBorderWeight
        xlMedium = -4138
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum

    Public Class Application
        Private ReadOnly _workbooks As Workbooks

        Public Sub New()
            _workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        ''' <summary>The cells of the active workbook's active sheet.</summary>
        Public ReadOnly Property Cells As Range
            Get
                If _workbooks.Active Is Nothing Then Throw New InvalidOperationException("No workbook is open.")
                Return _workbooks.Active.Active.Cells
            End Get
        End Property

        ''' <summary>Kept only: there is no window to show.</summary>
        Public Property Visible As Boolean

        ''' <summary>Kept only: there are no prompts to show.</summary>
        Public Property DisplayAlerts As Boolean

        ''' <summary>Closes every workbook without saving.</summary>
        Public Sub Quit()
            _workbooks.Clear()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly _application As Application
        Private ReadOnly _items As New List(Of Workbook)

        Friend Sub New(ByVal application As Application)
            _application = application
        End Sub

        Friend ReadOnly Property Active As Workbook
            Get
                Return If(_items.Count = 0, Nothing, _items(_items.Count - 1))
            End Get
        End Property

        Friend Sub Clear()
            _items.Clear()
        End Sub

        Friend Sub Remove(ByVal workbook As Workbook)
            _items.Remove(workbook)
        End Sub

        ''' <summary>A new workbook with one empty sheet, "Sheet1"; it becomes the active one.</summary>
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Dim workbook As New Workbook(Me, "")
            _items.Add(workbook)
            Return workbook
        End Function

        ''' <summary>Reads a file of tab-separated rows (as SaveAs writes them) into a new active workbook.</summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Dim workbook As New Workbook(Me, Path.GetFullPath(Filename))
            Dim row As Integer = 0
            For Each line As String In File.ReadAllLines(Filename)
                row += 1
                workbook.Active.PutRow(row, 1, line.Split(ControlChars.Tab))
            Next
            _items.Add(workbook)
            Return workbook
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly _owner As Workbooks
        Private ReadOnly _sheets As Sheets
        Private _fullName As String

        Friend Sub New(ByVal owner As Workbooks, ByVal fullName As String)
            _owner = owner
            _fullName = fullName
            _sheets = New Sheets(New Worksheet("Sheet1"))
        End Sub

        Friend ReadOnly Property Active As Worksheet
            Get
                Return _sheets.First
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return Active
            End Get
        End Property

        ''' <summary>Writes the active sheet's cells to Filename; the other arguments are accepted and not used.</summary>
        Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing,
                          Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing,
                          Optional ByVal CreateBackup As Object = Nothing, Optional ByVal AccessMode As Object = Nothing,
                          Optional ByVal ConflictResolution As Object = Nothing, Optional ByVal AddToMru As Object = Nothing,
                          Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing,
                          Optional ByVal Local As Object = Nothing)
            Dim name As String = CStr(Filename)
            If name.IndexOfAny(New Char() {"\"c, "/"c, ":"c}) < 0 Then
                name = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), name)
            End If
            File.WriteAllLines(name, Active.TextRows().ToArray(), New UTF8Encoding(False))
            _fullName = name
        End Sub

        ''' <summary>Closes the workbook; with SaveChanges True and a file already named, it is written there again.</summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing,
                         Optional ByVal RouteWorkbook As Object = Nothing)
            If IsGiven(SaveChanges) AndAlso CBool(SaveChanges) AndAlso _fullName <> "" Then SaveAs(_fullName)
            _owner.Remove(Me)
        End Sub

        Friend Shared Function IsGiven(ByVal argument As Object) As Boolean
            Return argument IsNot Nothing AndAlso Not TypeOf argument Is Missing
        End Function
    End Class

    ''' <summary>A workbook's sheets, by number (from 1) or by name (any case).</summary>
    Public Class Sheets
        Private ReadOnly _items As New List(Of Worksheet)

        Friend Sub New(ByVal ParamArray sheets As Worksheet())
            _items.AddRange(sheets)
        End Sub

        Friend ReadOnly Property First As Worksheet
            Get
                Return _items(0)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                If TypeOf Index Is String Then
                    Dim found As Worksheet = _items.Find(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If found Is Nothing Then Throw New ArgumentException("There is no sheet named " & CStr(Index) & ".")
                    Return found
                End If
                Return _items(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend Const MaxRows As Integer = 1048576, MaxColumns As Integer = 16384
        Private ReadOnly _name As String
        Private ReadOnly _cells As New Dictionary(Of Integer, SortedDictionary(Of Integer, Object))
        Friend Selection As Range

        Friend Sub New(ByVal name As String)
            _name = name
        End Sub

        Friend ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return Cells
            End Get
        End Property

        ''' <summary>A range named in A1 notation: Range("A7"), Range("A1:C3") or Range("A1", "C3").</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim text As String = CStr(Cell1)
                If Workbook.IsGiven(Cell2) Then text &= ":" & CStr(Cell2)
                Dim parts As String() = text.Split(":"c)
                Dim first As Integer() = ParseCell(parts(0))
                Dim last As Integer() = ParseCell(parts(parts.Length - 1))
                Return New Range(Me, Math.Min(first(0), last(0)), Math.Min(first(1), last(1)), Math.Max(first(0), last(0)), Math.Max(first(1), last(1)))
            End Get
        End Property

        ''' <summary>Pastes the clipboard's text (rows of tab-separated values) from the selected cell (A1 if none).</summary>
        Public Sub Paste(Optional ByVal Destination As Object = Nothing, Optional ByVal Link As Object = Nothing)
            Dim target As Range = If(TryCast(Destination, Range), If(Selection, Range("A1")))
            Dim text As String = Global.System.Windows.Forms.Clipboard.GetText()
            Dim lines As String() = text.Replace(vbCrLf, vbLf).Split(ControlChars.Lf)
            Dim count As Integer = lines.Length
            If count > 0 AndAlso lines(count - 1) = "" Then count -= 1
            For i As Integer = 0 To count - 1
                PutRow(target.FirstRow + i, target.FirstColumn, lines(i).Split(ControlChars.Tab))
            Next
        End Sub

        Private Shared Function ParseCell(ByVal reference As String) As Integer()
            Dim column As Integer = 0, i As Integer = 0
            Dim text As String = reference.Replace("$", "").Trim().ToUpperInvariant()
            Do While i < text.Length AndAlso Char.IsLetter(text(i))
                column = column * 26 + (AscW(text(i)) - AscW("A"c) + 1)
                i += 1
            Loop
            Dim row As Integer
            If column = 0 OrElse Not Integer.TryParse(text.Substring(i), row) OrElse row < 1 Then
                Throw New ArgumentException("Not a cell reference: " & reference)
            End If
            Return New Integer() {row, column}
        End Function

        Friend Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
            Dim cells As SortedDictionary(Of Integer, Object) = Nothing
            If Not _cells.TryGetValue(row, cells) Then
                cells = New SortedDictionary(Of Integer, Object)
                _cells.Add(row, cells)
            End If
            cells(column) = value
        End Sub

        Friend Sub PutRow(ByVal row As Integer, ByVal column As Integer, ByVal values As String())
            For j As Integer = 0 To values.Length - 1
                If values(j) <> "" Then SetValue(row, column + j, values(j))
            Next
        End Sub

        ''' <summary>Rows 1 to the last used one, each from column 1 to the last used column, tab-separated.</summary>
        Friend Function TextRows() As List(Of String)
            Dim lastRow As Integer = 0, lastColumn As Integer = 0
            For Each entry As KeyValuePair(Of Integer, SortedDictionary(Of Integer, Object)) In _cells
                lastRow = Math.Max(lastRow, entry.Key)
                For Each column As Integer In entry.Value.Keys
                    lastColumn = Math.Max(lastColumn, column)
                Next
            Next
            Dim rows As New List(Of String)
            For r As Integer = 1 To lastRow
                Dim values(lastColumn - 1) As String
                Dim cells As SortedDictionary(Of Integer, Object) = Nothing
                _cells.TryGetValue(r, cells)
                For c As Integer = 1 To lastColumn
                    Dim value As Object = Nothing
                    If cells IsNot Nothing Then cells.TryGetValue(c, value)
                    values(c - 1) = If(value Is Nothing OrElse TypeOf value Is DBNull, "", value.ToString().Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " "))
                Next
                rows.Add(String.Join(vbTab, values))
            Next
            Return rows
        End Function
    End Class

    ''' <summary>A block of cells on a sheet, rows and columns numbered from 1.</summary>
    Public Class Range
        Private ReadOnly _sheet As Worksheet
        Friend ReadOnly FirstRow As Integer, FirstColumn As Integer, LastRow As Integer, LastColumn As Integer
        Private ReadOnly _font As New Font()

        Friend Sub New(ByVal sheet As Worksheet, ByVal firstRow As Integer, ByVal firstColumn As Integer, ByVal lastRow As Integer, ByVal lastColumn As Integer)
            _sheet = sheet
            Me.FirstRow = firstRow
            Me.FirstColumn = firstColumn
            Me.LastRow = lastRow
            Me.LastColumn = lastColumn
        End Sub

        ''' <summary>Cells(row, column), counted from this range's top-left cell: reading gives that cell's
        ''' range; assigning stores the value in that cell.</summary>
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Dim row As Integer = FirstRow + CInt(RowIndex) - 1, column As Integer = FirstColumn + If(Workbook.IsGiven(ColumnIndex), CInt(ColumnIndex), 1) - 1
                Return New Range(_sheet, row, column, row, column)
            End Get
            Set(ByVal value As Object)
                Dim row As Integer = FirstRow + CInt(RowIndex) - 1, column As Integer = FirstColumn + If(Workbook.IsGiven(ColumnIndex), CInt(ColumnIndex), 1) - 1
                _sheet.SetValue(row, column, value)
            End Set
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(_sheet, 1, FirstColumn, Worksheet.MaxRows, LastColumn)
            End Get
        End Property

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(_sheet, FirstRow, 1, LastRow, Worksheet.MaxColumns)
            End Get
        End Property

        ''' <summary>Accepted, not kept (the saved file is plain text).</summary>
        Public ReadOnly Property Font As Font
            Get
                Return _font
            End Get
        End Property

        ''' <summary>Makes this range the sheet's selection (where Paste puts the clipboard).</summary>
        Public Function [Select]() As Object
            _sheet.Selection = Me
            Return True
        End Function

        ''' <summary>Accepted, not kept (the saved file is plain text).</summary>
        Public Function AutoFit() As Object
            Return True
        End Function

        ''' <summary>Accepted, not kept (the saved file is plain text).</summary>
        Public Function BorderAround(Optional ByVal LineStyle As Object = Nothing, Optional ByVal Weight As Object = Nothing,
                                     Optional ByVal ColorIndex As Object = Nothing, Optional ByVal Color As Object = Nothing) As Object
            Return True
        End Function
    End Class

    Public Class Font
        Public Property Bold As Object = False
    End Class

End Namespace
