<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoiceList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvoiceList))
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
        Me.dtpDateTo = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDateFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSearchDB = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.popupContracts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuManageContract = New System.Windows.Forms.ToolStripMenuItem()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtSearchInGrid = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdBottom = New System.Windows.Forms.Button()
        Me.cmdUp = New System.Windows.Forms.Button()
        Me.chkSelectAllColumn = New System.Windows.Forms.CheckBox()
        Me.TimerSearch = New System.Windows.Forms.Timer(Me.components)
        Me.LovChartedAccountant1 = New ReturnManagement.LovChartedAccountant()
        Me.LovAdvocate1 = New ReturnManagement.LovAdvocate()
        Me.Lov_Accountant1 = New ReturnManagement.Lov_Accountant()
        Me.LovGroup1 = New ReturnManagement.LovGroup()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popupContracts.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelHeader, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grd, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.pb, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(704, 425)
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
        Me.ToolStrip1.Size = New System.Drawing.Size(704, 30)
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
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExportToExcelToolStripMenuItem.Text = "View Excel"
        '
        'ViewPDFToolStripMenuItem
        '
        Me.ViewPDFToolStripMenuItem.Name = "ViewPDFToolStripMenuItem"
        Me.ViewPDFToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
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
        Me.PanelHeader.Controls.Add(Me.dtpDateTo)
        Me.PanelHeader.Controls.Add(Me.Label1)
        Me.PanelHeader.Controls.Add(Me.dtpDateFrom)
        Me.PanelHeader.Controls.Add(Me.Label14)
        Me.PanelHeader.Controls.Add(Me.txtSearchDB)
        Me.PanelHeader.Controls.Add(Me.Label2)
        Me.PanelHeader.Controls.Add(Me.LovChartedAccountant1)
        Me.PanelHeader.Controls.Add(Me.LovAdvocate1)
        Me.PanelHeader.Controls.Add(Me.Label23)
        Me.PanelHeader.Controls.Add(Me.Label22)
        Me.PanelHeader.Controls.Add(Me.Label19)
        Me.PanelHeader.Controls.Add(Me.Lov_Accountant1)
        Me.PanelHeader.Controls.Add(Me.LovGroup1)
        Me.PanelHeader.Controls.Add(Me.Label4)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelHeader.Location = New System.Drawing.Point(3, 33)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(698, 79)
        Me.PanelHeader.TabIndex = 25
        '
        'dtpDateTo
        '
        Me.dtpDateTo.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDateTo.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateTo.Location = New System.Drawing.Point(73, 26)
        Me.dtpDateTo.Name = "dtpDateTo"
        Me.dtpDateTo.Size = New System.Drawing.Size(105, 22)
        Me.dtpDateTo.TabIndex = 3120
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(21, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 15)
        Me.Label1.TabIndex = 3121
        Me.Label1.Text = "Date To"
        '
        'dtpDateFrom
        '
        Me.dtpDateFrom.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDateFrom.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateFrom.Location = New System.Drawing.Point(73, 2)
        Me.dtpDateFrom.Name = "dtpDateFrom"
        Me.dtpDateFrom.Size = New System.Drawing.Size(105, 22)
        Me.dtpDateFrom.TabIndex = 3118
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(7, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 15)
        Me.Label14.TabIndex = 3119
        Me.Label14.Text = "Date From"
        '
        'txtSearchDB
        '
        Me.txtSearchDB.BackColor = System.Drawing.SystemColors.Info
        Me.txtSearchDB.Font = New System.Drawing.Font("Open Sans SemiBold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchDB.ForeColor = System.Drawing.Color.Red
        Me.txtSearchDB.Location = New System.Drawing.Point(73, 50)
        Me.txtSearchDB.Name = "txtSearchDB"
        Me.txtSearchDB.Size = New System.Drawing.Size(586, 22)
        Me.txtSearchDB.TabIndex = 361
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Search"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(203, 29)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 15)
        Me.Label23.TabIndex = 359
        Me.Label23.Text = "Accoutant"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(480, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 15)
        Me.Label22.TabIndex = 358
        Me.Label22.Text = "C.A."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(452, 29)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 15)
        Me.Label19.TabIndex = 357
        Me.Label19.Text = "Advocate"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(195, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 202
        Me.Label4.Text = "Group Name"
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.ContextMenuStrip = Me.popupContracts
        Me.grd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd.Location = New System.Drawing.Point(3, 155)
        Me.grd.Name = "grd"
        Me.grd.RowHeadersVisible = False
        Me.grd.RowHeadersWidth = 4
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grd.Size = New System.Drawing.Size(698, 251)
        Me.grd.TabIndex = 26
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
        'pb
        '
        Me.pb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.pb.Location = New System.Drawing.Point(3, 412)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(698, 10)
        Me.pb.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pb.TabIndex = 27
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 167.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.txtSearchInGrid, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 118)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(698, 31)
        Me.TableLayoutPanel2.TabIndex = 363
        '
        'txtSearchInGrid
        '
        Me.txtSearchInGrid.BackColor = System.Drawing.SystemColors.Info
        Me.txtSearchInGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchInGrid.Font = New System.Drawing.Font("Open Sans SemiBold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchInGrid.ForeColor = System.Drawing.Color.Red
        Me.txtSearchInGrid.Location = New System.Drawing.Point(3, 3)
        Me.txtSearchInGrid.Name = "txtSearchInGrid"
        Me.txtSearchInGrid.Size = New System.Drawing.Size(525, 22)
        Me.txtSearchInGrid.TabIndex = 207
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdBottom)
        Me.Panel1.Controls.Add(Me.cmdUp)
        Me.Panel1.Controls.Add(Me.chkSelectAllColumn)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(534, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(161, 25)
        Me.Panel1.TabIndex = 30
        '
        'cmdBottom
        '
        Me.cmdBottom.Image = CType(resources.GetObject("cmdBottom.Image"), System.Drawing.Image)
        Me.cmdBottom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBottom.Location = New System.Drawing.Point(81, 0)
        Me.cmdBottom.Name = "cmdBottom"
        Me.cmdBottom.Size = New System.Drawing.Size(78, 22)
        Me.cmdBottom.TabIndex = 217
        Me.cmdBottom.Text = "Bottom"
        Me.cmdBottom.UseVisualStyleBackColor = True
        '
        'cmdUp
        '
        Me.cmdUp.Image = CType(resources.GetObject("cmdUp.Image"), System.Drawing.Image)
        Me.cmdUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdUp.Location = New System.Drawing.Point(5, 0)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(78, 22)
        Me.cmdUp.TabIndex = 216
        Me.cmdUp.Text = "Top"
        Me.cmdUp.UseVisualStyleBackColor = True
        '
        'chkSelectAllColumn
        '
        Me.chkSelectAllColumn.AutoSize = True
        Me.chkSelectAllColumn.Location = New System.Drawing.Point(3, 98)
        Me.chkSelectAllColumn.Name = "chkSelectAllColumn"
        Me.chkSelectAllColumn.Size = New System.Drawing.Size(139, 17)
        Me.chkSelectAllColumn.TabIndex = 215
        Me.chkSelectAllColumn.Text = "Select All/ Un-Select All"
        Me.chkSelectAllColumn.UseVisualStyleBackColor = True
        '
        'TimerSearch
        '
        Me.TimerSearch.Enabled = True
        Me.TimerSearch.Interval = 300
        '
        'LovChartedAccountant1
        '
        Me.LovChartedAccountant1.GAL_MultipleSelection = False
        Me.LovChartedAccountant1.GAL_Tag = Nothing
        Me.LovChartedAccountant1.GAL_Text = Nothing
        Me.LovChartedAccountant1.Location = New System.Drawing.Point(511, 2)
        Me.LovChartedAccountant1.Name = "LovChartedAccountant1"
        Me.LovChartedAccountant1.Size = New System.Drawing.Size(178, 22)
        Me.LovChartedAccountant1.TabIndex = 355
        '
        'LovAdvocate1
        '
        Me.LovAdvocate1.GAL_MultipleSelection = False
        Me.LovAdvocate1.GAL_Tag = Nothing
        Me.LovAdvocate1.GAL_Text = Nothing
        Me.LovAdvocate1.Location = New System.Drawing.Point(511, 26)
        Me.LovAdvocate1.Name = "LovAdvocate1"
        Me.LovAdvocate1.Size = New System.Drawing.Size(178, 20)
        Me.LovAdvocate1.TabIndex = 356
        '
        'Lov_Accountant1
        '
        Me.Lov_Accountant1.GAL_MultipleSelection = False
        Me.Lov_Accountant1.GAL_Tag = Nothing
        Me.Lov_Accountant1.GAL_Text = Nothing
        Me.Lov_Accountant1.Location = New System.Drawing.Point(264, 26)
        Me.Lov_Accountant1.Name = "Lov_Accountant1"
        Me.Lov_Accountant1.Size = New System.Drawing.Size(178, 20)
        Me.Lov_Accountant1.TabIndex = 354
        '
        'LovGroup1
        '
        Me.LovGroup1.GAL_MultipleSelection = False
        Me.LovGroup1.GAL_Tag = Nothing
        Me.LovGroup1.GAL_Text = Nothing
        Me.LovGroup1.Location = New System.Drawing.Point(264, 3)
        Me.LovGroup1.Name = "LovGroup1"
        Me.LovGroup1.Size = New System.Drawing.Size(178, 20)
        Me.LovGroup1.TabIndex = 214
        '
        'frmInvoiceList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 425)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmInvoiceList"
        Me.Text = "Panel - Pending List"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelHeader.ResumeLayout(False)
        Me.PanelHeader.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popupContracts.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents popupContracts As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuManageContract As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LovGroup1 As ReturnManagement.LovGroup
    Friend WithEvents chkSelectAllColumn As System.Windows.Forms.CheckBox
    Friend WithEvents ViewPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LovChartedAccountant1 As ReturnManagement.LovChartedAccountant
    Friend WithEvents LovAdvocate1 As ReturnManagement.LovAdvocate
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Lov_Accountant1 As ReturnManagement.Lov_Accountant
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtSearchInGrid As System.Windows.Forms.TextBox
    Friend WithEvents TimerSearch As System.Windows.Forms.Timer
    Friend WithEvents txtSearchDB As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdUp As System.Windows.Forms.Button
    Friend WithEvents cmdBottom As System.Windows.Forms.Button
    Friend WithEvents dtpDateTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
