' Stand-in for Crystal Reports (a report engine and viewer): plain replacement that carries the data; not the real library.
' A report here is the name of its layout file and the tables it was given. No layout is read or drawn:
' exports write the given rows as tab-separated text and the viewer shows them in a grid.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly _subreports As New Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _definition As New ReportDefinition()
        Private _fileName As String = ""
        Private _subreportName As String = ""
        Private _dataSource As Object

        ''' <summary>The layout file named to Load; it is only recorded, never opened.</summary>
        Friend ReadOnly Property FileName As String
            Get
                Return _fileName
            End Get
        End Property

        ''' <summary>The DataTable or DataSet last given to SetDataSource, as it was given.</summary>
        Friend ReadOnly Property DataSource As Object
            Get
                Return _dataSource
            End Get
        End Property

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Return _definition
            End Get
        End Property

        Public Sub Load(ByVal fileName As String)
            _fileName = If(fileName, "")
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            _dataSource = dataTable
        End Sub

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            _dataSource = dataSet
        End Sub

        ''' <summary>The subreport of that name (one per name, made on first use); it carries its own data.</summary>
        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            Dim name As String = If(subreportName, "")
            Dim subreport As ReportDocument = Nothing
            If Not _subreports.TryGetValue(name, subreport) Then
                subreport = New ReportDocument()
                subreport._fileName = _fileName
                subreport._subreportName = name
                _subreports.Add(name, subreport)
            End If
            Return subreport
        End Function

        ''' <summary>Lets go of the report's data and subreports.</summary>
        Public Sub Close()
            _dataSource = Nothing
            _subreports.Clear()
        End Sub

        ''' <summary>Writes the report's rows, then each subreport's, to fileName as tab-separated
        ''' text (UTF-8), whatever the format asked for.</summary>
        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            File.WriteAllLines(fileName, TextLines().ToArray(), New UTF8Encoding(False))
        End Sub

        ''' <summary>The tables given to SetDataSource (none, one, or a DataSet's tables).</summary>
        Friend Function Tables() As List(Of DataTable)
            Dim result As New List(Of DataTable)
            If TypeOf _dataSource Is DataTable Then
                result.Add(DirectCast(_dataSource, DataTable))
            ElseIf TypeOf _dataSource Is DataSet Then
                For Each table As DataTable In DirectCast(_dataSource, DataSet).Tables
                    result.Add(table)
                Next
            End If
            Return result
        End Function

        ''' <summary>Per table: a line of column names, then a line per row, tab-separated.</summary>
        Friend Function TextLines() As List(Of String)
            Dim lines As New List(Of String)
            For Each table As DataTable In Tables()
                If lines.Count > 0 Then lines.Add("")
                Dim names As New List(Of String)
                For Each column As DataColumn In table.Columns
                    names.Add(CleanText(column.ColumnName))
                Next
                lines.Add(String.Join(vbTab, names))
                For Each row As DataRow In table.Rows
                    If row.RowState = DataRowState.Deleted Then Continue For
                    Dim values As New List(Of String)
                    For Each value As Object In row.ItemArray
                        values.Add(If(value Is Nothing OrElse TypeOf value Is DBNull, "", CleanText(value.ToString())))
                    Next
                    lines.Add(String.Join(vbTab, values))
                Next
            Next
            For Each subreport As ReportDocument In _subreports.Values
                Dim subLines As List(Of String) = subreport.TextLines()
                If subLines.Count = 0 Then Continue For
                lines.Add("")
                lines.Add(subreport._subreportName)
                lines.AddRange(subLines)
            Next
            Return lines
        End Function

        Private Shared Function CleanText(ByVal text As String) As String
            Return text.Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        End Function
    End Class

    ''' <summary>A report compiled into the program; here it is a ReportDocument with its resource names.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Private _resourceName As String = ""
        Private _fullResourceName As String = ""
        Private _newGenerator As Boolean

        Public Overridable Property ResourceName As String
            Get
                Return _resourceName
            End Get
            Set(ByVal value As String)
                _resourceName = value
            End Set
        End Property

        Public Overridable Property NewGenerator As Boolean
            Get
                Return _newGenerator
            End Get
            Set(ByVal value As Boolean)
                _newGenerator = value
            End Set
        End Property

        Public Overridable Property FullResourceName As String
            Get
                Return _fullResourceName
            End Get
            Set(ByVal value As String)
                _fullResourceName = value
            End Set
        End Property
    End Class

    ''' <summary>A report's layout: here only its list of sections, which is empty (no layout is read).</summary>
    Public Class ReportDefinition
        Private ReadOnly _sections As New Sections()

        Public ReadOnly Property Sections As Sections
            Get
                Return _sections
            End Get
        End Property
    End Class

    Public Class Sections

        Private ReadOnly _items As New List(Of Section)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                Return _items(index)
            End Get
        End Property
    End Class

    ''' <summary>A part of a layout; none is ever made here.</summary>
    Public Class Section
        Friend Sub New()
        End Sub
    End Class

End Namespace
