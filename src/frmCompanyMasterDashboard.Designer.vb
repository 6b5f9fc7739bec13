<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyMasterDashboard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompanyMasterDashboard))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdShow = New System.Windows.Forms.ToolStripButton()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdReport = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdGrid = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SaveLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.grdAdvocates = New System.Windows.Forms.DataGridView()
        Me.popupContracts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuManageContract = New System.Windows.Forms.ToolStripMenuItem()
        Me.grdCA = New System.Windows.Forms.DataGridView()
        Me.grdAccountant = New System.Windows.Forms.DataGridView()
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.grdAdvocates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popupContracts.SuspendLayout()
        CType(Me.grdCA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdAccountant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelHeader, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grd, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pb, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 214.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(634, 437)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdShow, Me.cmdAdd, Me.cmdCancel, Me.cmdReport, Me.ToolStripSeparator1, Me.cmdGrid, Me.cmdExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(634, 30)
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
        'cmdAdd
        '
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(46, 27)
        Me.cmdAdd.Text = "Add"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(60, 27)
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdReport
        '
        Me.cmdReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToExcelToolStripMenuItem, Me.ViewPDFToolStripMenuItem})
        Me.cmdReport.Image = CType(resources.GetObject("cmdReport.Image"), System.Drawing.Image)
        Me.cmdReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.Size = New System.Drawing.Size(68, 27)
        Me.cmdReport.Text = "Report"
        Me.cmdReport.ToolTipText = "Report"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.ExportToExcelToolStripMenuItem.Text = "View Excel"
        '
        'ViewPDFToolStripMenuItem
        '
        Me.ViewPDFToolStripMenuItem.Name = "ViewPDFToolStripMenuItem"
        Me.ViewPDFToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.ViewPDFToolStripMenuItem.Text = "View PDF"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
        '
        'cmdGrid
        '
        Me.cmdGrid.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveLayoutToolStripMenuItem, Me.ResetLayoutToolStripMenuItem})
        Me.cmdGrid.Image = CType(resources.GetObject("cmdGrid.Image"), System.Drawing.Image)
        Me.cmdGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdGrid.Name = "cmdGrid"
        Me.cmdGrid.Size = New System.Drawing.Size(69, 27)
        Me.cmdGrid.Text = "Config."
        '
        'SaveLayoutToolStripMenuItem
        '
        Me.SaveLayoutToolStripMenuItem.Name = "SaveLayoutToolStripMenuItem"
        Me.SaveLayoutToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.SaveLayoutToolStripMenuItem.Text = "Save layout"
        '
        'ResetLayoutToolStripMenuItem
        '
        Me.ResetLayoutToolStripMenuItem.Name = "ResetLayoutToolStripMenuItem"
        Me.ResetLayoutToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ResetLayoutToolStripMenuItem.Text = "Reset layout"
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(44, 27)
        Me.cmdExit.Text = "Exit"
        '
        'PanelHeader
        '
        Me.PanelHeader.Controls.Add(Me.TableLayoutPanel2)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelHeader.Location = New System.Drawing.Point(3, 33)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(628, 208)
        Me.PanelHeader.TabIndex = 25
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Controls.Add(Me.grdAdvocates, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.grdCA, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.grdAccountant, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(628, 208)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'grdAdvocates
        '
        Me.grdAdvocates.AllowUserToAddRows = False
        Me.grdAdvocates.AllowUserToDeleteRows = False
        Me.grdAdvocates.AllowUserToResizeRows = False
        Me.grdAdvocates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAdvocates.ContextMenuStrip = Me.popupContracts
        Me.grdAdvocates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAdvocates.Location = New System.Drawing.Point(421, 3)
        Me.grdAdvocates.Name = "grdAdvocates"
        Me.grdAdvocates.RowHeadersVisible = False
        Me.grdAdvocates.RowHeadersWidth = 4
        Me.grdAdvocates.Size = New System.Drawing.Size(204, 202)
        Me.grdAdvocates.TabIndex = 29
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
        'grdCA
        '
        Me.grdCA.AllowUserToAddRows = False
        Me.grdCA.AllowUserToDeleteRows = False
        Me.grdCA.AllowUserToResizeRows = False
        Me.grdCA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCA.ContextMenuStrip = Me.popupContracts
        Me.grdCA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdCA.Location = New System.Drawing.Point(212, 3)
        Me.grdCA.Name = "grdCA"
        Me.grdCA.RowHeadersVisible = False
        Me.grdCA.RowHeadersWidth = 4
        Me.grdCA.Size = New System.Drawing.Size(203, 202)
        Me.grdCA.TabIndex = 28
        '
        'grdAccountant
        '
        Me.grdAccountant.AllowUserToAddRows = False
        Me.grdAccountant.AllowUserToDeleteRows = False
        Me.grdAccountant.AllowUserToResizeRows = False
        Me.grdAccountant.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAccountant.ContextMenuStrip = Me.popupContracts
        Me.grdAccountant.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAccountant.Location = New System.Drawing.Point(3, 3)
        Me.grdAccountant.Name = "grdAccountant"
        Me.grdAccountant.RowHeadersVisible = False
        Me.grdAccountant.RowHeadersWidth = 4
        Me.grdAccountant.Size = New System.Drawing.Size(203, 202)
        Me.grdAccountant.TabIndex = 27
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.ContextMenuStrip = Me.popupContracts
        Me.grd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd.Location = New System.Drawing.Point(3, 247)
        Me.grd.Name = "grd"
        Me.grd.RowHeadersVisible = False
        Me.grd.RowHeadersWidth = 4
        Me.grd.Size = New System.Drawing.Size(628, 172)
        Me.grd.TabIndex = 26
        '
        'pb
        '
        Me.pb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.pb.Location = New System.Drawing.Point(3, 425)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(628, 9)
        Me.pb.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pb.TabIndex = 27
        '
        'frmCompanyMasterDashboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 437)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmCompanyMasterDashboard"
        Me.Text = "Panel - Company Master Dashboard"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelHeader.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.grdAdvocates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popupContracts.ResumeLayout(False)
        CType(Me.grdCA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdAccountant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdShow As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdReport As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdGrid As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SaveLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents popupContracts As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuManageContract As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdAdvocates As System.Windows.Forms.DataGridView
    Friend WithEvents grdCA As System.Windows.Forms.DataGridView
    Friend WithEvents grdAccountant As System.Windows.Forms.DataGridView
End Class
