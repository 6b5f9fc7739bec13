<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdiNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiNew))
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdHideLeftPanel = New System.Windows.Forms.ToolStripButton()
        Me.cmdExpendTree = New System.Windows.Forms.ToolStripButton()
        Me.cmdCollapseTree = New System.Windows.Forms.ToolStripButton()
        Me.cmdRefreshTree = New System.Windows.Forms.ToolStripButton()
        Me.cmdHideRightPanel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblServerName = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblUserName = New System.Windows.Forms.ToolStripLabel()
        Me.cmdRefreshQueryGrid = New System.Windows.Forms.ToolStripButton()
        Me.txtDateTime = New System.Windows.Forms.ToolStripLabel()
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tabForms = New MdiTabControl.TabControl()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.trvMenu = New System.Windows.Forms.TreeView()
        Me.lstMenuSearch = New System.Windows.Forms.ListBox()
        Me.txtMenuSearch = New System.Windows.Forms.TextBox()
        Me.tbRightPan = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grdQry = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblExePath = New System.Windows.Forms.Label()
        Me.cmsFavorites = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdFavorites = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdUpdateVersion = New System.Windows.Forms.Button()
        Me.tlp1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tlp2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.tbRightPan.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.grdQry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.cmsFavorites.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlp1
        '
        Me.tlp1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tlp1.ColumnCount = 1
        Me.tlp1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.tlp1.Controls.Add(Me.tlp2, 0, 1)
        Me.tlp1.Controls.Add(Me.Panel1, 0, 2)
        Me.tlp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp1.Location = New System.Drawing.Point(0, 0)
        Me.tlp1.Name = "tlp1"
        Me.tlp1.RowCount = 3
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlp1.Size = New System.Drawing.Size(918, 368)
        Me.tlp1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdHideLeftPanel, Me.cmdExpendTree, Me.cmdCollapseTree, Me.cmdRefreshTree, Me.cmdHideRightPanel, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.lblServerName, Me.ToolStripLabel2, Me.lblUserName, Me.cmdRefreshQueryGrid, Me.txtDateTime})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(918, 24)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdHideLeftPanel
        '
        Me.cmdHideLeftPanel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdHideLeftPanel.Image = Global.ReturnManagement.My.Resources.Resources.ExpandLeft
        Me.cmdHideLeftPanel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHideLeftPanel.Name = "cmdHideLeftPanel"
        Me.cmdHideLeftPanel.Size = New System.Drawing.Size(23, 21)
        Me.cmdHideLeftPanel.Text = "Hide"
        Me.cmdHideLeftPanel.ToolTipText = "Hide Tree"
        '
        'cmdExpendTree
        '
        Me.cmdExpendTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdExpendTree.Image = CType(resources.GetObject("cmdExpendTree.Image"), System.Drawing.Image)
        Me.cmdExpendTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExpendTree.Name = "cmdExpendTree"
        Me.cmdExpendTree.Size = New System.Drawing.Size(23, 21)
        Me.cmdExpendTree.Text = "Expand"
        Me.cmdExpendTree.ToolTipText = "Expand Tree"
        '
        'cmdCollapseTree
        '
        Me.cmdCollapseTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdCollapseTree.Image = CType(resources.GetObject("cmdCollapseTree.Image"), System.Drawing.Image)
        Me.cmdCollapseTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCollapseTree.Name = "cmdCollapseTree"
        Me.cmdCollapseTree.Size = New System.Drawing.Size(23, 21)
        Me.cmdCollapseTree.Text = "Collapse "
        Me.cmdCollapseTree.ToolTipText = "Collapse Tree"
        '
        'cmdRefreshTree
        '
        Me.cmdRefreshTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdRefreshTree.Image = CType(resources.GetObject("cmdRefreshTree.Image"), System.Drawing.Image)
        Me.cmdRefreshTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRefreshTree.Name = "cmdRefreshTree"
        Me.cmdRefreshTree.Size = New System.Drawing.Size(23, 21)
        Me.cmdRefreshTree.Text = "Refresh Tree"
        '
        'cmdHideRightPanel
        '
        Me.cmdHideRightPanel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdHideRightPanel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdHideRightPanel.Image = Global.ReturnManagement.My.Resources.Resources.ExpandRight
        Me.cmdHideRightPanel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHideRightPanel.Name = "cmdHideRightPanel"
        Me.cmdHideRightPanel.Size = New System.Drawing.Size(23, 21)
        Me.cmdHideRightPanel.Text = "Hide"
        Me.cmdHideRightPanel.ToolTipText = "Hide Right Panel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 24)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(93, 21)
        Me.ToolStripLabel1.Text = "Current Server :-"
        '
        'lblServerName
        '
        Me.lblServerName.BackColor = System.Drawing.Color.Black
        Me.lblServerName.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(17, 21)
        Me.lblServerName.Text = "**"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(84, 21)
        Me.ToolStripLabel2.Text = "Current User :-"
        '
        'lblUserName
        '
        Me.lblUserName.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(17, 21)
        Me.lblUserName.Text = "**"
        '
        'cmdRefreshQueryGrid
        '
        Me.cmdRefreshQueryGrid.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdRefreshQueryGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdRefreshQueryGrid.Image = CType(resources.GetObject("cmdRefreshQueryGrid.Image"), System.Drawing.Image)
        Me.cmdRefreshQueryGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRefreshQueryGrid.Name = "cmdRefreshQueryGrid"
        Me.cmdRefreshQueryGrid.Size = New System.Drawing.Size(23, 21)
        Me.cmdRefreshQueryGrid.Text = "Refresh Query Grid"
        Me.cmdRefreshQueryGrid.Visible = False
        '
        'txtDateTime
        '
        Me.txtDateTime.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.txtDateTime.Name = "txtDateTime"
        Me.txtDateTime.Size = New System.Drawing.Size(65, 21)
        Me.txtDateTime.Text = "Date Timer"
        '
        'tlp2
        '
        Me.tlp2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tlp2.ColumnCount = 3
        Me.tlp2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 229.0!))
        Me.tlp2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlp2.Controls.Add(Me.tabForms, 1, 0)
        Me.tlp2.Controls.Add(Me.SplitContainer1, 0, 0)
        Me.tlp2.Controls.Add(Me.tbRightPan, 2, 0)
        Me.tlp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp2.Location = New System.Drawing.Point(0, 24)
        Me.tlp2.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp2.Name = "tlp2"
        Me.tlp2.RowCount = 1
        Me.tlp2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp2.Size = New System.Drawing.Size(918, 319)
        Me.tlp2.TabIndex = 2
        '
        'tabForms
        '
        Me.tabForms.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tabForms.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.tabForms.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.tabForms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabForms.Location = New System.Drawing.Point(229, 0)
        Me.tabForms.Margin = New System.Windows.Forms.Padding(0)
        Me.tabForms.MenuRenderer = Nothing
        Me.tabForms.Name = "tabForms"
        Me.tabForms.Size = New System.Drawing.Size(539, 319)
        Me.tabForms.TabBorderEnhanceWeight = CType(2, MdiTabControl.TabControl.Weight)
        Me.tabForms.TabCloseButtonImage = Nothing
        Me.tabForms.TabCloseButtonImageDisabled = Nothing
        Me.tabForms.TabCloseButtonImageHot = Nothing
        Me.tabForms.TabCloseButtonSize = New System.Drawing.Size(10, 10)
        Me.tabForms.TabHeight = 20
        Me.tabForms.TabIconSize = New System.Drawing.Size(0, 0)
        Me.tabForms.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(223, 313)
        Me.SplitContainer1.SplitterDistance = 30
        Me.SplitContainer1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(223, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.trvMenu)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.lstMenuSearch)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtMenuSearch)
        Me.SplitContainer2.Size = New System.Drawing.Size(223, 279)
        Me.SplitContainer2.SplitterDistance = 222
        Me.SplitContainer2.TabIndex = 0
        '
        'trvMenu
        '
        Me.trvMenu.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.trvMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvMenu.Indent = 10
        Me.trvMenu.Location = New System.Drawing.Point(0, 0)
        Me.trvMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.trvMenu.Name = "trvMenu"
        Me.trvMenu.ShowLines = False
        Me.trvMenu.ShowNodeToolTips = True
        Me.trvMenu.ShowRootLines = False
        Me.trvMenu.Size = New System.Drawing.Size(223, 222)
        Me.trvMenu.TabIndex = 0
        '
        'lstMenuSearch
        '
        Me.lstMenuSearch.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lstMenuSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMenuSearch.FormattingEnabled = True
        Me.lstMenuSearch.Items.AddRange(New Object() {"Menu Searching ▲"})
        Me.lstMenuSearch.Location = New System.Drawing.Point(0, 20)
        Me.lstMenuSearch.Name = "lstMenuSearch"
        Me.lstMenuSearch.Size = New System.Drawing.Size(223, 33)
        Me.lstMenuSearch.TabIndex = 1
        '
        'txtMenuSearch
        '
        Me.txtMenuSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtMenuSearch.Location = New System.Drawing.Point(0, 0)
        Me.txtMenuSearch.Name = "txtMenuSearch"
        Me.txtMenuSearch.Size = New System.Drawing.Size(223, 20)
        Me.txtMenuSearch.TabIndex = 0
        '
        'tbRightPan
        '
        Me.tbRightPan.Controls.Add(Me.TabPage1)
        Me.tbRightPan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRightPan.Location = New System.Drawing.Point(771, 3)
        Me.tbRightPan.Name = "tbRightPan"
        Me.tbRightPan.SelectedIndex = 0
        Me.tbRightPan.Size = New System.Drawing.Size(144, 313)
        Me.tbRightPan.TabIndex = 2
        Me.tbRightPan.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage1.Controls.Add(Me.grdQry)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(136, 287)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Queries - F5"
        '
        'grdQry
        '
        Me.grdQry.AllowUserToAddRows = False
        Me.grdQry.AllowUserToDeleteRows = False
        Me.grdQry.AllowUserToResizeRows = False
        Me.grdQry.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdQry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdQry.Location = New System.Drawing.Point(3, 3)
        Me.grdQry.Margin = New System.Windows.Forms.Padding(0)
        Me.grdQry.Name = "grdQry"
        Me.grdQry.ReadOnly = True
        Me.grdQry.RowHeadersVisible = False
        Me.grdQry.Size = New System.Drawing.Size(130, 281)
        Me.grdQry.TabIndex = 2
        Me.grdQry.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdUpdateVersion)
        Me.Panel1.Controls.Add(Me.lblExePath)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 346)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(912, 19)
        Me.Panel1.TabIndex = 3
        '
        'lblExePath
        '
        Me.lblExePath.AutoSize = True
        Me.lblExePath.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblExePath.Location = New System.Drawing.Point(4, 1)
        Me.lblExePath.Name = "lblExePath"
        Me.lblExePath.Size = New System.Drawing.Size(39, 13)
        Me.lblExePath.TabIndex = 100001
        Me.lblExePath.Text = "Label1"
        '
        'cmsFavorites
        '
        Me.cmsFavorites.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdFavorites})
        Me.cmsFavorites.Name = "cmsFavorites"
        Me.cmsFavorites.Size = New System.Drawing.Size(161, 26)
        '
        'cmdFavorites
        '
        Me.cmdFavorites.Name = "cmdFavorites"
        Me.cmdFavorites.Size = New System.Drawing.Size(160, 22)
        Me.cmdFavorites.Text = "Add to Favorites"
        '
        'Timer
        '
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "PNODE.png")
        Me.ImageList1.Images.SetKeyName(1, "CNODE.png")
        Me.ImageList1.Images.SetKeyName(2, "logo mini.png")
        Me.ImageList1.Images.SetKeyName(3, "search.png")
        Me.ImageList1.Images.SetKeyName(4, "Print.png")
        Me.ImageList1.Images.SetKeyName(5, "delete.png")
        Me.ImageList1.Images.SetKeyName(6, "edit.png")
        Me.ImageList1.Images.SetKeyName(7, "exclamation.png")
        Me.ImageList1.Images.SetKeyName(8, "refresh.png")
        Me.ImageList1.Images.SetKeyName(9, "save.png")
        Me.ImageList1.Images.SetKeyName(10, "user.png")
        Me.ImageList1.Images.SetKeyName(11, "Clear.png")
        Me.ImageList1.Images.SetKeyName(12, "circle.png")
        Me.ImageList1.Images.SetKeyName(13, "SmallCircle.png")
        Me.ImageList1.Images.SetKeyName(14, "DeActivate.png")
        Me.ImageList1.Images.SetKeyName(15, "WebBrowser.png")
        '
        'cmdUpdateVersion
        '
        Me.cmdUpdateVersion.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdUpdateVersion.Image = CType(resources.GetObject("cmdUpdateVersion.Image"), System.Drawing.Image)
        Me.cmdUpdateVersion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdUpdateVersion.Location = New System.Drawing.Point(785, 0)
        Me.cmdUpdateVersion.Name = "cmdUpdateVersion"
        Me.cmdUpdateVersion.Size = New System.Drawing.Size(127, 19)
        Me.cmdUpdateVersion.TabIndex = 100002
        Me.cmdUpdateVersion.Text = "Update Version"
        Me.cmdUpdateVersion.UseVisualStyleBackColor = True
        '
        'mdiNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(918, 368)
        Me.Controls.Add(Me.tlp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "mdiNew"
        Me.Text = "ELRIRIO-RETURN MANAGMENT"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tlp1.ResumeLayout(False)
        Me.tlp1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tlp2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.tbRightPan.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.grdQry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.cmsFavorites.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlp1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdExpendTree As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCollapseTree As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdHideRightPanel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRefreshTree As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabForms As MdiTabControl.TabControl
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdHideLeftPanel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblServerName As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblUserName As System.Windows.Forms.ToolStripLabel
    Friend WithEvents trvMenu As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmsFavorites As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grdQry As System.Windows.Forms.DataGridView
    Friend WithEvents tbRightPan As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmdRefreshQueryGrid As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDateTime As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents lstMenuSearch As System.Windows.Forms.ListBox
    Friend WithEvents txtMenuSearch As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblExePath As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdUpdateVersion As Button
End Class
