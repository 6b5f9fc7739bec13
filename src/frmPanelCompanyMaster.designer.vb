<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPanelCompanyMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelCompanyMaster))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkSelectAllColumn = New System.Windows.Forms.CheckBox()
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
        Me.LovChartedAccountant1 = New LovChartedAccountant
        Me.LovAdvocate1 = New LovAdvocate
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Lov_Accountant1 = New Lov_Accountant
        Me.LovGroup1 = New LovGroup
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtGSTIN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkWildCard = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPersonName = New System.Windows.Forms.TextBox()
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.popupContracts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuManageContract = New System.Windows.Forms.ToolStripMenuItem()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.grdCols = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popupContracts.SuspendLayout()
        CType(Me.grdCols, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 146.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.chkSelectAllColumn, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelHeader, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grd, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pb, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.grdCols, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(881, 524)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'chkSelectAllColumn
        '
        Me.chkSelectAllColumn.AutoSize = True
        Me.chkSelectAllColumn.Location = New System.Drawing.Point(738, 33)
        Me.chkSelectAllColumn.Name = "chkSelectAllColumn"
        Me.chkSelectAllColumn.Size = New System.Drawing.Size(139, 17)
        Me.chkSelectAllColumn.TabIndex = 216
        Me.chkSelectAllColumn.Text = "Select All/ Un-Select All"
        Me.chkSelectAllColumn.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdShow, Me.cmdAdd, Me.cmdCancel, Me.cmdReport, Me.ToolStripSeparator1, Me.cmdGrid, Me.cmdExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(735, 30)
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
        Me.PanelHeader.Controls.Add(Me.LovChartedAccountant1)
        Me.PanelHeader.Controls.Add(Me.LovAdvocate1)
        Me.PanelHeader.Controls.Add(Me.Label23)
        Me.PanelHeader.Controls.Add(Me.Label22)
        Me.PanelHeader.Controls.Add(Me.Label19)
        Me.PanelHeader.Controls.Add(Me.Lov_Accountant1)
        Me.PanelHeader.Controls.Add(Me.LovGroup1)
        Me.PanelHeader.Controls.Add(Me.Label5)
        Me.PanelHeader.Controls.Add(Me.txtGSTIN)
        Me.PanelHeader.Controls.Add(Me.Label6)
        Me.PanelHeader.Controls.Add(Me.txtPAN)
        Me.PanelHeader.Controls.Add(Me.Label7)
        Me.PanelHeader.Controls.Add(Me.txtTAN)
        Me.PanelHeader.Controls.Add(Me.Label1)
        Me.PanelHeader.Controls.Add(Me.txtCompanyName)
        Me.PanelHeader.Controls.Add(Me.Label4)
        Me.PanelHeader.Controls.Add(Me.chkWildCard)
        Me.PanelHeader.Controls.Add(Me.Label3)
        Me.PanelHeader.Controls.Add(Me.txtID)
        Me.PanelHeader.Controls.Add(Me.Label2)
        Me.PanelHeader.Controls.Add(Me.txtPersonName)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelHeader.Location = New System.Drawing.Point(3, 33)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(729, 91)
        Me.PanelHeader.TabIndex = 25
        '
        'LovChartedAccountant1
        '
        Me.LovChartedAccountant1.GAL_MultipleSelection = False
        Me.LovChartedAccountant1.GAL_Tag = Nothing
        Me.LovChartedAccountant1.GAL_Text = Nothing
        Me.LovChartedAccountant1.Location = New System.Drawing.Point(536, 47)
        Me.LovChartedAccountant1.Name = "LovChartedAccountant1"
        Me.LovChartedAccountant1.Size = New System.Drawing.Size(178, 22)
        Me.LovChartedAccountant1.TabIndex = 361
        '
        'LovAdvocate1
        '
        Me.LovAdvocate1.GAL_MultipleSelection = False
        Me.LovAdvocate1.GAL_Tag = Nothing
        Me.LovAdvocate1.GAL_Text = Nothing
        Me.LovAdvocate1.Location = New System.Drawing.Point(536, 69)
        Me.LovAdvocate1.Name = "LovAdvocate1"
        Me.LovAdvocate1.Size = New System.Drawing.Size(178, 20)
        Me.LovAdvocate1.TabIndex = 362
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(475, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 15)
        Me.Label23.TabIndex = 365
        Me.Label23.Text = "Accoutant"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(507, 52)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 15)
        Me.Label22.TabIndex = 364
        Me.Label22.Text = "C.A."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(479, 74)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 15)
        Me.Label19.TabIndex = 363
        Me.Label19.Text = "Advocate"
        '
        'Lov_Accountant1
        '
        Me.Lov_Accountant1.GAL_MultipleSelection = False
        Me.Lov_Accountant1.GAL_Tag = Nothing
        Me.Lov_Accountant1.GAL_Text = Nothing
        Me.Lov_Accountant1.Location = New System.Drawing.Point(536, 26)
        Me.Lov_Accountant1.Name = "Lov_Accountant1"
        Me.Lov_Accountant1.Size = New System.Drawing.Size(178, 20)
        Me.Lov_Accountant1.TabIndex = 360
        '
        'LovGroup1
        '
        Me.LovGroup1.GAL_MultipleSelection = False
        Me.LovGroup1.GAL_Tag = Nothing
        Me.LovGroup1.GAL_Text = Nothing
        Me.LovGroup1.Location = New System.Drawing.Point(536, 5)
        Me.LovGroup1.Name = "LovGroup1"
        Me.LovGroup1.Size = New System.Drawing.Size(178, 20)
        Me.LovGroup1.TabIndex = 214
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(263, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 213
        Me.Label5.Text = "GSTIN"
        '
        'txtGSTIN
        '
        Me.txtGSTIN.Location = New System.Drawing.Point(309, 47)
        Me.txtGSTIN.Name = "txtGSTIN"
        Me.txtGSTIN.Size = New System.Drawing.Size(156, 20)
        Me.txtGSTIN.TabIndex = 212
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(274, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 211
        Me.Label6.Text = "PAN"
        '
        'txtPAN
        '
        Me.txtPAN.Location = New System.Drawing.Point(309, 5)
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(156, 20)
        Me.txtPAN.TabIndex = 208
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(274, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 210
        Me.Label7.Text = "TAN"
        '
        'txtTAN
        '
        Me.txtTAN.Location = New System.Drawing.Point(309, 26)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(156, 20)
        Me.txtTAN.TabIndex = 209
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 207
        Me.Label1.Text = "Company Name"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(93, 47)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(163, 20)
        Me.txtCompanyName.TabIndex = 206
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(467, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 202
        Me.Label4.Text = "Group Name"
        '
        'chkWildCard
        '
        Me.chkWildCard.AutoSize = True
        Me.chkWildCard.Checked = True
        Me.chkWildCard.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWildCard.Location = New System.Drawing.Point(364, 72)
        Me.chkWildCard.Name = "chkWildCard"
        Me.chkWildCard.Size = New System.Drawing.Size(109, 17)
        Me.chkWildCard.TabIndex = 201
        Me.chkWildCard.Text = "Wild Card Search"
        Me.chkWildCard.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "System ID"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(93, 5)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(163, 20)
        Me.txtID.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Person Name"
        '
        'txtPersonName
        '
        Me.txtPersonName.Location = New System.Drawing.Point(93, 26)
        Me.txtPersonName.Name = "txtPersonName"
        Me.txtPersonName.Size = New System.Drawing.Size(163, 20)
        Me.txtPersonName.TabIndex = 2
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.ContextMenuStrip = Me.popupContracts
        Me.grd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd.Location = New System.Drawing.Point(3, 130)
        Me.grd.Name = "grd"
        Me.grd.RowHeadersVisible = False
        Me.grd.RowHeadersWidth = 4
        Me.grd.Size = New System.Drawing.Size(729, 376)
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
        Me.pb.Location = New System.Drawing.Point(3, 512)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(729, 9)
        Me.pb.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pb.TabIndex = 27
        '
        'grdCols
        '
        Me.grdCols.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCols.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdCols.Location = New System.Drawing.Point(738, 130)
        Me.grdCols.Name = "grdCols"
        Me.grdCols.Size = New System.Drawing.Size(140, 376)
        Me.grdCols.TabIndex = 30
        '
        'frmPanelCompanyMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(881, 524)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmPanelCompanyMaster"
        Me.Text = "Panel - Company List"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelHeader.ResumeLayout(False)
        Me.PanelHeader.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popupContracts.ResumeLayout(False)
        CType(Me.grdCols, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtPersonName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents chkWildCard As System.Windows.Forms.CheckBox
    Friend WithEvents popupContracts As ContextMenuStrip
    Friend WithEvents mnuManageContract As ToolStripMenuItem
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtGSTIN As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtPAN As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtTAN As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtCompanyName As TextBox
    Friend WithEvents LovGroup1 As LovGroup
    Friend WithEvents grdCols As DataGridView
    Friend WithEvents chkSelectAllColumn As CheckBox
    Friend WithEvents ViewPDFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LovChartedAccountant1 As LovChartedAccountant
    Friend WithEvents LovAdvocate1 As LovAdvocate
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Lov_Accountant1 As Lov_Accountant
End Class
