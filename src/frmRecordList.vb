' Lets the user browse company groups, then the assessees in a chosen group, then the year folders
' and files kept under a per-assessee folder below SERVER_FOLDER_ADDRESS. On load, GridSettings
' builds the columns of the three grids and fills the group grid. A group click fills the assessee
' grid. An assessee click makes sure the group\assessee folder exists, then either opens it in the
' shell or lists its subfolders in lstyears. A list click shows that folder's files in grdFiles.
' tempgroup, tempAssesse and lblCurrentPath.Text carry the chosen folder from the grid click to
' the list, scan and Excel actions, so an assessee must be clicked before those act on a real
' folder.
Imports System.IO

Public Class frmRecordList
    ''' <summary>
    ''' sql and ds are shared by ShowDataGroups and ShowData, and each load overwrites them, so
    ''' neither keeps data from an earlier load.
    ''' </summary>
    Dim sql As String
    Dim ds As DataSet
    ''' <summary>
    ''' Set from the clicked assessee row's GroupID and ID cells in grd_CellMouseClick and read
    ''' again in lstyears_Click to rebuild the same folder path; lstyears is only filled after both
    ''' are set.
    ''' </summary>
    Dim tempgroup As String
    Dim tempAssesse As String
#Region "Fields"
    ''' <summary>
    ''' The member order matches the order in which GridSettings adds the grd columns, so each value
    ''' doubles as a column index (openFolder = 5 is compared directly with e.ColumnIndex);
    ''' reordering either side breaks every cell lookup.
    ''' </summary>
    Private Enum colsCompany
        SNo
        AssesseName
        PANNo
        ID
        GroupID
        openFolder
    End Enum
    ''' <summary>
    ''' Values are column indices of grdGroup in the order GridSettings adds them; ID (2) holds the
    ''' group's SNo that ShowData filters on.
    ''' </summary>
    Private Enum colsgrp
        SNo
        GroupName
        ID
    End Enum
    ''' <summary>
    ''' Indices of grdFiles columns: FileName = 1, openFile = 2, Path = 3, which are the literal
    ''' numbers used in lstyears_Click and grdFiles_CellMouseDoubleClick.
    ''' </summary>
    Private Enum colsFiles
        SNo
        FileName
        openFile
        Path
    End Enum
