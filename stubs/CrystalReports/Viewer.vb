' Stand-in for Crystal Reports (a report engine and viewer): plain replacement that carries the data; not the real library.
' The viewer is a plain control: a read-only grid showing the rows given to its report; printing sends
' the same rows, as lines of text, to the default printer.
Imports System.Collections.Generic
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports WinForms = System.Windows.Forms

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
    End Enum

    Public Class CrystalReportViewer
        Inherits WinForms.UserControl

        Private ReadOnly _grid As New WinForms.DataGridView()
        Private _reportSource As Object
        Private _zoom As Integer = 100

        Public Sub New()
            _grid.Dock = WinForms.DockStyle.Fill
            _grid.ReadOnly = True
            _grid.AllowUserToAddRows = False
            _grid.AllowUserToDeleteRows = False
            _grid.AutoSizeColumnsMode = WinForms.DataGridViewAutoSizeColumnsMode.AllCells
            _grid.Name = "ReportRows"
            Controls.Add(_grid)
        End Sub

        Public Property ActiveViewIndex As Integer

        Public Property ToolPanelView As ToolPanelViewType

        ''' <summary>The ReportDocument to show; the grid shows its first table.</summary>
        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(ByVal value As Object)
                _reportSource = value
                ShowRows()
            End Set
        End Property

        Public Overrides Sub Refresh()
            ShowRows()
            MyBase.Refresh()
        End Sub

        ''' <summary>Zoom in percent: scales the grid's font.</summary>
        Public Sub Zoom(ByVal zoomLevel As Integer)
            If zoomLevel <= 0 Then Return
            _zoom = zoomLevel
            _grid.Font = New Font(Font.FontFamily, Font.Size * _zoom / 100.0F)
        End Sub

        Private Sub ShowRows()
            Dim report As ReportDocument = TryCast(_reportSource, ReportDocument)
            Dim tables As List(Of DataTable) = If(report Is Nothing, New List(Of DataTable), report.Tables())
            _grid.DataSource = If(tables.Count > 0, tables(0), Nothing)
        End Sub

        ''' <summary>Prints the report's rows as text lines on the default printer; with no printer installed it does nothing.</summary>
        Public Sub PrintReport()
            Dim report As ReportDocument = TryCast(_reportSource, ReportDocument)
            If report Is Nothing OrElse PrinterSettings.InstalledPrinters.Count = 0 Then Return
            Dim lines As List(Of String) = report.TextLines()
            Dim position As Integer = 0
            Using document As New PrintDocument(), textFont As New Font(FontFamily.GenericMonospace, 9.0F)
                document.DocumentName = report.FileName
                AddHandler document.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Dim lineHeight As Single = textFont.GetHeight(e.Graphics)
                        Dim y As Single = e.MarginBounds.Top
                        Do While position < lines.Count AndAlso (y + lineHeight <= e.MarginBounds.Bottom OrElse y = e.MarginBounds.Top)
                            e.Graphics.DrawString(lines(position).Replace(vbTab, "   "), textFont, Brushes.Black, e.MarginBounds.Left, y)
                            y += lineHeight
                            position += 1
                        Loop
                        e.HasMorePages = position < lines.Count
                    End Sub
                document.Print()
            End Using
        End Sub
    End Class

End Namespace
