Imports System.Data
Imports System.Data.SqlClient
Public Class frmLOV_Transport
    ''' <summary>
    ''' Filled by SearchValues with the TransportMaster rows for the current filter; the grid rows
    ''' are copied from it by row index.
    ''' </summary>
    Dim ds As DataSet
    Dim sql As String

    Private _ID As String
    Private _VehicleNo As String
    ''' <summary>
    ''' Set only through propKeyStrock and read only in the Activated handler, where it seeds an
    ''' empty search box.
    ''' </summary>
    Private _KeyStrock As String
    Private _UserID As Integer
    ''' <summary>
    ''' The member order matches the order the columns are added in Load, so column indexes 0, 1 and
    ''' 2 used throughout the form mean SNo, VehicleNo and ID in both grids.
    ''' </summary>
    Private Enum grdEnum
        SNo
        VehicleNo
        ID
    End Enum
    Public WriteOnly Property propKeyStrock() As String
        Set(ByVal value As String)
            _KeyStrock = value
        End Set
    End Property
    ''' <summary>
    ''' In single mode this holds one raw ID. In multiple mode it holds a comma-separated list of
    ''' quoted IDs built by GetResult, for example '3','7'.
    ''' </summary>
    Public Property propID() As String
        Get
            Return _ID
        End Get
        Set(ByVal value As String)
            _ID = value
        End Set
    End Property
    Public Property propVehicleNo() As String
        Get
            Return _VehicleNo
        End Get
        Set(ByVal value As String)
            _VehicleNo = value
        End Set
    End Property
    Enum enmLovType
        SINGLES = 0
        MULTIPLE = 1
    End Enum

    ''' <summary>
    ''' Left unset, this is SINGLES, because the default of an enum field is 0.
    ''' </summary>
    Public LovSelectionType As enmLovType

    Private Sub frmLOV_Agent_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The key text is copied only while the box is empty, so reactivating the form never
        ' overwrites what the user typed. Moving the caret to the end lets further typing continue
        ' after it.
        If txtName.Text = "" Then
            txtName.Text = _KeyStrock
            txtName.SelectionStart = txtName.TextLength
            txtName.Focus()
        End If

        If LovSelectionType = enmLovType.SINGLES Then
            ' The EndsWith check stops the suffix from being appended again each time the form is
            ' activated.
            If Not Me.Text.EndsWith(" - SINGLE") Then Me.Text = Me.Text + " - SINGLE"
            lblSelectionType.Text = "Press ENTER for Select"
        Else
            If Not Me.Text.EndsWith(" - MULTIPLE") Then Me.Text = Me.Text + " - MULTIPLE"
            lblSelectionType.Text = "Press 'Y' for Select"
        End If
    End Sub
    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click

        comman_cls_obj.SaveGridSettings(Me, grd)

    End Sub
    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click

        comman_cls_obj.ResetGridColumnsWidth(Me, grd)

    End Sub
    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click

        comman_cls_obj.GridPermissions(Me)

    End Sub

#Region " Controls Events "
    ''' <summary>
    ''' Escape closes the form, F10 returns the selection and F5 runs the search.
    ''' </summary>
    Private Sub frmLOV_Agent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        Else
            If e.KeyCode = Keys.F10 Then
                GetResult()
            Else
                If e.KeyCode = Keys.F5 Then
                    SearchValues()
                End If
            End If
        End If
    End Sub
    Private Sub frmLOV_Agent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The same three columns are added to grd (search results) and grdDetail (picked rows in
        ' multiple mode), so cell indexes mean the same thing in both grids.
        comman_cls_obj.AddGridCol(grd, grdEnum.SNo.ToString, "#", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.VehicleNo.ToString, "Vehicle Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.AddGridCol(grdDetail, grdEnum.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.VehicleNo.ToString, "Vehicle Name", 300, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnum.ID.ToString, "ID", 40, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        comman_cls_obj.GetGridSettings(Me, grd)
        ClearFields()
    End Sub

    Private Sub ClearFields()
        txtName.Text = ""
        txtName.Tag = ""
    End Sub
    ''' <summary>
    ''' The grid is cleared first, so if the query throws, only the rows added before the error stay
    ''' visible.
    ''' </summary>
    Public Sub SearchValues()
        grd.Rows.Clear()
        Dim i As Integer
        Try
            ' The always-true "1 = 1" gives the WHERE clause something to follow, so the fragment
            ' from getWildCardSQLTextBoxWithCheckBox can be appended directly.
            sql = " Select * from TransportMaster where 1 = 1 "
            sql = sql + comman_cls_obj.getWildCardSQLTextBoxWithCheckBox("VehicleNo", txtName, chkWildCard)
            sql = sql + " order by VehicleNo "

            ds = comman_cls_obj.Return_DataSet(sql)

            pb.Value = 0
            pb.Minimum = 0
            ' The maximum is the row count and the bar advances once per row. The guard keeps
            ' Value from passing Maximum.
            pb.Maximum = ds.Tables(0).Rows.Count

            For i = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    ' Serial numbers start at 1, so row 0 shows 1. The displayed ID comes from the
                    ' TransportID column.
                    .Item(0, i).Value = i + 1
                    .Item(1, i).Value = comman_cls_obj.dsvalue(ds, i, "VehicleNo", 0)
                    .Item(2, i).Value = comman_cls_obj.dsvalue(ds, i, "TransportID", 0)
                    .Rows(i).Height = 16
                End With
                If pb.Value < pb.Maximum Then pb.Value += 1
            Next i

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub txtAgent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown, txtName.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtName
                ' Enter searches only when the box holds non-blank text. Up and Down hand focus to
                ' the grid instead.
                If Not (Trim(.Text) = "") Then
                    SearchValues()
                End If
            End With
        ElseIf (e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up) Then
            grd.Focus()
        End If
    End Sub
    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call GetResult()

        ElseIf (e.KeyCode = Keys.Space Or e.KeyCode = Keys.Y) Then
            If LovSelectionType = enmLovType.MULTIPLE Then
                Call GetDataInFinalGrid()
                Call SendKeys.Send("{down}")
            End If
        End If
    End Sub
    Private Sub GetResult()

        If LovSelectionType = enmLovType.SINGLES Then
            ' With no current row the method returns before Hide, so the form stays open.
            If grd.CurrentRow Is Nothing Then Exit Sub
            propVehicleNo = grd.Item(1, grd.CurrentRow.Index).Value
            propID = grd.Item(2, grd.CurrentRow.Index).Value
        Else
            ' When rows have been picked, the result is all of grdDetail. Otherwise it is just the
            ' highlighted grd row. Each value is quoted and followed by a comma.
            If Not (grdDetail.Rows.Count = 0) Then
                For index = 0 To grdDetail.Rows.Count - 1
                    propID = propID & QuoteSqlLiteral(grdDetail.Item(2, index).Value) & ","
                    propVehicleNo = propVehicleNo & QuoteSqlLiteral(grdDetail.Item(1, index).Value) & ","
                Next
            Else
                If grd.CurrentRow Is Nothing Then Exit Sub
                propID = QuoteSqlLiteral(grd.Item(2, grd.CurrentRow.Index).Value) & ","
                propVehicleNo = QuoteSqlLiteral(grd.Item(1, grd.CurrentRow.Index).Value) & ","
            End If

            ' Mid drops the last character, which is the trailing comma. For IDs 3 and 7,
            ' "'3','7'," becomes "'3','7'".
            If Not (propID = "") Then propID = Mid(propID, 1, propID.Length - 1)
            If Not (propVehicleNo = "") Then propVehicleNo = Mid(propVehicleNo, 1, propVehicleNo.Length - 1)

        End If
        ' Hide rather than Close keeps the form instance, so propID and propVehicleNo can still be
        ' read after this returns.
        Me.Hide()

    End Sub
    ''' <summary>
    ''' Wraps the value in single quotes and doubles any embedded quote, so O'Neil becomes
    ''' 'O''Neil'. A Nothing value becomes '' because Convert.ToString returns an empty string for
    ''' it.
    ''' </summary>
    Private Shared Function QuoteSqlLiteral(ByVal value As Object) As String
        Return "'" & Convert.ToString(value).Replace("'", "''") & "'"
    End Function
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        SearchValues()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Do you want to exit entry", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' A row index of -1 is a header double-click, which is ignored.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            GetResult()
        Else
            Call GetDataInFinalGrid()
        End If
    End Sub

    ''' <summary>
    ''' Reads grd.CurrentRow, so it expects the results grid to have a current row. The callers
    ''' reach it only from a grid keystroke or from a double-click on a data row.
    ''' </summary>
    Private Sub GetDataInFinalGrid()

        For index = 0 To grdDetail.Rows.Count - 1
            ' Duplicates are detected by comparing IDs with Val, so a row that is already picked
            ' is not added again. Because Val compares numerically, "07" and "7" count as the same
            ' ID.
            If Val(grdDetail.Item(2, index).Value) = Val(grd.Item(2, grd.CurrentRow.Index).Value) Then
                Exit Sub
            End If
        Next

        grdDetail.Rows.Add()
        ' After Add, Rows.Count is the new row's 1-based position, so it serves as that row's
        ' serial number.
        grdDetail.Item(0, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail.Item(2, grdDetail.Rows.Count - 1).Value = grd.Item(2, grd.CurrentRow.Index).Value
        grdDetail.Item(1, grdDetail.Rows.Count - 1).Value = grd.Item(1, grd.CurrentRow.Index).Value
        grdDetail.Rows(grdDetail.Rows.Count - 1).Height = 16

    End Sub
#End Region

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub
    Public Property propUserID() As Integer
        Get
            Return _UserID
        End Get
        Set(ByVal value As Integer)
            _UserID = value
        End Set
    End Property

    Private Sub btnSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelection.Click
        GetResult()
    End Sub
End Class
