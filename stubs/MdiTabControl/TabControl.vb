' Stand-in for MdiTabControl (a tab-control library that hosts a program's screens in tabs): small working replacement; not the real library.
' Built on System.Windows.Forms.TabControl: each screen (a Form) added to TabPages lives in its own tab page,
' headed by the form's Text. A close button at the right end of the tab strip, and "Close" on a tab's
' right-click menu, close that tab's form; when a hosted form closes, its tab goes away.
Imports System.Drawing
Imports System.Windows.Forms
Imports WinForms = System.Windows.Forms

Namespace MdiTabControl

    Public Class TabControl
        Inherits UserControl

        Public Enum Weight
            None = 0
            Light = 1
            Medium = 2
            Heavy = 3
        End Enum

        Private ReadOnly _tabs As New WinForms.TabControl()
        Private ReadOnly _closeButton As New Button()
        Private ReadOnly _menu As New ContextMenuStrip()
        Private ReadOnly _pages As TabPageCollection
        Private _borderColor As Color = SystemColors.ControlDark
        Private _menuPage As TabPage
        Private _closeImage, _closeImageHot, _closeImageDisabled As Image

        Public Sub New()
            _pages = New TabPageCollection(Me, _tabs)
            Padding = New Padding(1)
            _tabs.Dock = DockStyle.Fill
            _tabs.Name = "Tabs"
            _closeButton.FlatStyle = FlatStyle.Flat
            _closeButton.FlatAppearance.BorderSize = 0
            _closeButton.BackColor = SystemColors.Control
            _closeButton.TabStop = False
            _closeButton.Name = "CloseTab"
            _closeButton.Visible = False
            _closeButton.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            _menu.Items.Add("Close", Nothing, Sub(s, e) If _menuPage IsNot Nothing Then _menuPage.CloseForm())
            AddHandler _closeButton.Click, Sub(s, e) If SelectedPage IsNot Nothing Then SelectedPage.CloseForm()
            AddHandler _closeButton.MouseEnter, Sub(s, e) ShowCloseImage(True)
            AddHandler _closeButton.MouseLeave, Sub(s, e) ShowCloseImage(False)
            AddHandler _closeButton.Paint, AddressOf CloseButton_Paint
            AddHandler _tabs.MouseUp, AddressOf Tabs_MouseUp
            AddHandler _tabs.ControlAdded, Sub(s, e) ShowCloseButton()
            AddHandler _tabs.ControlRemoved, Sub(s, e) ShowCloseButton()
            Controls.Add(_tabs)
            Controls.Add(_closeButton)
            _closeButton.BringToFront()
            TabCloseButtonSize = New Size(10, 10)
            TabHeight = 20
        End Sub

        ''' <summary>The hosted screens, one tab page each.</summary>
        Public ReadOnly Property TabPages As TabPageCollection
            Get
                Return _pages
            End Get
        End Property

        Friend ReadOnly Property SelectedPage As TabPage
            Get
                Return TryCast(_tabs.SelectedTab, TabPage)
            End Get
        End Property

        ''' <summary>The colour of the line drawn round the control.</summary>
        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Draws the tab's right-click menu when set.</summary>
        Public Property MenuRenderer As ToolStripRenderer
            Get
                Return If(_menu.RenderMode = ToolStripRenderMode.Custom, _menu.Renderer, Nothing)
            End Get
            Set(ByVal value As ToolStripRenderer)
                If value Is Nothing Then _menu.RenderMode = ToolStripRenderMode.ManagerRenderMode Else _menu.Renderer = value
            End Set
        End Property

        ''' <summary>Kept only: the tab strip is drawn by System.Windows.Forms.</summary>
        Public Property TabBorderEnhanceWeight As Weight = Weight.Medium

        ''' <summary>Kept only: tabs show no icons.</summary>
        Public Property TabIconSize As Size

        ''' <summary>The height of the tab strip.</summary>
        Public Property TabHeight As Integer
            Get
                Return _tabs.ItemSize.Height
            End Get
            Set(ByVal value As Integer)
                If value > 0 Then _tabs.ItemSize = New Size(_tabs.ItemSize.Width, value)
                PlaceCloseButton()
            End Set
        End Property

        ''' <summary>The close button's glyph size; the button keeps at least a few pixels round it.</summary>
        Public Property TabCloseButtonSize As Size
            Get
                Return _closeButton.Size
            End Get
            Set(ByVal value As Size)
                _closeButton.Size = New Size(Math.Max(value.Width + 6, 14), Math.Max(value.Height + 6, 14))
                PlaceCloseButton()
            End Set
        End Property

        ''' <summary>The close button's picture (a drawn cross when Nothing).</summary>
        Public Property TabCloseButtonImage As Image
            Get
                Return _closeImage
            End Get
            Set(ByVal value As Image)
                _closeImage = value
                ShowCloseImage(False)
            End Set
        End Property

        ''' <summary>The close button's picture while the mouse is over it.</summary>
        Public Property TabCloseButtonImageHot As Image
            Get
                Return _closeImageHot
            End Get
            Set(ByVal value As Image)
                _closeImageHot = value
            End Set
        End Property

        ''' <summary>The close button's picture while there is no tab to close.</summary>
        Public Property TabCloseButtonImageDisabled As Image
            Get
                Return _closeImageDisabled
            End Get
            Set(ByVal value As Image)
                _closeImageDisabled = value
                ShowCloseImage(False)
            End Set
        End Property

        Private Sub ShowCloseImage(ByVal hot As Boolean)
            Dim picture As Image = If(_pages.Count = 0, _closeImageDisabled, If(hot AndAlso _closeImageHot IsNot Nothing, _closeImageHot, _closeImage))
            _closeButton.Image = picture
            _closeButton.Invalidate()
        End Sub

        Private Sub CloseButton_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
            If _closeButton.Image IsNot Nothing Then Return
            Dim inset As Integer = 4
            Dim r As New Rectangle(inset, inset, _closeButton.Width - 2 * inset - 1, _closeButton.Height - 2 * inset - 1)
            Using pen As New Pen(If(_pages.Count = 0, SystemColors.GrayText, SystemColors.ControlText), 2.0F)
                e.Graphics.DrawLine(pen, r.Left, r.Top, r.Right, r.Bottom)
                e.Graphics.DrawLine(pen, r.Left, r.Bottom, r.Right, r.Top)
            End Using
        End Sub

        Private Sub ShowCloseButton()
            _closeButton.Visible = _pages.Count > 0
            ShowCloseImage(False)
        End Sub

        Private Sub PlaceCloseButton()
            Dim top As Integer = Padding.Top + Math.Max(0, (_tabs.ItemSize.Height + 2 - _closeButton.Height) \ 2)
            _closeButton.Location = New Point(ClientSize.Width - Padding.Right - _closeButton.Width - 2, top)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            PlaceCloseButton()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using pen As New Pen(_borderColor)
                e.Graphics.DrawRectangle(pen, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            End Using
        End Sub

        Private Sub Tabs_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            For i As Integer = 0 To _tabs.TabCount - 1
                If _tabs.GetTabRect(i).Contains(e.Location) Then
                    Dim page As TabPage = TryCast(_tabs.TabPages(i), TabPage)
                    If page Is Nothing Then Return
                    If e.Button = MouseButtons.Middle Then
                        page.CloseForm()
                    ElseIf e.Button = MouseButtons.Right Then
                        _menuPage = page
                        _menu.Show(_tabs, e.Location)
                    End If
                    Return
                End If
            Next
        End Sub
    End Class

    ''' <summary>The tab pages, in the order the forms were added.</summary>
    Public Class TabPageCollection
        Private ReadOnly _owner As TabControl
        Private ReadOnly _tabs As WinForms.TabControl

        Friend Sub New(ByVal owner As TabControl, ByVal tabs As WinForms.TabControl)
            _owner = owner
            _tabs = tabs
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _tabs.TabPages.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TabPage
            Get
                Return DirectCast(_tabs.TabPages(index), TabPage)
            End Get
        End Property

        ''' <summary>The page that hosts the form, or Nothing.</summary>
        Default Public ReadOnly Property Item(ByVal form As Form) As TabPage
            Get
                For Each page As TabPage In _tabs.TabPages
                    If page.Form Is form Then Return page
                Next
                Return Nothing
            End Get
        End Property

        ''' <summary>Hosts the form in a new tab page (headed by its Text), selects that page and shows the form.</summary>
        Public Function Add(ByVal form As Form) As TabPage
            Dim page As New TabPage(form)
            _tabs.TabPages.Add(page)
            _tabs.SelectedTab = page
            form.Show()
            Return page
        End Function
    End Class

    ''' <summary>A tab page hosting one form, filling the page without its own border.</summary>
    Public Class TabPage
        Inherits WinForms.TabPage

        Private ReadOnly _form As Form

        Friend Sub New(ByVal form As Form)
            _form = form
            Text = form.Text
            form.TopLevel = False
            form.FormBorderStyle = FormBorderStyle.None
            form.Dock = DockStyle.Fill
            Controls.Add(form)
            AddHandler form.TextChanged, Sub(s, e) Text = _form.Text
            AddHandler form.FormClosed, AddressOf Form_Gone
            AddHandler form.Disposed, AddressOf Form_Gone
        End Sub

        ''' <summary>The form this page hosts.</summary>
        Friend ReadOnly Property Form As Form
            Get
                Return _form
            End Get
        End Property

        ''' <summary>Makes this the selected tab, showing its form.</summary>
        Public Shadows Sub [Select]()
            Dim tabs As WinForms.TabControl = TryCast(Parent, WinForms.TabControl)
            If tabs IsNot Nothing Then tabs.SelectedTab = Me
            _form.Focus()
        End Sub

        Friend Sub CloseForm()
            _form.Close()
        End Sub

        ''' <summary>The hosted form closed: the page leaves its tab control and is disposed afterwards.</summary>
        Private Sub Form_Gone(ByVal sender As Object, ByVal e As EventArgs)
            Dim tabs As WinForms.TabControl = TryCast(Parent, WinForms.TabControl)
            If tabs Is Nothing Then Return
            ' The only page: no tab is selected first, else Mono's removal reads the gone page and fails.
            If tabs.TabCount = 1 Then tabs.SelectedIndex = -1
            Dim index As Integer = tabs.TabPages.IndexOf(Me)
            ' Mono reads the selected page while this one leaves, so the selection must not be on the last page.
            If tabs.TabCount > 1 AndAlso tabs.SelectedIndex = tabs.TabCount - 1 Then tabs.SelectedIndex = tabs.TabCount - 2
            tabs.TabPages.Remove(Me)
            If tabs.TabCount > 0 Then
                ' Select the neighbour and make sure its page is shown (Mono may leave it hidden).
                tabs.SelectedIndex = Math.Min(index, tabs.TabCount - 1)
                tabs.SelectedTab.Show()
            End If
            If tabs.IsHandleCreated Then tabs.BeginInvoke(New MethodInvoker(AddressOf Dispose)) Else Dispose()
        End Sub
    End Class

End Namespace