#End Region
#Region "Grid"
    ''' <summary>
    ''' For each grid, columns are added first, and only then are the rows cleared, saved settings
    ''' applied and the standard report style applied. The method ends by loading the groups, so the
    ''' form opens with the group grid already filled.
    ''' </summary>
    Private Sub GridSettings()

        ' Never assigned, so every AddGridCol call below receives the default Color value.
        Dim cellColor As Color

        With Connection.comman_cls_obj
            .AddGridCol(grdGroup, colsgrp.SNo.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, cellColor)
            .AddGridCol(grdGroup, colsgrp.GroupName.ToString, "Group Name", 160, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, cellColor)
            .AddGridCol(grdGroup, colsgrp.ID.ToString, "ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, cellColor)
        End With
        grdGroup.Rows.Clear()
        Connection.comman_cls_obj.GetGridSettings(Me, grdGroup)
        Connection.Grid_Standered_Setting(Me, grdGroup, Connection.GridRowStyleColor.Reports)
        With Connection.comman_cls_obj
            .AddGridCol(grd, colsCompany.SNo.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, cellColor)
            .AddGridCol(grd, colsCompany.AssesseName.ToString, "Assesse Name", 150, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, cellColor)
            .AddGridCol(grd, colsCompany.PANNo.ToString, "PAN No", 85, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, cellColor)
            .AddGridCol(grd, colsCompany.ID.ToString, "ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, cellColor)
            .AddGridCol(grd, colsCompany.GroupID.ToString, "Group ID", 30, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, cellColor)

        End With
        ' The link column goes through the Connection.AddGridCol overload that takes
        ' FontStyle.Underline, so its "Open Folder" text is drawn underlined.
        Connection.AddGridCol(grd, colsCompany.openFolder.ToString, "", 100, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Underline, False)
        grd.Rows.Clear()
        Connection.comman_cls_obj.GetGridSettings(Me, grd)
        Connection.Grid_Standered_Setting(Me, grd, Connection.GridRowStyleColor.Reports)
        With Connection.comman_cls_obj
            .AddGridCol(grdFiles, colsFiles.SNo.ToString, "#", 30, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, cellColor)
            .AddGridCol(grdFiles, colsFiles.FileName.ToString, "File Name", 250, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.BottomLeft, cellColor)
        End With
        Connection.AddGridCol(grdFiles, colsFiles.openFile.ToString, "Open", 85, True, DataGridViewColumnSortMode.Automatic, True, False, DataGridViewContentAlignment.MiddleCenter, FontStyle.Underline, False)
        With Connection.comman_cls_obj
            ' Added after openFile so that the full file path lands at index 3, matching
            ' colsFiles.Path.
            .AddGridCol(grdFiles, colsFiles.Path.ToString, "Path", 10, True, DataGridViewColumnSortMode.Automatic, False, False, DataGridViewContentAlignment.BottomLeft, cellColor)
        End With
        grdFiles.Rows.Clear()
        Connection.comman_cls_obj.GetGridSettings(Me, grdFiles)
        Connection.Grid_Standered_Setting(Me, grdFiles, Connection.GridRowStyleColor.Reports)
        ShowDataGroups()


    End Sub
    ''' <summary>
    ''' Reads every CompanyGroupMaster row and writes one grid row per record: a 1-based serial,
    ''' Name, and SNo as the ID. An empty result shows a message and leaves the grid empty. Any
    ''' query or grid error is shown in a message box instead of being raised.
    ''' </summary>
    Private Sub ShowDataGroups()
        grdGroup.Rows.Clear()
        Try

            ' "where 1 = 1" lets extra conditions be appended as "AND ..."; none are appended
            ' here, so all groups are returned.
            sql = " Select * from CompanyGroupMaster  where 1 = 1  "
            ds = New DataSet
            ds = Connection.comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                With grdGroup
                    .Rows.Clear()
                    pb1.Value = 0
                    pb1.Minimum = 0
                    ' With Maximum equal to the row count, the bar reaches exactly full after the
                    ' last row; the guard in the loop stops Value from going past Maximum.
                    pb1.Maximum = ds.Tables(0).Rows.Count
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        .Item(colsgrp.SNo, i).Value = i + 1
                        .Item(colsgrp.GroupName, i).Value = ds.Tables(0).Rows(i).Item("Name")
                        .Item(colsgrp.ID, i).Value = ds.Tables(0).Rows(i).Item("SNo")
                        If pb1.Value < pb1.Maximum Then pb1.Value += 1
                    Next
                End With
            Else
                MsgBox("There is no data", MsgBoxStyle.Information)
                Exit Sub

            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' vGroupID is untyped and is converted with CLng, so a cell value such as 3 yields "... AND
    ''' CM.GroupID = 3"; a value that cannot be converted raises an error that the Catch shows as a
    ''' message. The grid is cleared first, so a group with no assessees ends with an empty grid and
    ''' a message.
    ''' </summary>
    Private Sub ShowData(ByVal vGroupID)

        grd.Rows.Clear()
        Try

            ' The WHERE clause filters on CM.GroupID, so only assessees of the clicked group are
            ' returned; the joined GroupName is selected but not copied into the grid.
            sql = " Select CM.* , CGM.Name GroupName   from CompanyMaster CM Left outer join CompanyGroupMaster CGM on CM.GroupID  = CGM.SNo  where 1 = 1  AND CM.GroupID = " & CLng(vGroupID)
            ds = New DataSet
            ds = Connection.comman_cls_obj.Return_DataSet(sql)
            If ds.Tables(0).Rows.Count <> 0 Then
                With grd
                    .Rows.Clear()
                    pb.Value = 0
                    pb.Minimum = 0
                    pb.Maximum = ds.Tables(0).Rows.Count
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        .Rows.Add()
                        .Item(colsCompany.SNo, i).Value = i + 1
                        .Item(colsCompany.AssesseName, i).Value = ds.Tables(0).Rows(i).Item("PersonName")
                        .Item(colsCompany.PANNo, i).Value = ds.Tables(0).Rows(i).Item("PAN")
                        .Item(colsCompany.ID, i).Value = ds.Tables(0).Rows(i).Item("SNo")
                        .Item(colsCompany.GroupID, i).Value = ds.Tables(0).Rows(i).Item("GroupID")
                        ' Fixed link text for every row; grd_CellMouseClick treats a click in this
                        ' column as "open in shell" instead of "list year folders".
                        .Item(colsCompany.openFolder, i).Value = "Open Folder"
                        If pb.Value < pb.Maximum Then pb.Value += 1
                    Next
                End With
            Else
                MsgBox("There is no data", MsgBoxStyle.Information)
                Exit Sub

            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Saves the current column layout of grd only; the other two grids are not included.
    ''' </summary>
    Private Sub SaveLayoutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Connection.comman_cls_obj.SaveGridSettings(Me, grd)

    End Sub
    Private Sub ResetLayoutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Connection.comman_cls_obj.ResetGridColumnsWidth(Me, grd)
    End Sub
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Closes only when the user answers Yes; any other answer leaves the form open.
        If MsgBox("Do you want to Exit?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Exit") = MsgBoxResult.Yes Then
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub frmPanelItemMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape closes without the confirmation that cmdExit asks for, and Enter is turned into
        ' Tab so it moves focus to the next control.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub frmPanelItemMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns must exist before GetGridPermissions is applied to grd, so GridSettings runs
        ' first.
        GridSettings()
        Connection.comman_cls_obj.GetGridPermissions(Me.Name, grd)
    End Sub


#End Region

    Private Sub grdGroup_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdGroup.CellMouseClick
        ' Header clicks have RowIndex -1 and are ignored; otherwise the hidden ID cell of the
        ' clicked row selects which assessees load.
        If grdGroup.Rows.Count = 0 OrElse e.RowIndex < 0 Then Exit Sub
        ShowData(grdGroup.Item(colsgrp.ID, e.RowIndex).Value)

    End Sub

    Private Sub cmdShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ShowDataGroups()
    End Sub

    Private Sub txtSearchInGrid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchGroup.TextChanged

        ' Restarting the timer on every keystroke delays the search until typing pauses for the
        ' timer's interval, so the grid is scanned once per pause rather than once per key.
        TimerGroup.Stop()
        TimerGroup.Start()

    End Sub
    ''' <summary>
    ''' The timer is stopped first so that each pause triggers one search. Empty text scrolls back
    ''' to the first row. Otherwise rows and cells are scanned in order, and the first cell whose
    ''' trimmed, lower-case text contains the trimmed, lower-case search text scrolls its row to the
    ''' top; for example "ab " finds "XABy". Any error during the scan is swallowed.
    ''' </summary>
    Private Sub TimerGroup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerGroup.Tick
        Try

            TimerGroup.Stop()

            If txtSearchGroup.Text = "" Then
                grdGroup.FirstDisplayedScrollingRowIndex = 0
                Exit Sub
            End If
            For Each r As DataGridViewRow In grdGroup.Rows

                For Each c As DataGridViewCell In r.Cells

                    ' Cells with no value are skipped before ToString is called on them.
                    If c.Value <> Nothing Then

                        If c.Value.ToString.ToLower().Trim().Contains(txtSearchGroup.Text.ToString.ToLower().Trim()) Then
                            grdGroup.ClearSelection()
                            grdGroup.FirstDisplayedScrollingRowIndex = r.Index
                            Exit Sub
                        End If
                    End If
                Next
            Next


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same debounce as the group search, using its own timer so the two searches do not cancel
    ''' each other.
    ''' </summary>
    Private Sub txtSearchAssesse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchAssesse.TextChanged
        TimerAssesse.Stop()
        TimerAssesse.Start()
    End Sub

    ''' <summary>
    ''' Same search as TimerGroup_Tick, but over grd with txtSearchAssesse; the first matching row
    ''' of the assessee grid scrolls to the top.
    ''' </summary>
    Private Sub TimerAssesse_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAssesse.Tick
        Try

            TimerAssesse.Stop()

            If txtSearchAssesse.Text = "" Then
                grd.FirstDisplayedScrollingRowIndex = 0
                Exit Sub
            End If
            For Each r As DataGridViewRow In grd.Rows

                For Each c As DataGridViewCell In r.Cells

                    If c.Value <> Nothing Then

                        If c.Value.ToString.ToLower().Trim().Contains(txtSearchAssesse.Text.ToString.ToLower().Trim()) Then
                            grd.ClearSelection()
                            grd.FirstDisplayedScrollingRowIndex = r.Index
                            Exit Sub
                        End If
                    End If
                Next
            Next


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Takes over drawing of every data cell (header cells keep default drawing): background first,
    ''' then a colored box behind the first case-insensitive match of the search text, then the text
    ''' on top. Matching here uses the search text untrimmed.
    ''' </summary>
    Private Sub grdGroup_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grdGroup.CellPainting
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            e.Handled = True
            e.PaintBackground(e.CellBounds, True)
            Dim hl As String = txtSearchGroup.Text
            'we only do this if there IS text in the find box
            If Not String.IsNullOrEmpty(hl) Then
                'cont is the cell content as a string
                Dim cont As String = DirectCast(e.FormattedValue, String)
                'i is the index of the highlight string
                Dim i As Integer = cont.ToLower().IndexOf(hl.ToLower)
                ' Only the first occurrence is highlighted; a second match in the same cell gets
                ' no box.
                If i >= 0 Then
                    'we need to paint the highlight box behind the text

                    Dim r As New Rectangle

                    'so, we get the size of the text before the match and of the match itself
                    r.Y = e.CellBounds.Y + 2
                    ' The box is inset 2 px from the top and is 5 px shorter than the cell, so it
                    ' stays inside the cell border.
                    r.Height = e.CellBounds.Height - 5
                    Dim s1 As String = cont.Substring(0, i)
                    Dim s2 As String = cont.Substring(i, hl.Length)
                    Dim stringPartSize As Size = System.Windows.Forms.TextRenderer.MeasureText(e.Graphics, s1, e.CellStyle.Font, e.CellBounds.Size)
                    Dim stringSize As Size = System.Windows.Forms.TextRenderer.MeasureText(e.Graphics, s2, e.CellStyle.Font, e.CellBounds.Size)
                    'then we move the left side of the highlight box to the right by the width of the first string
                    'and give it the width of the match
                    If stringPartSize.Width > 5 Then
                        ' Example: the cell starts at X = 100, the text before the match measures
                        ' 40 px and the match measures 30 px, giving a box from X = 135 that is 24
                        ' px wide. When the prefix measures 5 px or less (such as a match at the
                        ' start), the box starts 2 px inside the cell.
                        r.X = e.CellBounds.X + stringPartSize.Width - 5
                        r.Width = stringSize.Width - 6
                    Else
                        r.X = e.CellBounds.X + 2
                        r.Width = stringSize.Width - 6
                    End If
                    'draw the highlight box
                    'a selected cell gets a different highlight color


                    Dim highlightBrush As SolidBrush
                    ' The Selected flag is tested with a bitwise And because State can hold
                    ' several flags at once.
                    If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                        highlightBrush = New SolidBrush(Color.OrangeRed)
                    Else
                        highlightBrush = New SolidBrush(Color.Yellow)
                    End If
                    e.Graphics.FillRectangle(highlightBrush, r)
                    ' A new brush is created for each painted match and disposed straight away.
                    highlightBrush.Dispose()

                End If

            End If

            'and always paint content last, so the text stays above the highlight box


            e.PaintContent(e.CellBounds)


        End If
    End Sub

    ''' <summary>
    ''' Both branches take the group and assessee IDs from grd's current row, clear the year list,
    ''' show "Group -&gt; Assessee" and create the group folder and then the assessee folder if they
    ''' are missing. A click in the openFolder column opens that folder in the shell and leaves
    ''' lblCurrentPath blank; a click in any other column lists its subfolders and shows its path.
    ''' </summary>
    Private Sub grd_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grd.CellMouseClick
        If grd.Rows.Count = 0 Then Exit Sub
        lblCurrentPath.Text = ""

            If e.ColumnIndex = colsCompany.openFolder Then

                ' The group ID and the assessee both come from this grid's current row, not from
                ' e.RowIndex.
                tempgroup = grd.Item(colsCompany.GroupID, grd.CurrentRow.Index).Value
                tempAssesse = grd.Item(colsCompany.ID, grd.CurrentRow.Index).Value
                lstyears.Items.Clear()
                ' The group name comes from the group grid's current row, and the assessee name
                ' comes from this grid's current row.
                txtGroupAsssesse.Text = grdGroup.Item(colsgrp.GroupName, grdGroup.CurrentRow.Index).Value & " -> " & grd.Item(colsCompany.AssesseName, grd.CurrentRow.Index).Value

                If Not Directory.Exists(SERVER_FOLDER_ADDRESS & "\" & tempgroup) Then
                    Directory.CreateDirectory(SERVER_FOLDER_ADDRESS & "\" & tempgroup)
                End If
                If Not Directory.Exists(SERVER_FOLDER_ADDRESS & "\" & tempgroup & "\" & tempAssesse) Then
                    Directory.CreateDirectory(SERVER_FOLDER_ADDRESS & "\" & tempgroup & "\" & tempAssesse)
                End If

                ' Starting a process on a folder path opens that folder with the shell's default
                ' handler.
                Process.Start(SERVER_FOLDER_ADDRESS & "\" & tempgroup & "\" & tempAssesse)
            Else

                tempgroup = grd.Item(colsCompany.GroupID, grd.CurrentRow.Index).Value
                tempAssesse = grd.Item(colsCompany.ID, grd.CurrentRow.Index).Value
                lstyears.Items.Clear()
                txtGroupAsssesse.Text = grdGroup.Item(colsgrp.GroupName, grdGroup.CurrentRow.Index).Value & " -> " & grd.Item(colsCompany.AssesseName, grd.CurrentRow.Index).Value

                If Not Directory.Exists(SERVER_FOLDER_ADDRESS & "\" & tempgroup) Then
                    Directory.CreateDirectory(SERVER_FOLDER_ADDRESS & "\" & tempgroup)
                End If
                If Not Directory.Exists(SERVER_FOLDER_ADDRESS & "\" & tempgroup & "\" & tempAssesse) Then
                    Directory.CreateDirectory(SERVER_FOLDER_ADDRESS & "\" & tempgroup & "\" & tempAssesse)
                End If
                ' Example: an assessee folder holding "Y1", which holds "Docs", fills the list
                ' with "Y1" and then "Y1\Docs". Only two levels below the assessee folder are
                ' listed.
                Dim dirInfo = New DirectoryInfo(SERVER_FOLDER_ADDRESS & "\" & tempgroup & "\" & tempAssesse)
                Dim i As Integer = 1
                ' Each year folder name is added as a string and its subfolders are added right
                ' after it as "year\subfolder" strings, so lstyears_Click can append any item's
                ' text to the assessee folder.
                For Each yearDir As DirectoryInfo In dirInfo.GetDirectories
                    lstyears.Items.Add(yearDir.Name)
                    GetDirectoryAndSubDirectory(yearDir, lstyears.Items.Count())

                Next
                ' This path becomes the target of the link label, the scan form and new Excel
                ' files until a year item is clicked.
                lblCurrentPath.Text = SERVER_FOLDER_ADDRESS & "\" & tempgroup & "\" & tempAssesse


            End If

        
    End Sub

    ''' <summary>
    ''' Adds one "parent\sub" entry per immediate subfolder of parentDir; deeper levels are not
    ''' visited.
    ''' </summary>
    Private Sub GetDirectoryAndSubDirectory(ByVal parentDir As DirectoryInfo, ByVal index As Integer)

        ' Note: returns directory names including path. When you just want names use dir.Name

        For Each Subdir As DirectoryInfo In parentDir.GetDirectories
            lstyears.Items.Add(parentDir.Name & "\" & Subdir.Name)
        Next
    End Sub

    ''' <summary>
    ''' Same drawing as grdGroup_CellPainting, but the highlight text comes from txtSearchAssesse.
    ''' </summary>
    Private Sub grd_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles grd.CellPainting
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then

            e.Handled = True
            e.PaintBackground(e.CellBounds, True)
            Dim hl As String = txtSearchAssesse.Text
            'we only do this if there IS text in the find box
            If Not String.IsNullOrEmpty(hl) Then
                'cont is the cell content as a string
                Dim cont As String = DirectCast(e.FormattedValue, String)
                'i is the index of the highlight string
                Dim i As Integer = cont.ToLower().IndexOf(hl.ToLower)
                If i >= 0 Then
                    'we need to paint the highlight box behind the text

                    Dim r As New Rectangle

                    'so, we get the size of the text before the match and of the match itself
                    r.Y = e.CellBounds.Y + 2
                    r.Height = e.CellBounds.Height - 5
                    Dim s1 As String = cont.Substring(0, i)
                    Dim s2 As String = cont.Substring(i, hl.Length)
                    Dim stringPartSize As Size = System.Windows.Forms.TextRenderer.MeasureText(e.Graphics, s1, e.CellStyle.Font, e.CellBounds.Size)
                    Dim stringSize As Size = System.Windows.Forms.TextRenderer.MeasureText(e.Graphics, s2, e.CellStyle.Font, e.CellBounds.Size)
                    'then we move the left side of the highlight box to the right by the width of the first string
                    'and give it the width of the match
                    If stringPartSize.Width > 5 Then
                        r.X = e.CellBounds.X + stringPartSize.Width - 5
                        r.Width = stringSize.Width - 6
                    Else
                        r.X = e.CellBounds.X + 2
                        r.Width = stringSize.Width - 6
                    End If
                    'draw the highlight box
                    'a selected cell gets a different highlight color


                    Dim highlightBrush As SolidBrush
                    If (e.State And DataGridViewElementStates.Selected) <> 0 Then
                        highlightBrush = New SolidBrush(Color.OrangeRed)
                    Else
                        highlightBrush = New SolidBrush(Color.Yellow)
                    End If
                    e.Graphics.FillRectangle(highlightBrush, r)
                    highlightBrush.Dispose()

                End If

            End If

            'and always paint content last, so the text stays above the highlight box


            e.PaintContent(e.CellBounds)


        End If
    End Sub

    ''' <summary>
    ''' Appends the clicked item's text, either "year" or "year\sub", to the saved assessee folder
    ''' and lists only the files directly inside that folder, not files in its subfolders. The list
    ''' replaces any earlier file rows.
    ''' </summary>
    Private Sub lstyears_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyears.Click
        If lstyears.SelectedItem Is Nothing Then Exit Sub
        lblCurrentPath.Text = SERVER_FOLDER_ADDRESS & "\" & tempgroup & "\" & tempAssesse & "\" & lstyears.SelectedItem.ToString
        Dim strpath As String = ""


        Dim files As FileInfo()
        Dim objInfo = New DirectoryInfo(lblCurrentPath.Text)
        files = objInfo.GetFiles()
        grdFiles.Rows.Clear()
        For Each fileItem As FileInfo In files
            grdFiles.Rows.Add()
            ' The serial is the row count after the add, so the first file gets 1, the second 2,
            ' and so on.
            grdFiles.Item(0, grdFiles.Rows.Count - 1).Value = grdFiles.Rows.Count
            grdFiles.Item(1, grdFiles.Rows.Count - 1).Value = fileItem.Name
            ' The full path is kept in the Path column (3) so a double-click can open the file
            ' without rebuilding the path.
            grdFiles.Item(3, grdFiles.Rows.Count - 1).Value = fileItem.FullName
            grdFiles.Item(2, grdFiles.Rows.Count - 1).Value = "Open"
        Next
    End Sub

    Private Sub lblCurrentPath_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCurrentPath.LinkClicked
        ' Opens whatever folder the label currently shows, either the assessee folder or the year
        ' folder last clicked.
        Process.Start(lblCurrentPath.Text)

    End Sub

    Private Sub grdFiles_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdFiles.CellMouseDoubleClick
        ' Header double-clicks are ignored; a double-click on any cell of a row opens the file
        ' stored in that row's Path column with its associated program.
        If e.RowIndex < 0 Then Exit Sub
        System.Diagnostics.Process.Start(grdFiles.Item(3, e.RowIndex).Value)
    End Sub

    ''' <summary>
    ''' Needs a current assessee row. The account text and the current folder are passed to the scan
    ''' form through shared Connection fields, which are set before the form is shown as a modal
    ''' dialog.
    ''' </summary>
    Private Sub cmdScanDocuments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScanDocuments.Click
        If grd.CurrentRow Is Nothing Then Exit Sub
        Connection.Current_Scan_Account_Details = "Account : " & grd.Item(colsCompany.AssesseName, grd.CurrentRow.Index).Value & "|  PAN : " & grd.Item(colsCompany.PANNo, grd.CurrentRow.Index).Value
        Connection.Current_Scan_Account_Path = lblCurrentPath.Text
        With frmScanDocuments
            .ShowDialog()
        End With

    End Sub

    Private Sub NewExcelFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewExcelFileToolStripMenuItem.Click
        Try
            Dim strfname As String
            ' The suggested name comes from GetTempName("Excel"). Cancel also returns an empty
            ' string, so it takes the same "Invalid Name" path as a blank entry.
            strfname = InputBox("File Name", "Enter File Name", GetTempName("Excel"))
            If strfname = "" Then
                MsgBox("Invalid Name", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Enter Name")
                Exit Sub
            End If
            Dim objExcel As New clsExcel
            ' The workbook is created in the folder shown by lblCurrentPath and then opened with
            ' its associated program; errors from either step are shown in a message box.
            objExcel.CreateNewFileExcel(lblCurrentPath.Text & "\" & strfname & ".xls")
            Process.Start(lblCurrentPath.Text & "\" & strfname & ".xls")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
