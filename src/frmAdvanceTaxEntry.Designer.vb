<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvanceTaxEntry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdvanceTaxEntry))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdReport = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExit = New System.Windows.Forms.ToolStripButton()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtPending = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtQ4Date = New System.Windows.Forms.MaskedTextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtQ4BSRCode = New System.Windows.Forms.TextBox()
        Me.txtQ4Perc = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtQ4Amount = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtQ4Deposite = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtQ3Date = New System.Windows.Forms.MaskedTextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtQ3BSRCode = New System.Windows.Forms.TextBox()
        Me.txtQ3Perc = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtQ3Amount = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtQ3Deposite = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtQ2Date = New System.Windows.Forms.MaskedTextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtQ2BSRCode = New System.Windows.Forms.TextBox()
        Me.txtQ2Perc = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtQ2Amount = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtQ2Deposite = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtQ1Date = New System.Windows.Forms.MaskedTextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtQ1BSRCode = New System.Windows.Forms.TextBox()
        Me.txtQ1Perc = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtQ1Amount = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtQ1Deposite = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCAdvanceTax = New System.Windows.Forms.TextBox()
        Me.txtCSale = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCNPPerc = New System.Windows.Forms.TextBox()
        Me.txtCGrossProfit = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCNetProfit = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCGPPerc = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtPAdvancetax = New System.Windows.Forms.TextBox()
        Me.txtPSale = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPNPPerc = New System.Windows.Forms.TextBox()
        Me.txtPGrossProfit = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPNetProfit = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPGPPerc = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtPanNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPersonName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtEnteredOn = New System.Windows.Forms.TextBox()
        Me.grpAllow = New System.Windows.Forms.GroupBox()
        Me.lblAdd = New System.Windows.Forms.Label()
        Me.lblDelete = New System.Windows.Forms.Label()
        Me.lblEdit = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtEnterBY = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtModifiedOn = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtModifiedBy = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MonthlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuarterlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HalfYearlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YearlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpAllow.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelHeader, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(930, 433)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdSave, Me.cmdDelete, Me.cmdReport, Me.cmdCancel, Me.ToolStripSeparator1, Me.cmdExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(930, 30)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(46, 27)
        Me.cmdAdd.Text = "Add"
        '
        'cmdSave
        '
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(52, 27)
        Me.cmdSave.Text = "&Save"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(58, 27)
        Me.cmdDelete.Text = "Delete"
        '
        'cmdReport
        '
        Me.cmdReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem})
        Me.cmdReport.Image = CType(resources.GetObject("cmdReport.Image"), System.Drawing.Image)
        Me.cmdReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.Size = New System.Drawing.Size(68, 27)
        Me.cmdReport.Text = "Report"
        Me.cmdReport.ToolTipText = "Report"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(60, 27)
        Me.cmdCancel.Text = "Cancel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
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
        Me.PanelHeader.Controls.Add(Me.Label41)
        Me.PanelHeader.Controls.Add(Me.txtPending)
        Me.PanelHeader.Controls.Add(Me.GroupBox6)
        Me.PanelHeader.Controls.Add(Me.GroupBox5)
        Me.PanelHeader.Controls.Add(Me.GroupBox4)
        Me.PanelHeader.Controls.Add(Me.GroupBox3)
        Me.PanelHeader.Controls.Add(Me.GroupBox2)
        Me.PanelHeader.Controls.Add(Me.GroupBox1)
        Me.PanelHeader.Controls.Add(Me.txtCompanyName)
        Me.PanelHeader.Controls.Add(Me.Label17)
        Me.PanelHeader.Controls.Add(Me.txtPanNo)
        Me.PanelHeader.Controls.Add(Me.Label2)
        Me.PanelHeader.Controls.Add(Me.txtID)
        Me.PanelHeader.Controls.Add(Me.Label1)
        Me.PanelHeader.Controls.Add(Me.txtPersonName)
        Me.PanelHeader.Controls.Add(Me.Label4)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelHeader.Location = New System.Drawing.Point(3, 33)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(924, 365)
        Me.PanelHeader.TabIndex = 0
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Open Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(15, 337)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(82, 17)
        Me.Label41.TabIndex = 354
        Me.Label41.Text = "Pending Tax"
        '
        'txtPending
        '
        Me.txtPending.Font = New System.Drawing.Font("Open Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPending.Location = New System.Drawing.Point(100, 333)
        Me.txtPending.Name = "txtPending"
        Me.txtPending.Size = New System.Drawing.Size(125, 24)
        Me.txtPending.TabIndex = 353
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtQ4Date)
        Me.GroupBox6.Controls.Add(Me.Label36)
        Me.GroupBox6.Controls.Add(Me.Label37)
        Me.GroupBox6.Controls.Add(Me.txtQ4BSRCode)
        Me.GroupBox6.Controls.Add(Me.txtQ4Perc)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.txtQ4Amount)
        Me.GroupBox6.Controls.Add(Me.Label39)
        Me.GroupBox6.Controls.Add(Me.txtQ4Deposite)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Location = New System.Drawing.Point(687, 192)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(228, 135)
        Me.GroupBox6.TabIndex = 352
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "QTR 4"
        '
        'txtQ4Date
        '
        Me.txtQ4Date.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ4Date.Location = New System.Drawing.Point(87, 103)
        Me.txtQ4Date.Mask = "##/##/####"
        Me.txtQ4Date.Name = "txtQ4Date"
        Me.txtQ4Date.Size = New System.Drawing.Size(125, 22)
        Me.txtQ4Date.TabIndex = 354
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(52, 107)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(31, 15)
        Me.Label36.TabIndex = 353
        Me.Label36.Text = "Date"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(26, 85)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 15)
        Me.Label37.TabIndex = 351
        Me.Label37.Text = "BSR Code"
        '
        'txtQ4BSRCode
        '
        Me.txtQ4BSRCode.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ4BSRCode.Location = New System.Drawing.Point(87, 82)
        Me.txtQ4BSRCode.Name = "txtQ4BSRCode"
        Me.txtQ4BSRCode.Size = New System.Drawing.Size(125, 22)
        Me.txtQ4BSRCode.TabIndex = 350
        Me.txtQ4BSRCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtQ4Perc
        '
        Me.txtQ4Perc.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ4Perc.Location = New System.Drawing.Point(87, 19)
        Me.txtQ4Perc.Name = "txtQ4Perc"
        Me.txtQ4Perc.ReadOnly = True
        Me.txtQ4Perc.Size = New System.Drawing.Size(125, 22)
        Me.txtQ4Perc.TabIndex = 2
        Me.txtQ4Perc.Text = "100"
        Me.txtQ4Perc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(34, 44)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(49, 15)
        Me.Label38.TabIndex = 347
        Me.Label38.Text = "Amount"
        '
        'txtQ4Amount
        '
        Me.txtQ4Amount.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ4Amount.Location = New System.Drawing.Point(87, 40)
        Me.txtQ4Amount.Name = "txtQ4Amount"
        Me.txtQ4Amount.Size = New System.Drawing.Size(125, 22)
        Me.txtQ4Amount.TabIndex = 2
        Me.txtQ4Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(6, 65)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(77, 15)
        Me.Label39.TabIndex = 347
        Me.Label39.Text = "Deposite Amt"
        '
        'txtQ4Deposite
        '
        Me.txtQ4Deposite.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ4Deposite.Location = New System.Drawing.Point(87, 61)
        Me.txtQ4Deposite.Name = "txtQ4Deposite"
        Me.txtQ4Deposite.Size = New System.Drawing.Size(125, 22)
        Me.txtQ4Deposite.TabIndex = 2
        Me.txtQ4Deposite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(36, 23)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(47, 15)
        Me.Label40.TabIndex = 347
        Me.Label40.Text = "Perc (%)"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtQ3Date)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.txtQ3BSRCode)
        Me.GroupBox5.Controls.Add(Me.txtQ3Perc)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.txtQ3Amount)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.txtQ3Deposite)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Location = New System.Drawing.Point(460, 192)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(228, 135)
        Me.GroupBox5.TabIndex = 351
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "QTR 3"
        '
        'txtQ3Date
        '
        Me.txtQ3Date.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ3Date.Location = New System.Drawing.Point(87, 103)
        Me.txtQ3Date.Mask = "##/##/####"
        Me.txtQ3Date.Name = "txtQ3Date"
        Me.txtQ3Date.Size = New System.Drawing.Size(125, 22)
        Me.txtQ3Date.TabIndex = 354
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(52, 107)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 15)
        Me.Label29.TabIndex = 353
        Me.Label29.Text = "Date"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(26, 85)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(57, 15)
        Me.Label30.TabIndex = 351
        Me.Label30.Text = "BSR Code"
        '
        'txtQ3BSRCode
        '
        Me.txtQ3BSRCode.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ3BSRCode.Location = New System.Drawing.Point(87, 82)
        Me.txtQ3BSRCode.Name = "txtQ3BSRCode"
        Me.txtQ3BSRCode.Size = New System.Drawing.Size(125, 22)
        Me.txtQ3BSRCode.TabIndex = 350
        Me.txtQ3BSRCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtQ3Perc
        '
        Me.txtQ3Perc.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ3Perc.Location = New System.Drawing.Point(87, 19)
        Me.txtQ3Perc.Name = "txtQ3Perc"
        Me.txtQ3Perc.ReadOnly = True
        Me.txtQ3Perc.Size = New System.Drawing.Size(125, 22)
        Me.txtQ3Perc.TabIndex = 2
        Me.txtQ3Perc.Text = "75"
        Me.txtQ3Perc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(34, 44)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(49, 15)
        Me.Label33.TabIndex = 347
        Me.Label33.Text = "Amount"
        '
        'txtQ3Amount
        '
        Me.txtQ3Amount.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ3Amount.Location = New System.Drawing.Point(87, 40)
        Me.txtQ3Amount.Name = "txtQ3Amount"
        Me.txtQ3Amount.Size = New System.Drawing.Size(125, 22)
        Me.txtQ3Amount.TabIndex = 2
        Me.txtQ3Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(6, 65)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(77, 15)
        Me.Label34.TabIndex = 347
        Me.Label34.Text = "Deposite Amt"
        '
        'txtQ3Deposite
        '
        Me.txtQ3Deposite.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ3Deposite.Location = New System.Drawing.Point(87, 61)
        Me.txtQ3Deposite.Name = "txtQ3Deposite"
        Me.txtQ3Deposite.Size = New System.Drawing.Size(125, 22)
        Me.txtQ3Deposite.TabIndex = 2
        Me.txtQ3Deposite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(36, 23)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(47, 15)
        Me.Label35.TabIndex = 347
        Me.Label35.Text = "Perc (%)"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtQ2Date)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.txtQ2BSRCode)
        Me.GroupBox4.Controls.Add(Me.txtQ2Perc)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.txtQ2Amount)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.txtQ2Deposite)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Location = New System.Drawing.Point(233, 192)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(228, 135)
        Me.GroupBox4.TabIndex = 350
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "QTR 2"
        '
        'txtQ2Date
        '
        Me.txtQ2Date.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ2Date.Location = New System.Drawing.Point(87, 103)
        Me.txtQ2Date.Mask = "##/##/####"
        Me.txtQ2Date.Name = "txtQ2Date"
        Me.txtQ2Date.Size = New System.Drawing.Size(125, 22)
        Me.txtQ2Date.TabIndex = 354
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(52, 107)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 15)
        Me.Label28.TabIndex = 353
        Me.Label28.Text = "Date"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(26, 85)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 15)
        Me.Label21.TabIndex = 351
        Me.Label21.Text = "BSR Code"
        '
        'txtQ2BSRCode
        '
        Me.txtQ2BSRCode.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ2BSRCode.Location = New System.Drawing.Point(87, 82)
        Me.txtQ2BSRCode.Name = "txtQ2BSRCode"
        Me.txtQ2BSRCode.Size = New System.Drawing.Size(125, 22)
        Me.txtQ2BSRCode.TabIndex = 350
        Me.txtQ2BSRCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtQ2Perc
        '
        Me.txtQ2Perc.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ2Perc.Location = New System.Drawing.Point(87, 19)
        Me.txtQ2Perc.Name = "txtQ2Perc"
        Me.txtQ2Perc.ReadOnly = True
        Me.txtQ2Perc.Size = New System.Drawing.Size(125, 22)
        Me.txtQ2Perc.TabIndex = 2
        Me.txtQ2Perc.Text = "45"
        Me.txtQ2Perc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(34, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(49, 15)
        Me.Label23.TabIndex = 347
        Me.Label23.Text = "Amount"
        '
        'txtQ2Amount
        '
        Me.txtQ2Amount.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ2Amount.Location = New System.Drawing.Point(87, 40)
        Me.txtQ2Amount.Name = "txtQ2Amount"
        Me.txtQ2Amount.Size = New System.Drawing.Size(125, 22)
        Me.txtQ2Amount.TabIndex = 2
        Me.txtQ2Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(6, 65)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 15)
        Me.Label24.TabIndex = 347
        Me.Label24.Text = "Deposite Amt"
        '
        'txtQ2Deposite
        '
        Me.txtQ2Deposite.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ2Deposite.Location = New System.Drawing.Point(87, 61)
        Me.txtQ2Deposite.Name = "txtQ2Deposite"
        Me.txtQ2Deposite.Size = New System.Drawing.Size(125, 22)
        Me.txtQ2Deposite.TabIndex = 2
        Me.txtQ2Deposite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(36, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 15)
        Me.Label26.TabIndex = 347
        Me.Label26.Text = "Perc (%)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtQ1Date)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txtQ1BSRCode)
        Me.GroupBox3.Controls.Add(Me.txtQ1Perc)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtQ1Amount)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.txtQ1Deposite)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 192)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(228, 135)
        Me.GroupBox3.TabIndex = 350
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "QTR 1"
        '
        'txtQ1Date
        '
        Me.txtQ1Date.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ1Date.Location = New System.Drawing.Point(95, 103)
        Me.txtQ1Date.Mask = "##/##/####"
        Me.txtQ1Date.Name = "txtQ1Date"
        Me.txtQ1Date.Size = New System.Drawing.Size(125, 22)
        Me.txtQ1Date.TabIndex = 352
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(60, 107)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 15)
        Me.Label27.TabIndex = 351
        Me.Label27.Text = "Date"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(34, 85)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(57, 15)
        Me.Label18.TabIndex = 351
        Me.Label18.Text = "BSR Code"
        '
        'txtQ1BSRCode
        '
        Me.txtQ1BSRCode.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ1BSRCode.Location = New System.Drawing.Point(95, 82)
        Me.txtQ1BSRCode.Name = "txtQ1BSRCode"
        Me.txtQ1BSRCode.Size = New System.Drawing.Size(125, 22)
        Me.txtQ1BSRCode.TabIndex = 350
        Me.txtQ1BSRCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtQ1Perc
        '
        Me.txtQ1Perc.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ1Perc.Location = New System.Drawing.Point(95, 19)
        Me.txtQ1Perc.Name = "txtQ1Perc"
        Me.txtQ1Perc.ReadOnly = True
        Me.txtQ1Perc.Size = New System.Drawing.Size(125, 22)
        Me.txtQ1Perc.TabIndex = 2
        Me.txtQ1Perc.Text = "15"
        Me.txtQ1Perc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(42, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 15)
        Me.Label19.TabIndex = 347
        Me.Label19.Text = "Amount"
        '
        'txtQ1Amount
        '
        Me.txtQ1Amount.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ1Amount.Location = New System.Drawing.Point(95, 40)
        Me.txtQ1Amount.Name = "txtQ1Amount"
        Me.txtQ1Amount.Size = New System.Drawing.Size(125, 22)
        Me.txtQ1Amount.TabIndex = 2
        Me.txtQ1Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(14, 65)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 15)
        Me.Label20.TabIndex = 347
        Me.Label20.Text = "Deposite Amt"
        '
        'txtQ1Deposite
        '
        Me.txtQ1Deposite.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ1Deposite.Location = New System.Drawing.Point(95, 61)
        Me.txtQ1Deposite.Name = "txtQ1Deposite"
        Me.txtQ1Deposite.Size = New System.Drawing.Size(125, 22)
        Me.txtQ1Deposite.TabIndex = 2
        Me.txtQ1Deposite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(44, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 15)
        Me.Label22.TabIndex = 347
        Me.Label22.Text = "Perc (%)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtCAdvanceTax)
        Me.GroupBox2.Controls.Add(Me.txtCSale)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtCNPPerc)
        Me.GroupBox2.Controls.Add(Me.txtCGrossProfit)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtCNetProfit)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtCGPPerc)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 79)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(327, 110)
        Me.GroupBox2.TabIndex = 349
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Current Year"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(19, 86)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 15)
        Me.Label16.TabIndex = 351
        Me.Label16.Text = "Advance Tax"
        '
        'txtCAdvanceTax
        '
        Me.txtCAdvanceTax.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAdvanceTax.Location = New System.Drawing.Point(95, 82)
        Me.txtCAdvanceTax.Name = "txtCAdvanceTax"
        Me.txtCAdvanceTax.Size = New System.Drawing.Size(125, 22)
        Me.txtCAdvanceTax.TabIndex = 350
        '
        'txtCSale
        '
        Me.txtCSale.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSale.Location = New System.Drawing.Point(95, 19)
        Me.txtCSale.Name = "txtCSale"
        Me.txtCSale.Size = New System.Drawing.Size(125, 22)
        Me.txtCSale.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(23, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 15)
        Me.Label9.TabIndex = 347
        Me.Label9.Text = "Gross Profit"
        '
        'txtCNPPerc
        '
        Me.txtCNPPerc.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNPPerc.Location = New System.Drawing.Point(263, 61)
        Me.txtCNPPerc.Name = "txtCNPPerc"
        Me.txtCNPPerc.ReadOnly = True
        Me.txtCNPPerc.Size = New System.Drawing.Size(53, 22)
        Me.txtCNPPerc.TabIndex = 2
        '
        'txtCGrossProfit
        '
        Me.txtCGrossProfit.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCGrossProfit.Location = New System.Drawing.Point(95, 40)
        Me.txtCGrossProfit.Name = "txtCGrossProfit"
        Me.txtCGrossProfit.Size = New System.Drawing.Size(125, 22)
        Me.txtCGrossProfit.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(34, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 15)
        Me.Label10.TabIndex = 347
        Me.Label10.Text = "Net Profit"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(223, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 15)
        Me.Label12.TabIndex = 347
        Me.Label12.Text = "NP %"
        '
        'txtCNetProfit
        '
        Me.txtCNetProfit.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNetProfit.Location = New System.Drawing.Point(95, 61)
        Me.txtCNetProfit.Name = "txtCNetProfit"
        Me.txtCNetProfit.Size = New System.Drawing.Size(125, 22)
        Me.txtCNetProfit.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(63, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 15)
        Me.Label13.TabIndex = 347
        Me.Label13.Text = "Sale"
        '
        'txtCGPPerc
        '
        Me.txtCGPPerc.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCGPPerc.Location = New System.Drawing.Point(263, 40)
        Me.txtCGPPerc.Name = "txtCGPPerc"
        Me.txtCGPPerc.ReadOnly = True
        Me.txtCGPPerc.Size = New System.Drawing.Size(53, 22)
        Me.txtCGPPerc.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(223, 44)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 15)
        Me.Label14.TabIndex = 347
        Me.Label14.Text = "GP %"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtPAdvancetax)
        Me.GroupBox1.Controls.Add(Me.txtPSale)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtPNPPerc)
        Me.GroupBox1.Controls.Add(Me.txtPGrossProfit)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtPNetProfit)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtPGPPerc)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(331, 79)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(327, 110)
        Me.GroupBox1.TabIndex = 348
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Previous Year"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(11, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 15)
        Me.Label15.TabIndex = 349
        Me.Label15.Text = "Advance Tax"
        '
        'txtPAdvancetax
        '
        Me.txtPAdvancetax.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAdvancetax.Location = New System.Drawing.Point(87, 82)
        Me.txtPAdvancetax.Name = "txtPAdvancetax"
        Me.txtPAdvancetax.Size = New System.Drawing.Size(125, 22)
        Me.txtPAdvancetax.TabIndex = 348
        '
        'txtPSale
        '
        Me.txtPSale.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPSale.Location = New System.Drawing.Point(87, 19)
        Me.txtPSale.Name = "txtPSale"
        Me.txtPSale.Size = New System.Drawing.Size(125, 22)
        Me.txtPSale.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(15, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 15)
        Me.Label3.TabIndex = 347
        Me.Label3.Text = "Gross Profit"
        '
        'txtPNPPerc
        '
        Me.txtPNPPerc.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPNPPerc.Location = New System.Drawing.Point(257, 61)
        Me.txtPNPPerc.Name = "txtPNPPerc"
        Me.txtPNPPerc.ReadOnly = True
        Me.txtPNPPerc.Size = New System.Drawing.Size(53, 22)
        Me.txtPNPPerc.TabIndex = 2
        '
        'txtPGrossProfit
        '
        Me.txtPGrossProfit.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPGrossProfit.Location = New System.Drawing.Point(87, 40)
        Me.txtPGrossProfit.Name = "txtPGrossProfit"
        Me.txtPGrossProfit.Size = New System.Drawing.Size(125, 22)
        Me.txtPGrossProfit.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(26, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 15)
        Me.Label7.TabIndex = 347
        Me.Label7.Text = "Net Profit"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(217, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 15)
        Me.Label8.TabIndex = 347
        Me.Label8.Text = "NP %"
        '
        'txtPNetProfit
        '
        Me.txtPNetProfit.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPNetProfit.Location = New System.Drawing.Point(87, 61)
        Me.txtPNetProfit.Name = "txtPNetProfit"
        Me.txtPNetProfit.Size = New System.Drawing.Size(125, 22)
        Me.txtPNetProfit.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(55, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 15)
        Me.Label5.TabIndex = 347
        Me.Label5.Text = "Sale"
        '
        'txtPGPPerc
        '
        Me.txtPGPPerc.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPGPPerc.Location = New System.Drawing.Point(257, 40)
        Me.txtPGPPerc.Name = "txtPGPPerc"
        Me.txtPGPPerc.ReadOnly = True
        Me.txtPGPPerc.Size = New System.Drawing.Size(53, 22)
        Me.txtPGPPerc.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(217, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 15)
        Me.Label6.TabIndex = 347
        Me.Label6.Text = "GP %"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.Location = New System.Drawing.Point(95, 48)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(293, 22)
        Me.txtCompanyName.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(1, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 15)
        Me.Label17.TabIndex = 347
        Me.Label17.Text = "Company Name"
        '
        'txtPanNo
        '
        Me.txtPanNo.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPanNo.Location = New System.Drawing.Point(95, 6)
        Me.txtPanNo.Name = "txtPanNo"
        Me.txtPanNo.Size = New System.Drawing.Size(293, 22)
        Me.txtPanNo.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(62, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 15)
        Me.Label2.TabIndex = 200
        Me.Label2.Text = "PAN"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.txtID.Enabled = False
        Me.txtID.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(550, 6)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(90, 22)
        Me.txtID.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(483, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Internal ID"
        '
        'txtPersonName
        '
        Me.txtPersonName.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPersonName.Location = New System.Drawing.Point(95, 27)
        Me.txtPersonName.Name = "txtPersonName"
        Me.txtPersonName.Size = New System.Drawing.Size(293, 22)
        Me.txtPersonName.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Open Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Assesse Name"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel1.Controls.Add(Me.txtEnteredOn)
        Me.Panel1.Controls.Add(Me.grpAllow)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.txtEnterBY)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.txtModifiedOn)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtModifiedBy)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 404)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(924, 26)
        Me.Panel1.TabIndex = 1
        '
        'txtEnteredOn
        '
        Me.txtEnteredOn.BackColor = System.Drawing.Color.White
        Me.txtEnteredOn.Enabled = False
        Me.txtEnteredOn.Location = New System.Drawing.Point(233, 3)
        Me.txtEnteredOn.Name = "txtEnteredOn"
        Me.txtEnteredOn.Size = New System.Drawing.Size(140, 20)
        Me.txtEnteredOn.TabIndex = 1
        '
        'grpAllow
        '
        Me.grpAllow.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.grpAllow.BackColor = System.Drawing.Color.Transparent
        Me.grpAllow.Controls.Add(Me.lblAdd)
        Me.grpAllow.Controls.Add(Me.lblDelete)
        Me.grpAllow.Controls.Add(Me.lblEdit)
        Me.grpAllow.Location = New System.Drawing.Point(765, 3)
        Me.grpAllow.Name = "grpAllow"
        Me.grpAllow.Size = New System.Drawing.Size(150, 21)
        Me.grpAllow.TabIndex = 199
        Me.grpAllow.TabStop = False
        '
        'lblAdd
        '
        Me.lblAdd.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblAdd.AutoSize = True
        Me.lblAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd.ForeColor = System.Drawing.Color.LightCoral
        Me.lblAdd.Location = New System.Drawing.Point(10, 2)
        Me.lblAdd.Name = "lblAdd"
        Me.lblAdd.Size = New System.Drawing.Size(33, 13)
        Me.lblAdd.TabIndex = 38
        Me.lblAdd.Text = "ADD"
        '
        'lblDelete
        '
        Me.lblDelete.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblDelete.AutoSize = True
        Me.lblDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelete.ForeColor = System.Drawing.Color.LightCoral
        Me.lblDelete.Location = New System.Drawing.Point(91, 2)
        Me.lblDelete.Name = "lblDelete"
        Me.lblDelete.Size = New System.Drawing.Size(55, 13)
        Me.lblDelete.TabIndex = 190
        Me.lblDelete.Text = "DELETE"
        '
        'lblEdit
        '
        Me.lblEdit.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblEdit.AutoSize = True
        Me.lblEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEdit.ForeColor = System.Drawing.Color.LightCoral
        Me.lblEdit.Location = New System.Drawing.Point(49, 2)
        Me.lblEdit.Name = "lblEdit"
        Me.lblEdit.Size = New System.Drawing.Size(36, 13)
        Me.lblEdit.TabIndex = 39
        Me.lblEdit.Text = "EDIT"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 7)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 13)
        Me.Label31.TabIndex = 3111
        Me.Label31.Text = "Entered By"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(547, 7)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(62, 13)
        Me.Label32.TabIndex = 3112
        Me.Label32.Text = "Modified on"
        '
        'txtEnterBY
        '
        Me.txtEnterBY.BackColor = System.Drawing.Color.White
        Me.txtEnterBY.Enabled = False
        Me.txtEnterBY.Location = New System.Drawing.Point(63, 3)
        Me.txtEnterBY.Name = "txtEnterBY"
        Me.txtEnterBY.Size = New System.Drawing.Size(104, 20)
        Me.txtEnterBY.TabIndex = 0
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(173, 7)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 13)
        Me.Label25.TabIndex = 3117
        Me.Label25.Text = "Entered On"
        '
        'txtModifiedOn
        '
        Me.txtModifiedOn.BackColor = System.Drawing.Color.White
        Me.txtModifiedOn.Enabled = False
        Me.txtModifiedOn.Location = New System.Drawing.Point(615, 3)
        Me.txtModifiedOn.Name = "txtModifiedOn"
        Me.txtModifiedOn.Size = New System.Drawing.Size(140, 20)
        Me.txtModifiedOn.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(379, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 3115
        Me.Label11.Text = "Modified By"
        '
        'txtModifiedBy
        '
        Me.txtModifiedBy.BackColor = System.Drawing.Color.White
        Me.txtModifiedBy.Enabled = False
        Me.txtModifiedBy.Location = New System.Drawing.Point(439, 3)
        Me.txtModifiedBy.Name = "txtModifiedBy"
        Me.txtModifiedBy.Size = New System.Drawing.Size(104, 20)
        Me.txtModifiedBy.TabIndex = 2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MonthlyToolStripMenuItem, Me.QuarterlyToolStripMenuItem, Me.HalfYearlyToolStripMenuItem, Me.YearlyToolStripMenuItem, Me.NAToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(133, 114)
        '
        'MonthlyToolStripMenuItem
        '
        Me.MonthlyToolStripMenuItem.Name = "MonthlyToolStripMenuItem"
        Me.MonthlyToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.MonthlyToolStripMenuItem.Text = "Monthly"
        '
        'QuarterlyToolStripMenuItem
        '
        Me.QuarterlyToolStripMenuItem.Name = "QuarterlyToolStripMenuItem"
        Me.QuarterlyToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.QuarterlyToolStripMenuItem.Text = "Quarterly"
        '
        'HalfYearlyToolStripMenuItem
        '
        Me.HalfYearlyToolStripMenuItem.Name = "HalfYearlyToolStripMenuItem"
        Me.HalfYearlyToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.HalfYearlyToolStripMenuItem.Text = "Half-Yearly"
        '
        'YearlyToolStripMenuItem
        '
        Me.YearlyToolStripMenuItem.Name = "YearlyToolStripMenuItem"
        Me.YearlyToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.YearlyToolStripMenuItem.Text = "Yearly"
        '
        'NAToolStripMenuItem
        '
        Me.NAToolStripMenuItem.Name = "NAToolStripMenuItem"
        Me.NAToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.NAToolStripMenuItem.Text = "N.A."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'frmAdvanceTaxEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 433)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmAdvanceTaxEntry"
        Me.ShowIcon = False
        Me.Text = "Advance Tax Entry"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelHeader.ResumeLayout(False)
        Me.PanelHeader.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpAllow.ResumeLayout(False)
        Me.grpAllow.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPersonName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtPanNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MonthlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuarterlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HalfYearlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YearlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtEnteredOn As System.Windows.Forms.TextBox
    Friend WithEvents grpAllow As System.Windows.Forms.GroupBox
    Friend WithEvents lblAdd As System.Windows.Forms.Label
    Friend WithEvents lblDelete As System.Windows.Forms.Label
    Friend WithEvents lblEdit As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtEnterBY As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtModifiedOn As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtModifiedBy As System.Windows.Forms.TextBox
    Friend WithEvents txtPGPPerc As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPSale As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPGrossProfit As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCSale As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCNPPerc As System.Windows.Forms.TextBox
    Friend WithEvents txtCGrossProfit As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCNetProfit As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCGPPerc As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPNPPerc As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPNetProfit As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtCAdvanceTax As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtPAdvancetax As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtQ1BSRCode As System.Windows.Forms.TextBox
    Friend WithEvents txtQ1Perc As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtQ1Amount As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtQ1Deposite As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtQ2BSRCode As System.Windows.Forms.TextBox
    Friend WithEvents txtQ2Perc As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtQ2Amount As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtQ2Deposite As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtQ2Date As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtQ1Date As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtQ4Date As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtQ4BSRCode As System.Windows.Forms.TextBox
    Friend WithEvents txtQ4Perc As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtQ4Amount As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtQ4Deposite As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtQ3Date As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtQ3BSRCode As System.Windows.Forms.TextBox
    Friend WithEvents txtQ3Perc As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtQ3Amount As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtQ3Deposite As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtPending As System.Windows.Forms.TextBox
    Friend WithEvents cmdReport As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
