''' <summary>
''' Shows a searchable list of cities with their state and country, and hands the chosen city name
''' and ID back through propCity and propID. The caller sets LovSelectionType, and can also set
''' propKeyStrock, before showing the form. Activated seeds the city box and titles the form by
''' mode. SearchValues builds a SQL query from the three filter boxes and fills grd. In SINGLES mode
''' Enter or a double click returns the current row, while in MULTIPLE mode Space, Y or a double
''' click copies rows into grdDetail. GetResult then writes the properties and disposes the form, so
''' results are read from the properties once it has closed.
''' </summary>
Public Class frmLOV_City

    Dim ds As DataSet
    Dim sql As String
    ''' <summary>
    ''' Column order shared by grd and grdDetail: Load adds the columns in this order and the grid
    ''' indexers use these members as column indexes, so a reorder must change both. GetResult also
    ''' reads column 1 directly as City.
    ''' </summary>
    Private Enum grdEnumCity
        SNo
        City
        State
        Country
        ID
    End Enum

    ''' <summary>
    ''' SINGLES returns one row as plain values. MULTIPLE returns quoted, comma-separated values.
    ''' </summary>
    Public Enum enmLovType
        SINGLES
        MULTIPLE
    End Enum

    ''' <summary>
    ''' If never set, this holds SINGLES, the first member with value 0.
    ''' </summary>
    Public LovSelectionType As enmLovType
    Dim ID As String
    Dim City As String
    ''' <summary>
    ''' Holds a keystroke passed in through propKeyStrock. The next Activated uses it once and then
    ''' clears it, so a later activation does not overwrite what the user has typed since.
    ''' </summary>
    Dim KeyStrock As String
    ''' <summary>
    ''' Captured in Load from the designed title, so Activated can add a mode suffix on every
    ''' activation without the suffixes piling up.
    ''' </summary>
    Dim BaseTitle As String

    WriteOnly Property propKeyStrock() As String
        Set(ByVal Value As String)
            KeyStrock = Value
        End Set

    End Property

    Property propID() As String
        Get
            propID = ID
        End Get
        Set(ByVal Value As String)
            ID = Value
        End Set

    End Property

    Property propCity() As String
        Get
            propCity = City
        End Get
        Set(ByVal Value As String)
            City = Value
        End Set

    End Property


    ''' <summary>
    ''' Runs on every activation, not only the first, so the title and hint always reflect the
    ''' current LovSelectionType.
    ''' </summary>
    Private Sub frmLOV_City_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If KeyStrock IsNot Nothing Then
            txtCity.Text = KeyStrock
            ' Puts the caret after the seeded character, so further typing extends the text
            ' instead of replacing it.
            txtCity.SelectionStart = txtCity.TextLength
            KeyStrock = Nothing
        End If
        txtCity.Focus()
        If LovSelectionType = enmLovType.SINGLES Then
            Me.Text = BaseTitle & " - SINGLE"
            lblSelectionType.Text = "Press ENTER for Select"
        Else
            Me.Text = BaseTitle & " - MULTIPLE"
            lblSelectionType.Text = "Press 'Y' for Select"
        End If

    End Sub

    ''' <summary>
    ''' Escape closes without calling GetResult, so propID and propCity keep whatever they held
    ''' before. F10 returns the selection and F5 reruns the search.
    ''' </summary>
    Private Sub frmLOV_City_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            Call GetResult()
        ElseIf e.KeyCode = Keys.F5 Then
            Call SearchValues()
        End If

    End Sub

    Private Sub frmLOV_City_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both grids get the same columns in grdEnumCity order, so one set of enum indexes works
        ' for each.
        comman_cls_obj.AddGridCol(grd, grdEnumCity.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnumCity.City.ToString, "City Name", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnumCity.State.ToString, "State Name", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnumCity.Country.ToString, "Country Name", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grd, grdEnumCity.ID.ToString, "ID", 50, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)


        comman_cls_obj.AddGridCol(grdDetail, grdEnumCity.SNo.ToString, "SNo", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnumCity.City.ToString, "City Name", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnumCity.State.ToString, "State Name", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnumCity.Country.ToString, "Country Name", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
        comman_cls_obj.AddGridCol(grdDetail, grdEnumCity.ID.ToString, "ID", 50, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, Nothing)

        ' SearchValues adds rows by hand, so the grid generates no columns of its own.
        grd.AutoGenerateColumns = False
        BaseTitle = Me.Text
        ' Loads stored layout for both grids once their columns exist. The Save and Reset layout
        ' menu items act on the same pair.
        comman_cls_obj.GetGridSettings(Me, grd)
        comman_cls_obj.GetGridSettings(Me, grdDetail)
    End Sub

    ''' <summary>
    ''' Clears grd first, so each search replaces the last one. grdDetail is left alone, so picks
    ''' made in MULTIPLE mode survive a new search.
    ''' </summary>
    Sub SearchValues()
        grd.Rows.Clear()
        Try
            ' Where 1 = 1 lets each filter append a leading "and" whichever filters are set. The
            ' left joins keep cities that have no state or country, and Isnull turns those missing
            ' names into empty strings.
            sql = " Select ctm.CityID, ctm.CityName, Isnull(sm.StateName,'')StateName, Isnull(cm.CountryName,'')CountryName,StateID " & _
                    " From CityMaster ctm left outer join StateMaster   sm on ctm.StateID = sm.Sno" & _
                    " left outer join CountryMaster cm on sm.CountryID = cm.Sno" & _
                    " Where 1 = 1"

            With txtCity
                If Trim(.Text) <> "" Then
                    ' Single quotes are doubled so text containing an apostrophe stays inside the
                    ' SQL literal. The middle pattern matches the text anywhere in the city name.
                    sql = sql & " and  ( ctm.CityName Like '" & Replace(Trim(.Text), "'", "''") & "%' or ctm.CityName Like '%" & Replace(Trim(.Text), "'", "''") & "%' or ctm.CityName Like '" & Replace(Trim(.Text), "'", "''") & "%' )"
                End If
            End With

            With txtState
                If Trim(.Text) <> "" Then
                    ' State and country filters need an exact match on the whole typed text. That
                    ' text is not trimmed here, although the emptiness test trims it.
                    sql = sql & " and Isnull(sm.StateName,'') in ('" & Replace(txtState.Text, "'", "''") & "')"
                End If
            End With

            With txtCountry
                If Trim(.Text) <> "" Then
                    sql = sql & " and Isnull(cm.CountryName,'') in ('" & Replace(txtCountry.Text, "'", "''") & "')"
                End If
            End With

            sql = sql & " order by CityName"
            ds = comman_cls_obj.Return_DataSet(sql)
            pb.Value = 0
            pb.Minimum = 0
            ' The range is set to the row count and the value steps once per added row, so it
            ' reaches Maximum on the last row. Zero rows leave it at 0.
            pb.Maximum = ds.Tables(0).Rows.Count

            For Counter As Integer = 0 To ds.Tables(0).Rows.Count - 1
                With grd
                    .Rows.Add()
                    ' SNo is the 1-based display position, for example 3 for the third row. The
                    ' database key goes in the ID column.
                    .Item(grdEnumCity.SNo, Counter).Value = Counter + 1
                    .Item(grdEnumCity.City, Counter).Value = ds.Tables(0).Rows(Counter).Item("CityName")
                    .Item(grdEnumCity.State, Counter).Value = ds.Tables(0).Rows(Counter).Item("StateName")
                    .Item(grdEnumCity.Country, Counter).Value = ds.Tables(0).Rows(Counter).Item("CountryName")
                    .Item(grdEnumCity.ID, Counter).Value = ds.Tables(0).Rows(Counter).Item("CityID")
                    .Rows.Item(Counter).Height = 16
                End With
                If pb.Value < pb.Maximum Then
                    pb.Value = pb.Value + 1
                End If
            Next
        Catch ex As Exception
            ' A failing query or fill is reported in a message box, and grd keeps whatever rows
            ' were added before the failure.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtCountry_keypress(ByVal Sender As Object, ByVal e As KeyPressEventArgs) Handles txtCountry.KeyPress

    End Sub

    ''' <summary>
    ''' Any key except Backspace (code 8) opens the state list seeded with that key. The name and ID
    ''' read back from it then replace the box text and Tag. SearchValues filters on the text alone.
    ''' </summary>
    Private Sub txtState_KeyPress(ByVal Sender As Object, ByVal e As KeyPressEventArgs) Handles txtState.KeyPress

        If Asc(e.KeyChar) = 8 Then Exit Sub

        Dim frmObj As frmLOV_State = My.Forms.frmLOV_State
        frmObj.propKeyStrock = e.KeyChar
        frmObj.ShowDialog()
        txtState.Text = frmObj.propState
        txtState.Tag = frmObj.propID
        e.KeyChar = ""

    End Sub

    ''' <summary>
    ''' Enter searches only when the box is not blank. Up or Down moves focus into grd, so the arrow
    ''' keys then walk the results. The state and country boxes behave the same way.
    ''' </summary>
    Private Sub txtCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCity.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtCity
                If Trim(.Text) <> "" Then
                    Call SearchValues()
                End If
            End With
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub

    Private Sub txtState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtState.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtState
                If Trim(.Text) <> "" Then
                    Call SearchValues()
                End If
            End With
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub

    Private Sub txtCountry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCountry.KeyDown
        If e.KeyCode = Keys.Enter Then
            With txtCountry
                If Trim(.Text) <> "" Then
                    Call SearchValues()
                End If
            End With
        ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            grd.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter returns the selection. In MULTIPLE mode, Space or Y copies the current row, and the
    ''' queued Down key moves to the next row, so repeated presses pick rows one after another. In
    ''' SINGLES mode those keys do nothing here.
    ''' </summary>
    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call GetResult()
        ElseIf e.KeyCode = Keys.Space Or e.KeyCode = Keys.Y Then
            If LovSelectionType = enmLovType.MULTIPLE Then
                Call GetDataInFinalGrid()
                SendKeys.Send("{down}")
            End If

        End If
    End Sub

    ''' <summary>
    ''' SINGLES replaces both properties with the current grd row. MULTIPLE appends to what they
    ''' already hold: every grdDetail row, or the current grd row if grdDetail is empty. For
    ''' example, IDs 4 and 9 give '4','9' once the trailing comma is cut. With no current row to
    ''' read, it exits before Dispose and the form stays open.
    ''' </summary>
    Private Sub GetResult()

        If LovSelectionType = enmLovType.SINGLES Then
            If grd.CurrentRow Is Nothing Then Exit Sub
            propCity = grd(1, grd.CurrentRow.Index).Value
            propID = grd(grdEnumCity.ID, grd.CurrentRow.Index).Value
        Else
            If Not grdDetail.Rows.Count = 0 Then
                For Counter As Integer = 0 To grdDetail.Rows.Count - 1
                    propID = propID & "'" & grdDetail(grdEnumCity.ID, Counter).Value & "',"
                    propCity = propCity & "'" & grdDetail(grdEnumCity.City, Counter).Value & "',"
                Next
            Else
                If grd.CurrentRow Is Nothing Then Exit Sub
                propID = propID & "'" & grd(grdEnumCity.ID, grd.CurrentRow.Index).Value & "',"
                propCity = propCity & "'" & grd(grdEnumCity.City, grd.CurrentRow.Index).Value & "',"
            End If
            ' Mid with Length - 1 drops the final comma that the loop leaves behind.
            If propID <> "" Then propID = Mid(propID, 1, propID.Length - 1)
            If propCity <> "" Then propCity = Mid(propCity, 1, propCity.Length - 1)
        End If
        Me.Dispose()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Call SearchValues()
    End Sub

    ''' <summary>
    ''' Closes only after confirmation. Like Escape, this leaves propID and propCity unchanged.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Do you want to exit entry", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Warring") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' Double clicks on the header row (index -1) are ignored.
        If e.RowIndex < 0 Then Exit Sub
        If LovSelectionType = enmLovType.SINGLES Then
            Call GetResult()
        Else
            Call GetDataInFinalGrid()
        End If
    End Sub

    ''' <summary>
    ''' Adds the current grd row to grdDetail unless its ID is already there. IDs are compared with
    ''' Val, so each city appears at most once. A new row's SNo is the new row count, so the fourth
    ''' pick gets 4.
    ''' </summary>
    Private Sub GetDataInFinalGrid()
        If grd.CurrentRow Is Nothing Then Exit Sub
        For Counter As Integer = 0 To grdDetail.Rows.Count - 1
            If Val(grdDetail(grdEnumCity.ID, Counter).Value) = Val(grd(grdEnumCity.ID, grd.CurrentRow.Index).Value) Then
                Exit Sub
            End If
        Next
        grdDetail.Rows.Add()
        grdDetail(grdEnumCity.SNo, grdDetail.Rows.Count - 1).Value = grdDetail.Rows.Count
        grdDetail(grdEnumCity.ID, grdDetail.Rows.Count - 1).Value = grd(grdEnumCity.ID, grd.CurrentRow.Index).Value
        grdDetail(grdEnumCity.Country, grdDetail.Rows.Count - 1).Value = grd(grdEnumCity.Country, grd.CurrentRow.Index).Value
        grdDetail(grdEnumCity.State, grdDetail.Rows.Count - 1).Value = grd(grdEnumCity.State, grd.CurrentRow.Index).Value
        grdDetail(grdEnumCity.City, grdDetail.Rows.Count - 1).Value = grd(grdEnumCity.City, grd.CurrentRow.Index).Value
        grdDetail.Rows.Item(grdDetail.Rows.Count - 1).Height = 16
    End Sub

    Private Sub btnSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelection.Click
        Call GetResult()
    End Sub

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserQuery.Click
        ' Passes the form's name so the query form knows which screen it was opened from.
        Call comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLayoutToolStripMenuItem.Click
        ' Saves layout for both grids together, so grd and grdDetail stay in step.
        comman_cls_obj.SaveGridSettings(Me, grd)
        comman_cls_obj.SaveGridSettings(Me, grdDetail)
    End Sub

    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        comman_cls_obj.ResetGridColumnsWidth(Me, grd)
        comman_cls_obj.ResetGridColumnsWidth(Me, grdDetail)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub
End Class
