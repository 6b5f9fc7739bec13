' Opens modal lookup dialogs and copies the chosen text and id back into a caller's text box, adds
' a masked-input column type for DataGridView, and writes a grid's visible columns to a PDF. For
' the masked column, the column object holds Mask, PromptChar and ValidatingType. Its template
' cell copies these onto the grid's MaskedEditEditingControl whenever editing starts. That control
' reports each text change back to the grid so the edit is committed. The export builds one header
' row and then the data rows, sizes and orients the page from the summed column widths, saves the
' file and opens it.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports iTextSharp.text.html

Partial Public Class Comman_class
    ''' <summary>
    ''' Contract for data-entry screens: each implementer supplies its own save, update, delete and
    ''' new-record actions.
    ''' </summary>
    Public Interface comman_Function
        Sub SaveData()
        Sub UpdateData()
        Sub DeleteData()
        Sub AddNew()
    End Interface
#Region "GRID Sho/Hide Function"

#End Region
#Region "Function for Open LOVs"


    ''' <summary>
    ''' Each lookup routine follows the same order: set the starting keystroke, lookup mode and
    ''' filters, show the form modally, then read the selection after ShowDialog returns. The
    ''' display text goes into Text and the record id into Tag before the form is disposed.
    ''' </summary>
    Sub GALLovCity(ByVal LovSelection As frmLOV_City.enmLovType, ByVal ReturnObject As TextBox, ByVal CountryNames As String, ByVal StateNames As String, ByVal keyChar As Char)
        Dim frm = frmLOV_City
        frm.propKeyStrock = keyChar
        frm.LovSelectionType = LovSelection
        ' Country and state names are placed in the dialog's filter boxes before it opens, so the
        ' city list can start pre-filtered.
        frm.txtCountry.Text = CountryNames
        frm.txtState.Text = StateNames
        frm.ShowDialog()
        ReturnObject.Text = frm.propCity
        ReturnObject.Tag = frm.propID
        frm.Dispose()
        frm = Nothing
    End Sub
    Sub GALLovEmployee(ByVal LovSelection As frmLOV_Agents.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char, ByVal DepartmentIDs As String)
        Dim frm = frmLOV_Employee
        frm.propKeyStrock = keyChar
        frm.LovSelectionType = LovSelection
        ' Department ids are handed to the dialog before it is shown, so they can restrict which
        ' employees are offered.
        frm.propDeptID = DepartmentIDs
        frm.ShowDialog()
        ReturnObject.Text = frm.propEmployee
        ReturnObject.Tag = frm.propID
        frm.Dispose()
        frm = Nothing
    End Sub


    Sub GALLovDBTables(ByVal LovSelection As frmLOV_DB_Tables.enmLovType, ByVal DBTables_Return As TextBox, ByVal keyChar As Char)
        Dim frm = frmLOV_DB_Tables
        frm.propKeystrock = keyChar
        frm.LovSelectionType = LovSelection
        frm.ShowDialog()
        ' Only the table name comes back; Tag is left untouched because tables carry no id here.
        DBTables_Return.Text = frm.propTableName
        frm.Dispose()
        frm = Nothing
    End Sub
    Sub GALLovDBFields(ByVal LovSelection As frmLOV_DB_Fields.enmLovType, ByVal DBFields_Return As TextBox, ByVal TableName As String, ByVal keyChar As Char)
        Dim frm = frmLOV_DB_Fields
        frm.propKeystrock = keyChar
        ' The table name must be set before ShowDialog so the dialog knows which table's fields to
        ' list.
        frm.TableName = TableName
        frm.LovSelectionType = LovSelection
        frm.ShowDialog()
        DBFields_Return.Text = frm.propFieldName
        frm.Dispose()
        frm = Nothing
    End Sub
    Sub GALLovClassMaster(ByVal LovSelection As frmLOV_ClassMaster.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        Dim frm = frmLOV_ClassMaster
        frm.propKeyStrock = keyChar
        frm.LovSelectionType = LovSelection
        frm.ShowDialog()
        ReturnObject.Text = frm.propClassName
        ReturnObject.Tag = frm.propID
        frm.Dispose()
        frm = Nothing
    End Sub
    Sub GALLovHostel(ByVal LovSelection As frmLOV_Hostel.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        Dim frm = frmLOV_Hostel
        frm.propKeyStrock = keyChar
        frm.LovSelectionType = LovSelection
        frm.ShowDialog()
        ReturnObject.Text = frm.propHostelName
        ReturnObject.Tag = frm.propID
        frm.Dispose()
        frm = Nothing
    End Sub
    Sub GALLovTransport(ByVal LovSelection As frmLOV_Transport.enmLovType, ByVal ReturnObject As TextBox, ByVal keyChar As Char)
        Dim frm = frmLOV_Transport
        frm.propKeyStrock = keyChar
        frm.LovSelectionType = LovSelection
        frm.ShowDialog()
        ReturnObject.Text = frm.propVehicleNo
        ReturnObject.Tag = frm.propID
        frm.Dispose()
        frm = Nothing
    End Sub
#End Region
    Public Function GetExeVersion() As String

        ' Returns the product version of the running application, as reported by the Windows Forms
        ' Application class.
        Return System.Windows.Forms.Application.ProductVersion
    End Function

End Class

''' <summary>
''' Template cell for the masked column; the grid clones it for every row of a
''' DataGridViewMaskedEditColumn.
''' </summary>
Public Class DataGridViewMaskedEditCell
    Inherits DataGridViewTextBoxCell

    Dim pColumn As DataGridViewMaskedEditColumn

    Public Overrides Sub InitializeEditingControl( _
          ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, _
          ByVal dataGridViewCellStyle As DataGridViewCellStyle)

        ' Set style and tooltip information on editing control based
        ' on properties of the owning column.
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        ' Cast is needed to reach Mask, PromptChar and ValidatingType, which exist only on the
        ' masked column type.
        pColumn = CType(Me.OwningColumn, DataGridViewMaskedEditColumn)
        Dim maskedEditEditingControl As MaskedEditEditingControl = _
            CType(DataGridView.EditingControl, MaskedEditEditingControl)
        'this other code sets the mask and prompt char from the column
        maskedEditEditingControl.ValidatingType = pColumn.ValidatingType
        ' Mask and prompt are applied before Text, so the cell value is laid into the correct
        ' mask.
        maskedEditEditingControl.Mask = pColumn.Mask
        maskedEditEditingControl.PromptChar = pColumn.PromptChar
        ' Initialize properties of the editing control
        If IsNothing(Me.Value) Then
            ' A missing value gives an empty masked box (only prompt characters show) instead of
            ' failing on ToString.
            maskedEditEditingControl.Text = ""
        Else
            maskedEditEditingControl.Text = Me.Value.ToString
        End If
    End Sub 'InitializeEditingControl

    ''' <summary>
    ''' The grid creates or reuses an editing control of this type when the cell enters edit mode.
    ''' </summary>
    Public Overrides ReadOnly Property EditType() As Type
        Get
            ' Return the type of the editing contol that this cell uses.
            Return GetType(MaskedEditEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' New rows start with an empty string rather than Nothing, so the editor always gets
            ' text.
            Return (String.Empty)
        End Get
    End Property

End Class

Public Class DataGridViewMaskedEditColumn
    Inherits DataGridViewColumn

    ''' <summary>
    ''' An empty mask accepts any input; set it before the grid begins editing.
    ''' </summary>
    Public Mask As String = ""
    Public PromptChar As Char = "_"c
    ''' <summary>
    ''' Left as Nothing, the masked box does no type parsing of its text.
    ''' </summary>
    Public ValidatingType As Type

    Public Sub New()
        ' Passing a masked cell as the template makes every cell of this column use the masked
        ' editor.
        MyBase.New(New DataGridViewMaskedEditCell())
    End Sub
End Class

Public Class MaskedEditEditingControl
    Inherits MaskedTextBox
    Implements IDataGridViewEditingControl

    ''' <summary>
    ''' Set by the grid through EditingControlDataGridView; stays Nothing until the control is
    ''' attached.
    ''' </summary>
    Private pGrid As DataGridView
    Private pRowIndex As Integer
    ''' <summary>
    ''' Raised on every text change and read or reset by the grid to decide whether the cell value
    ''' must be pushed back.
    ''' </summary>
    Private pChanged As Boolean

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return pGrid
        End Get
        Set(ByVal value As DataGridView)
            pGrid = value
        End Set
    End Property

    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            Return Me.Text
        End Get
        Set(ByVal value As Object)
            ' Convert.ToString turns Nothing into an empty string, so clearing a cell does not
            ' throw.
            Me.Text = Convert.ToString(value)
        End Set
    End Property

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return pRowIndex
        End Get
        Set(ByVal value As Integer)
            pRowIndex = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return pChanged
        End Get
        Set(ByVal value As Boolean)
            pChanged = value
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    ''' <summary>
    ''' False because the box keeps its size whatever is typed, so the grid need not move it.
    ''' </summary>
    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        ' Only the font follows the cell style; colors and alignment keep the box's own settings.
        Me.Font = dataGridViewCellStyle.Font
    End Sub

    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        ' Masking with KeyCode strips Shift, Ctrl and Alt, so Shift+Left is still handled like
        ' Left.
        Select Case key And Keys.KeyCode
            Case Keys.Left, Keys.Right, Keys.Home, Keys.End
                ' Caret-movement keys stay with the box so the user can move inside the mask
                ' instead of the grid jumping to another cell.
                Return True
            Case Else
                ' Any other key goes to the box only when the grid does not claim it; Tab and
                ' Enter, for instance, still move between cells.
                Return Not dataGridViewWantsInputKey
        End Select
    End Function

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return Me.Text
    End Function

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        If selectAll Then Me.SelectAll()
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        ' Marking the cell dirty is what makes the grid read the new text when the user leaves the
        ' cell.
        pChanged = True
        ' The check covers text changes made before the grid has attached itself.
        If pGrid IsNot Nothing Then pGrid.NotifyCurrentCellDirty(True)
        MyBase.OnTextChanged(e)
    End Sub
End Class

#Region "Export Functions"
Public Class ExportGridToPdf

    ''' <summary>
    ''' Writes the grid to DataGridViewExport.pdf in the temp PDF folder, replacing any earlier
    ''' export, and opens it in the default viewer.
    ''' </summary>
    Public Sub Export(ByVal vGrd As DataGridView, ByVal vReportHadder As String)
        Dim rowive As Integer = 0
        Dim colWidth(0) As Integer
        Dim totalColumn As Integer = 0
        ' Only visible columns wider than 25 pixels are exported; the header loop and the row loop
        ' repeat the same test so that every row has the same cell count.
        For col As Integer = 0 To vGrd.Columns.Count - 1
            If vGrd.Columns(col).Visible = True Then
                If vGrd.Columns(col).Width > 25 Then
                    totalColumn = totalColumn + 1
                    rowive = rowive + vGrd.Columns(col).Width
                    If totalColumn > 1 Then
                        ' The array already holds one slot, so it grows only from the second kept
                        ' column onward.
                        ReDim Preserve colWidth(UBound(colWidth) + 1)
                    End If
                    colWidth(UBound(colWidth)) = vGrd.Columns(col).Width
                End If
            End If
        Next
        Dim pdfTable As PdfPTable = New PdfPTable(totalColumn)
        ' Example: kept widths 300, 400 and 500 add up to 1200, more than 1100, so the table gets
        ' 800 points and the page turns landscape. Widths of 100, 200 and 250 add up to 550, so
        ' the table gets 550 points on a portrait page.
        If rowive > 1100 Then
            pdfTable.TotalWidth = 800
        Else
            pdfTable.TotalWidth = 550
        End If
        ' SetWidths takes the pixel widths as proportions of TotalWidth, not as absolute sizes.
        pdfTable.SetWidths(colWidth)
        pdfTable.DefaultCell.BorderWidth = 1
        ' LockedWidth makes iText use TotalWidth exactly rather than a percentage of the page.
        pdfTable.LockedWidth = True

        Dim fnt As iTextSharp.text.Font = New iTextSharp.text.Font(iTextSharp.text.Font.HELVETICA, 9, iTextSharp.text.Font.BOLD, BaseColor.BLACK)
        For Each column As DataGridViewColumn In vGrd.Columns
            If vGrd.Columns(column.Name).Visible = True Then
                If vGrd.Columns(column.Name).Width > 25 Then
                    Dim cell1 As PdfPCell = New PdfPCell(New Phrase(column.HeaderText, fnt))
                    cell1.BackgroundColor = New BaseColor(240, 240, 240)
                    pdfTable.AddCell(cell1)
                End If
            End If
        Next

        Dim cellCont As String = ""
        Dim normalFont As iTextSharp.text.Font = New iTextSharp.text.Font(iTextSharp.text.Font.HELVETICA, 9, iTextSharp.text.Font.NORMAL, BaseColor.BLACK)
        Dim boldFont As iTextSharp.text.Font = New iTextSharp.text.Font(iTextSharp.text.Font.HELVETICA, 9, iTextSharp.text.Font.BOLD, BaseColor.BLACK)
        Dim rowGrey As Boolean = False
        Dim col1Width As Integer = 0
        For Each row As DataGridViewRow In vGrd.Rows
            If row.IsNewRow Then Continue For
            For Each cell As DataGridViewCell In row.Cells
                If cell.Visible = True Then
                    If cell.Size.Width > 25 Then
                        ' DBNull becomes an empty string; other values are converted to text when
                        ' stored in cellCont.
                        cellCont = IIf(IsDBNull(cell.Value), "", cell.Value)
                        Dim pcell As PdfPCell
                        ' A cell with its own style counts as highlighted and is printed bold on
                        ' amber. The flag then tints the cells after it in the same row, so a row
                        ' with A, B (styled) and C gives A plain, B bold amber and C amber in
                        ' normal weight.
                        If cell.HasStyle = True Then
                            pcell = New PdfPCell(New Phrase(cellCont, boldFont))
                            pcell.BackgroundColor = New BaseColor(255, 202, 5)
                            rowGrey = True
                        Else
                            pcell = New PdfPCell(New Phrase(cellCont, normalFont))

                            If rowGrey = True Then pcell.BackgroundColor = New BaseColor(255, 202, 5)
                        End If
                        pcell.UseVariableBorders = True
                        pcell.BorderColorTop = BaseColor.LightGray
                        pcell.BorderColorBottom = BaseColor.LightGray
                        pdfTable.AddCell(pcell)
                    End If
                End If
            Next
            ' Reset per row so the highlight never carries into the next row.
            rowGrey = False
        Next
        ' The first row (the column headers) is repeated at the top of each page.
        pdfTable.HeaderRows = 1
        Dim pathSave As String = Connection.tempPathForPdf
        If Not System.IO.Directory.Exists(pathSave) Then System.IO.Directory.CreateDirectory(pathSave)

        Dim headerFont As iTextSharp.text.Font = New iTextSharp.text.Font(iTextSharp.text.Font.HELVETICA, 9, iTextSharp.text.Font.BOLD, BaseColor.BLACK)
        Dim pdfHead = New Paragraph("SAMPLE TRADERS" & vbNewLine & vReportHadder & vbNewLine & "Print Date: " & Date.Now, headerFont)
        pdfHead.SpacingBefore = 20
        pdfHead.SpacingAfter = 20
        pdfHead.Alignment = Element.ALIGN_CENTER
        ' The file name is appended directly, so tempPathForPdf must end with a path separator.
        Using stream As New FileStream(pathSave & "DataGridViewExport.pdf", FileMode.Create)
            Dim pdfDoc As New Document(PageSize.A4, 1.0F, 1.0F, 10.0F, 2.0F)
            ' Page size must be set before Open so the first page is already landscape.
            If rowive > 1100 Then pdfDoc.SetPageSize(PageSize.A4.Rotate)
            PdfWriter.GetInstance(pdfDoc, stream)
            pdfDoc.Open()
            pdfDoc.Add(pdfHead)
            pdfDoc.Add(pdfTable)
            pdfDoc.Close()
            stream.Close()
        End Using
        ' Runs after the Using block has closed the stream, so the viewer opens a complete file.
        System.Diagnostics.Process.Start(pathSave & "DataGridViewExport.pdf")
    End Sub
End Class
#End Region
