' Maintains the MenuMaster table, whose rows form a menu tree through ParentID. A filtered grid
' lists entries, double-clicking one loads it into the edit boxes, and Save inserts or updates
' depending on whether txtMenuMasterID holds a positive number. Choosing a parent through a lookup
' dialog puts the parent's ID in txtParentMenu.Tag, and get_MenuLevel then fills in level and
' index from the database. Every query method rebuilds and overwrites the shared sql and ds
' fields, and Set_DeFault returns the form to insert mode after a save, delete or cancel.
Imports Connection
Public Class frmMenuMaster

#Region " Declarations "

    Dim sql As String
    Dim ds As DataSet
    ''' <summary>
    ''' Set to "UPDATE" when a grid row is loaded; Save_data chooses insert or update from
    ''' txtMenuMasterID, not from this field.
    ''' </summary>
    Dim m_action As String

#End Region

#Region " Global Declarations "

    ''' <summary>
    ''' Each value is both the grid column index that ShowData writes to and, through ToString, that
    ''' column's name, so the order of the AddGridCol calls must match this order.
    ''' </summary>
    Private Enum grdEnum
        MenuCaptionId = 0
        MenuCaption
        ObjectName
        ParentId
        ParentMenu
        MenuLevel
        ObjectIndex
    End Enum

#End Region

