Imports ReturnManagement

Public Class MainWindowTests
    ''' <summary>
    ''' Uses the project's default mdiNew instance, shows it only if hidden, and rebuilds the menu
    ''' tree on each call so changes made by earlier steps appear.
    ''' </summary>
    Private Shared Function Main() As mdiNew
        Dim m = Global.ReturnManagement.My.MyProject.Forms.mdiNew
        If Not m.Visible Then m.Show()
        Harness.Invoke(m, "cmdRefreshTree_Click", Nothing, EventArgs.Empty)
        Return m
    End Function

    Private Shared Function Nodes(n As TreeNodeCollection) As IEnumerable(Of TreeNode)
        ' Flattens the tree depth-first, each node followed by all of its descendants at any
        ' depth.
        Return n.Cast(Of TreeNode).SelectMany(Function(x) {x}.Concat(Nodes(x.Nodes)))
    End Function

    ''' <summary>
    ''' Raises the tree's mouse-click handler as a click on node n. A right click opens
    ''' cmsFavorites, which is closed so it does not stay open into the next step.
    ''' </summary>
    Private Shared Sub Click(m As mdiNew, n As TreeNode, Optional vButton As MouseButtons = MouseButtons.Left)
        Harness.Invoke(m, "trvMenu_NodeMouseClick", m.trvMenu, New TreeNodeMouseClickEventArgs(n, vButton, 1, 0, 0))
        m.cmsFavorites.Close()
    End Sub

    <Fact>
    Public Sub SuperadminTreeShowsEveryMenuAndTheServerName()
        Using h As New Harness()
            Dim m = Main()
            ' Every menu sits somewhere under root node 0, so the flattened count of its
            ' descendants equals the MenuMaster row count for the seed user.
            Assert.Equal(CInt(Harness.Scalar("SELECT COUNT(*) FROM MenuMaster")), Nodes(m.trvMenu.Nodes(0).Nodes).Count)
            Assert.Equal(Harness.Scalar("SELECT SERVERPROPERTY('ServerName')"), m.lblServerName.Text)
        End Using
    End Sub

    ' Opening the picked screen (Open_Form) finds the form class under the entry assembly's name,
    ' which under the test runner is the runner's, so that part is run in the program only.
    <Fact>
    Public Sub MenuSearchListsTheScreensMatchingTheTypedText()
        Using h As New Harness()
            Dim m = Main()
            ' With the caret at the end, the key press of "r" completes "Advocate Master", so the
            ' handler searches the typed text plus the pressed key.
            m.txtMenuSearch.Text = "Advocate Maste" : m.txtMenuSearch.SelectionStart = m.txtMenuSearch.TextLength
            Harness.Invoke(m, "txtMenuSearch_KeyPress", m.txtMenuSearch, New KeyPressEventArgs("r"c))
            Assert.Equal(1, m.lstMenuSearch.Items.Count)
            Assert.Equal(Harness.Scalar("SELECT MenuMasterID FROM MenuMaster WHERE ObjectName = 'frmAdvocateMaster'"), CType(m.lstMenuSearch.Items(0), DataRowView)("MenuMasterID"))
        End Using
    End Sub

    <Fact>
    Public Sub FavoritesAreAddedOnceNeverForAParentAndRemovedFromTheirNode()
        Using h As New Harness()
            Dim m = Main()
            Dim rt As TreeNode = Nodes(m.trvMenu.Nodes).First(Function(x) x.Text = "Return Type Master")
            ' A click also opens the row's screen (Open_Form), which the runner can't make (see above)
            ' and reports, so the row names no screen while this test runs.
            Connection.comman_cls_obj.ExecuteNonQuery("UPDATE MenuMaster SET ObjectName = '' WHERE MenuMasterID = " & rt.Tag)
            Try
                ' The first add raises no box. The repeat gets the already-listed message, and the
                ' first child of node 0, a parent menu, is refused. That makes exactly two
                ' messages.
                Click(m, rt, MouseButtons.Right) : Harness.Invoke(m, "Favorites_Click", Nothing, EventArgs.Empty)
                Click(m, rt, MouseButtons.Right) : Harness.Invoke(m, "Favorites_Click", Nothing, EventArgs.Empty)
                Click(m, m.trvMenu.Nodes(0).Nodes(0), MouseButtons.Right) : Harness.Invoke(m, "Favorites_Click", Nothing, EventArgs.Empty)
                Assert.Equal({"This menu is already in Favorite list", "System can not add a Parent Menu in Favorite list"}, h.Seen.ToArray)

                m = Main()
                ' After a refresh the favourites sit under root node 1. Right-clicking one of them
                ' turns the context command into Remove.
                Dim fav As TreeNode = m.trvMenu.Nodes(1).Nodes.Cast(Of TreeNode).Single(Function(x) x.Text = "Return Type Master")
                Click(m, fav, MouseButtons.Right)
                Assert.Equal("Remove", m.cmdFavorites.Text)
                Harness.Invoke(m, "Favorites_Click", Nothing, EventArgs.Empty)
                Assert.Equal(0, CInt(Harness.Scalar("SELECT COUNT(*) FROM MenuFavorites WHERE galMenuID = " & rt.Tag)))
            Finally
                ' Puts the screen name back even when an assertion fails, so later tests see the
                ' menu row unchanged.
                Connection.comman_cls_obj.ExecuteNonQuery("UPDATE MenuMaster SET ObjectName = 'frmReturnTypeMaster' WHERE MenuMasterID = " & rt.Tag)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TreeCollapsesAndExpandsAndTheTreePanelHidesAndShows()
        Using h As New Harness()
            Dim m = Main()
            Harness.Invoke(m, "cmdCollapseTree_Click", Nothing, EventArgs.Empty)
            ' Collapse keeps the root open but closes its children, and Expand opens them again.
            Assert.True(m.trvMenu.Nodes(0).IsExpanded)
            Assert.False(m.trvMenu.Nodes(0).Nodes(0).IsExpanded)
            Harness.Invoke(m, "cmdExpendTree_Click", Nothing, EventArgs.Empty)
            Assert.True(m.trvMenu.Nodes(0).Nodes(0).IsExpanded)
            Harness.Invoke(m, "cmdHideLeftPanel_Click", Nothing, EventArgs.Empty)
            Assert.False(m.trvMenu.Visible)
            ' Hiding hides the tree and sets the first column of tlp2 to width 0. A second click
            ' toggles it back to 200.
            Assert.Equal(0, m.tlp2.ColumnStyles(0).Width)
            Harness.Invoke(m, "cmdHideLeftPanel_Click", Nothing, EventArgs.Empty)
            Assert.True(m.trvMenu.Visible)
            Assert.Equal(200, m.tlp2.ColumnStyles(0).Width)
        End Using
    End Sub
End Class
