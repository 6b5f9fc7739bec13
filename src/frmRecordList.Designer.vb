<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecordList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecordList))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdShow = New System.Windows.Forms.ToolStripButton()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.grdGroup = New System.Windows.Forms.DataGridView()
        Me.popupContracts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuManageContract = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSearchGroup = New System.Windows.Forms.TextBox()
        Me.txtSearchAssesse = New System.Windows.Forms.TextBox()
        Me.txtGroupAsssesse = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdScanDocuments = New System.Windows.Forms.Button()
        Me.grdFiles = New System.Windows.Forms.DataGridView()
        Me.lblCurrentPath = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.lstyears = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewExcelFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerGroup = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAssesse = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popupContracts.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.grdFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 223.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 427.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pb1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pb, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.grdGroup, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSearchGroup, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSearchAssesse, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtGroupAsssesse, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCurrentPath, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(796, 374)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'pb1
        '
        Me.pb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.pb1.Location = New System.Drawing.Point(3, 365)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(217, 6)
        Me.pb1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pb1.TabIndex = 29
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdShow, Me.cmdExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(223, 30)
        Me.ToolStrip1.TabIndex = 24
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdShow
        '
        Me.cmdShow.Image = CType(resources.GetObject("cmdShow.Image"), System.Drawing.Image)
        Me.cmdShow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.Size = New System.Drawing.Size(54, 27)
        Me.cmdShow.Text = "Show"
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(44, 27)
        Me.cmdExit.Text = "Exit"
        '
        'pb
        '
        Me.pb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.pb.Location = New System.Drawing.Point(226, 365)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(421, 6)
        Me.pb.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pb.TabIndex = 27
        '
        'grdGroup
        '
        Me.grdGroup.AllowUserToAddRows = False
        Me.grdGroup.AllowUserToDeleteRows = False
        Me.grdGroup.AllowUserToResizeRows = False
        Me.grdGroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGroup.ContextMenuStrip = Me.popupContracts
        Me.grdGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGroup.Location = New System.Drawing.Point(3, 57)
        Me.grdGroup.Name = "grdGroup"
        Me.grdGroup.RowHeadersVisible = False
        Me.grdGroup.RowHeadersWidth = 4
        Me.grdGroup.Size = New System.Drawing.Size(217, 302)
        Me.grdGroup.TabIndex = 28
        '
        'popupContracts
        '
        Me.popupContracts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuManageContract})
        Me.popupContracts.Name = "RightMenu"
        Me.popupContracts.Size = New System.Drawing.Size(167, 26)
        '
        'mnuManageContract
        '
        Me.mnuManageContract.Image = CType(resources.GetObject("mnuManageContract.Image"), System.Drawing.Image)
        Me.mnuManageContract.Name = "mnuManageContract"
        Me.mnuManageContract.Size = New System.Drawing.Size(166, 22)
        Me.mnuManageContract.Text = "Manage Contract"
        '
        'txtSearchGroup
        '
        Me.txtSearchGroup.BackColor = System.Drawing.SystemColors.Info
        Me.txtSearchGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchGroup.Font = New System.Drawing.Font("Open Sans SemiBold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchGroup.ForeColor = System.Drawing.Color.Red
        Me.txtSearchGroup.Location = New System.Drawing.Point(3, 33)
        Me.txtSearchGroup.Name = "txtSearchGroup"
        Me.txtSearchGroup.Size = New System.Drawing.Size(217, 22)
        Me.txtSearchGroup.TabIndex = 208
        '
        'txtSearchAssesse
        '
        Me.txtSearchAssesse.BackColor = System.Drawing.SystemColors.Info
        Me.txtSearchAssesse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchAssesse.Font = New System.Drawing.Font("Open Sans SemiBold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchAssesse.ForeColor = System.Drawing.Color.Red
        Me.txtSearchAssesse.Location = New System.Drawing.Point(226, 33)
        Me.txtSearchAssesse.Name = "txtSearchAssesse"
        Me.txtSearchAssesse.Size = New System.Drawing.Size(421, 22)
        Me.txtSearchAssesse.TabIndex = 209
        '
        'txtGroupAsssesse
        '
        Me.txtGroupAsssesse.BackColor = System.Drawing.SystemColors.Info
        Me.txtGroupAsssesse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGroupAsssesse.Font = New System.Drawing.Font("Open Sans SemiBold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupAsssesse.ForeColor = System.Drawing.Color.Red
        Me.txtGroupAsssesse.Location = New System.Drawing.Point(653, 33)
        Me.txtGroupAsssesse.Name = "txtGroupAsssesse"
        Me.txtGroupAsssesse.Size = New System.Drawing.Size(140, 22)
        Me.txtGroupAsssesse.TabIndex = 210
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cmdScanDocuments, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.grdFiles, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(653, 57)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(140, 302)
        Me.TableLayoutPanel2.TabIndex = 211
        '
        'cmdScanDocuments
        '
        Me.cmdScanDocuments.Location = New System.Drawing.Point(3, 277)
        Me.cmdScanDocuments.Name = "cmdScanDocuments"
        Me.cmdScanDocuments.Size = New System.Drawing.Size(122, 22)
        Me.cmdScanDocuments.TabIndex = 2
        Me.cmdScanDocuments.Text = "Scan New Documents"
        Me.cmdScanDocuments.UseVisualStyleBackColor = True
        '
        'grdFiles
        '
        Me.grdFiles.AllowUserToAddRows = False
        Me.grdFiles.AllowUserToDeleteRows = False
        Me.grdFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdFiles.Location = New System.Drawing.Point(3, 3)
        Me.grdFiles.Name = "grdFiles"
        Me.grdFiles.ReadOnly = True
        Me.grdFiles.Size = New System.Drawing.Size(134, 268)
        Me.grdFiles.TabIndex = 1
        '
        'lblCurrentPath
        '
        Me.lblCurrentPath.AutoSize = True
        Me.lblCurrentPath.Location = New System.Drawing.Point(653, 0)
        Me.lblCurrentPath.Name = "lblCurrentPath"
        Me.lblCurrentPath.Size = New System.Drawing.Size(29, 13)
        Me.lblCurrentPath.TabIndex = 212
        Me.lblCurrentPath.TabStop = True
        Me.lblCurrentPath.Text = "Path"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.grd, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lstyears, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(226, 57)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(421, 302)
        Me.TableLayoutPanel3.TabIndex = 213
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.ContextMenuStrip = Me.popupContracts
        Me.grd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd.Location = New System.Drawing.Point(3, 3)
        Me.grd.Name = "grd"
        Me.grd.RowHeadersVisible = False
        Me.grd.RowHeadersWidth = 4
        Me.grd.Size = New System.Drawing.Size(415, 224)
        Me.grd.TabIndex = 26
        '
        'lstyears
        '
        Me.lstyears.ColumnWidth = 100
        Me.lstyears.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lstyears.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstyears.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstyears.FormattingEnabled = True
        Me.lstyears.ItemHeight = 18
        Me.lstyears.Location = New System.Drawing.Point(3, 233)
        Me.lstyears.Name = "lstyears"
        Me.lstyears.Size = New System.Drawing.Size(415, 66)
        Me.lstyears.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewExcelFileToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(149, 26)
        '
        'NewExcelFileToolStripMenuItem
        '
        Me.NewExcelFileToolStripMenuItem.Image = CType(resources.GetObject("NewExcelFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewExcelFileToolStripMenuItem.Name = "NewExcelFileToolStripMenuItem"
        Me.NewExcelFileToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.NewExcelFileToolStripMenuItem.Text = "New Excel File"
        '
        'TimerGroup
        '
        Me.TimerGroup.Enabled = True
        Me.TimerGroup.Interval = 300
        '
        'TimerAssesse
        '
        Me.TimerAssesse.Enabled = True
        Me.TimerAssesse.Interval = 300
        '
        'frmRecordList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 374)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmRecordList"
        Me.Text = "Panel - Company List"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popupContracts.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.grdFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdShow As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents popupContracts As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuManageContract As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents grdGroup As System.Windows.Forms.DataGridView
    Friend WithEvents txtSearchGroup As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchAssesse As System.Windows.Forms.TextBox
    Friend WithEvents TimerGroup As System.Windows.Forms.Timer
    Friend WithEvents TimerAssesse As System.Windows.Forms.Timer
    Friend WithEvents txtGroupAsssesse As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lstyears As System.Windows.Forms.ListBox
    Friend WithEvents grdFiles As System.Windows.Forms.DataGridView
    Friend WithEvents lblCurrentPath As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdScanDocuments As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewExcelFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