#Region " Procedure Section "

    Private Sub GridSettings()
        With grd
            .AutoGenerateColumns = False

            AddGridCol(grd, grdEnum.MenuCaptionId.ToString, "Menu Caption ID", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
            AddGridCol(grd, grdEnum.MenuCaption.ToString, "Menu Caption", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
            AddGridCol(grd, grdEnum.ObjectName.ToString, "Object Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
            AddGridCol(grd, grdEnum.ParentId.ToString, "Parent ID", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
            AddGridCol(grd, grdEnum.ParentMenu.ToString, "Parent Name", 200, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
            AddGridCol(grd, grdEnum.MenuLevel.ToString, "Menu Level", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)
            AddGridCol(grd, grdEnum.ObjectIndex.ToString, "Object Level", 40, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, Nothing)

            .Rows.Clear()

            ' Called after every column exists, so the saved settings it applies can find all
            ' seven columns.
            comman_cls_obj.GetGridSettings(Me, grd)
        End With
    End Sub

    Private Sub ShowData()
        Dim i As Integer

        ' The self-join is LEFT so top-level entries without a parent still appear, and ISNULL
        ' gives them an empty parent name; "WHERE 1=1" lets either optional filter be appended on
        ' its own.
        sql = "SELECT M.* , ISNULL(P.MENUNAME,'') AS PARENTMENU from MenuMaster M " & _
              "LEFT OUTER JOIN MenuMaster P ON M.PARENTID = P.MENUMASTERID " & _
              "WHERE 1=1"

        If txtSearchingMenuCaption.Text <> "" Then
            sql = sql & cc.getWildCardSQLTextBox("m.menuName", txtSearchingMenuCaption)
        End If

        If txtSearchingParentMenu.Text <> "" Then
            sql = sql & cc.getWildCardSQLTextBox("p.menuName", txtSearchingParentMenu)
        End If

        ' Sorting by level first lists all top-level entries before their children, with siblings
        ' in ObjectIndex order.
        sql = sql & " ORDER BY M.OBJECTLEVEL , M.ObjectIndex"

        ds = New DataSet
        ds = Connection.comman_cls_obj.Return_DataSet(sql)

        With grd
            .Rows.Clear()
            ' Copies each result row into the grid by column name; an empty result leaves the grid
            ' with no rows.
            For i = 0 To ds.Tables(0).Rows.Count - 1
                .Rows.Add()
                .Item(grdEnum.MenuCaptionId, i).Value = ds.Tables(0).Rows(i).Item("MenuMasterID")
                .Item(grdEnum.MenuCaption, i).Value = ds.Tables(0).Rows(i).Item("MenuName")
                .Item(grdEnum.ObjectName, i).Value = ds.Tables(0).Rows(i).Item("ObjectName")
                .Item(grdEnum.ParentId, i).Value = ds.Tables(0).Rows(i).Item("ParentId")
                .Item(grdEnum.ParentMenu, i).Value = ds.Tables(0).Rows(i).Item("ParentMenu")
                .Item(grdEnum.MenuLevel, i).Value = ds.Tables(0).Rows(i).Item("ObjectLevel")
                .Item(grdEnum.ObjectIndex, i).Value = ds.Tables(0).Rows(i).Item("ObjectIndex")
                .Rows(i).Height = 16
            Next
        End With
    End Sub

    ''' <summary>
    ''' The ID box is cleared so the next Save inserts a new row. Clearing a non-empty txtParentMenu
    ''' fires its TextChanged handler. That handler refills level and index from txtParentMenu.Tag,
    ''' so the Tag is cleared first and level and index are cleared after it.
    ''' </summary>
    Private Sub Set_DeFault()
        txtMenuCaption.Focus()

        txtMenuCaption.Clear()
        txtObjectName.Clear()
        txtParentMenu.Tag = Nothing
        txtParentMenu.Clear()
        txtMenuLevel.Clear()
        txtObjectIndex.Clear()
        txtSearchingMenuCaption.Clear()
        txtSearchingParentMenu.Clear()
        txtMenuMasterID.Clear()
    End Sub

#End Region

#Region " Handle Section "

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ShowData()
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so that it moves to the next field, and Escape closes the form.
    ''' </summary>
    Private Sub frmMenuMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub frmMenuMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns must exist before GetGridPermissions runs against the grid.
        GridSettings()
        comman_cls_obj.GetGridPermissions(Me.Name, grd)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Set_DeFault()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If MsgBox("Dou you want to Exit?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Save_data()
    End Sub

    ''' <summary>
    ''' For a parent whose ObjectLevel is 1, SUM(1+1) gives level 2. A parent ID that matches no
    ''' row, such as 0 for a top-level entry, makes SUM return NULL, so the level becomes 0. The
    ''' next index is the largest sibling index plus one, so siblings 0,1,2 give 3, and no siblings
    ''' give 0.
    ''' </summary>
    Private Sub get_MenuLevel(ByVal ParentMenuID)
        sql = " Select isnull(sum(ObjectLevel+1),0) as ObjectLevel from MenuMaster " & _
              " Where MenuMasterID = " & ParentMenuID

        txtMenuLevel.Text = comman_cls_obj.Execute_Scalar(sql)

        sql = " Select ISNULL(Max(ObjectIndex)+1,0) FROM MenuMaster WHERE PARENTID = " & ParentMenuID
        txtObjectIndex.Text = comman_cls_obj.Execute_Scalar(sql)
    End Sub

    Private Sub Save_data()
        ' Caption is checked before object name, so only the first missing field is reported.
        If txtMenuCaption.Text = "" Then
            MsgBox("Please Select Menu Caption from the list.", MsgBoxStyle.Critical)

        ElseIf txtObjectName.Text = "" Then
            MsgBox("Please Describe the Object Name.", MsgBoxStyle.Critical)

        Else
            ' Val of an empty ID box is 0, so a cleared form inserts and a loaded row updates.
            If Val(txtMenuMasterID.Text) > 0 Then
                ' Single quotes in the text fields are doubled to keep them inside the SQL string
                ' literals. The parent ID comes from the Tag set by the lookup or the
                ' double-click, not from the visible parent name.
                sql = " UPDATE MenuMaster set MenuName = '" & txtMenuCaption.Text.Replace("'", "''") & "'," & _
                      " ObjectName = '" & txtObjectName.Text.Replace("'", "''") & "'," & _
                      " ParentID = '" & Val(txtParentMenu.Tag) & "'," & _
                      " ObjectLevel = " & Val(txtMenuLevel.Text) & "," & _
                      " ObjectIndex = " & Val(txtObjectIndex.Text) & _
                      " Where MenuMasterID = " & Val(txtMenuMasterID.Text)
                comman_cls_obj.ExecuteNonQuery(sql)
                MsgBox("Data Update Sucessfully.")
            Else
                sql = "Insert into MenuMaster (MenuName,ObjectName,ParentID,ObjectLevel,ObjectIndex)values(" & _
                      "'" & txtMenuCaption.Text.Replace("'", "''") & "','" & txtObjectName.Text.Replace("'", "''") & "','" & Val(txtParentMenu.Tag) & "'," & Val(txtMenuLevel.Text) & "," & Val(txtObjectIndex.Text) & ")"
                comman_cls_obj.ExecuteNonQuery(sql)
                MsgBox("Data Save Sucessfully.")
            End If
            ' Clearing the ID box here makes the next Save an insert.
            Set_DeFault()

        End If
    End Sub

    ''' <summary>
    ''' Runs whenever the parent text changes, including when code sets it. Any exception from the
    ''' lookup queries is discarded, so the boxes keep their previous values.
    ''' </summary>
    Private Sub txtParentMenu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtParentMenu.TextChanged
        Try
            get_MenuLevel(Val(txtParentMenu.Tag))

        Catch ex As Exception

        End Try
    End Sub

    Private Sub grdList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        If grd.CurrentRow Is Nothing Then Exit Sub
        ' Column 0 is the MenuCaptionId column set up in GridSettings.
        txtMenuMasterID.Text = grd.Item(0, grd.CurrentRow.Index).Value
        If Val(txtMenuMasterID.Text) > 0 Then
            m_action = "UPDATE"
            sql = "Select M.* , P.menuName as ParentMenuName from MenuMaster M" & _
                " Left outer join MenuMaster P on M.ParentID = P.MenuMasterID " & _
                " Where M.MenuMasterID = " & Val(txtMenuMasterID.Text)
            ds = New DataSet
            ds = comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count > 0 Then
                txtMenuCaption.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("MenuName"), "S")
                txtMenuLevel.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ObjectLevel"), "N")
                txtObjectName.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ObjectName"), "S")
                ' The Tag must be set before the Text on the next line, because the TextChanged
                ' handler reads the Tag to recompute level and index.
                txtParentMenu.Tag = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ParentID"), "N")
                ' This assignment fires TextChanged, which replaces the level loaded above with
                ' one computed from the parent. The index is then restored from the stored row on
                ' the next line.
                txtParentMenu.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ParentMenuName"), "S")
                txtObjectIndex.Text = comman_cls_obj.chk_Null_Value(ds.Tables(0).Rows(0).Item("ObjectIndex"), "N")
            Else
                txtMenuCaption.Clear()
                txtMenuLevel.Clear()
                txtObjectName.Clear()
                txtObjectIndex.Clear()
                txtParentMenu.Clear()
            End If
        End If
    End Sub

    Private Sub txtParentMenu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtParentMenu.KeyPress
        ' The typed key is passed to the lookup dialog as its starting search. After the modal
        ' dialog closes, the chosen name and ID are read back from it.
        With frmLOV_GalMenus
            .propKeystrock = e.KeyChar
            .ShowDialog()

            ' Setting the Text already fires TextChanged, which recomputes the level before the
            ' Tag below is updated. The explicit get_MenuLevel call that follows then recomputes
            ' it with the new parent ID.
            txtParentMenu.Text = .propMenuName
            txtParentMenu.Tag = .propID

            get_MenuLevel(Val(txtParentMenu.Tag))

            ' Cancelling the key stops the typed character from being added to the parent name
            ' returned by the lookup.
            e.KeyChar = ChrW(0)
            .Dispose()
        End With
    End Sub

    Private Sub txtSearchingMenuCaption_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchingMenuCaption.KeyDown
        If e.KeyCode = Keys.Enter Then
            ShowData()
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If grd.CurrentRow Is Nothing Then Exit Sub
        ' The ID is taken from column 0 of the current grid row, not from whatever row was last
        ' loaded into the edit boxes.
        txtMenuMasterID.Text = grd.Item(0, grd.CurrentRow.Index).Value

        If Val(txtMenuMasterID.Text) > 0 Then
            ' Answering No still resets the form, so the ID just copied from the grid does not
            ' turn the next Save into an update.
            If MsgBox("Are u sure to Delete this Record.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Set_DeFault()
                Exit Sub
            End If
            sql = "Delete from MenuMaster where MenuMasterID = " & Val(txtMenuMasterID.Text)
            comman_cls_obj.ExecuteNonQuery(sql)
            Set_DeFault()
        End If
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdUserQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserQuery.Click
        comman_cls_obj.ShowUserQueryForm(Me.Name)
    End Sub

    Private Sub GridPermissionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPermissionsToolStripMenuItem.Click
        comman_cls_obj.GridPermissions(Me)
    End Sub

#End Region

End Class
