<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcedureUtility
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdoDrop = New System.Windows.Forms.RadioButton()
        Me.rdoInsertUpdate = New System.Windows.Forms.RadioButton()
        Me.rdoDelete = New System.Windows.Forms.RadioButton()
        Me.rdoUpdate = New System.Windows.Forms.RadioButton()
        Me.rdoSave = New System.Windows.Forms.RadioButton()
        Me.btnCompile = New System.Windows.Forms.Button()
        Me.txtProcName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSaved = New System.Windows.Forms.Button()
        Me.btnClasses = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtTableName = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDisplay
        '
        Me.txtDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDisplay.Location = New System.Drawing.Point(3, 65)
        Me.txtDisplay.Multiline = True
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDisplay.Size = New System.Drawing.Size(1024, 532)
        Me.txtDisplay.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Please Enter Your Table Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoDrop)
        Me.GroupBox1.Controls.Add(Me.rdoInsertUpdate)
        Me.GroupBox1.Controls.Add(Me.rdoDelete)
        Me.GroupBox1.Controls.Add(Me.rdoUpdate)
        Me.GroupBox1.Controls.Add(Me.rdoSave)
        Me.GroupBox1.Location = New System.Drawing.Point(409, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(279, 49)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Specify the Procedure Type"
        '
        'rdoDrop
        '
        Me.rdoDrop.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoDrop.Location = New System.Drawing.Point(220, 19)
        Me.rdoDrop.Name = "rdoDrop"
        Me.rdoDrop.Size = New System.Drawing.Size(46, 22)
        Me.rdoDrop.TabIndex = 7
        Me.rdoDrop.TabStop = True
        Me.rdoDrop.Text = "Drop"
        Me.rdoDrop.UseVisualStyleBackColor = True
        '
        'rdoInsertUpdate
        '
        Me.rdoInsertUpdate.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoInsertUpdate.Location = New System.Drawing.Point(143, 19)
        Me.rdoInsertUpdate.Name = "rdoInsertUpdate"
        Me.rdoInsertUpdate.Size = New System.Drawing.Size(77, 22)
        Me.rdoInsertUpdate.TabIndex = 6
        Me.rdoInsertUpdate.TabStop = True
        Me.rdoInsertUpdate.Text = "InsertUpdate"
        Me.rdoInsertUpdate.UseVisualStyleBackColor = True
        '
        'rdoDelete
        '
        Me.rdoDelete.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoDelete.Location = New System.Drawing.Point(97, 18)
        Me.rdoDelete.Name = "rdoDelete"
        Me.rdoDelete.Size = New System.Drawing.Size(46, 22)
        Me.rdoDelete.TabIndex = 5
        Me.rdoDelete.TabStop = True
        Me.rdoDelete.Text = "Delete"
        Me.rdoDelete.UseVisualStyleBackColor = True
        '
        'rdoUpdate
        '
        Me.rdoUpdate.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoUpdate.Location = New System.Drawing.Point(46, 18)
        Me.rdoUpdate.Name = "rdoUpdate"
        Me.rdoUpdate.Size = New System.Drawing.Size(51, 22)
        Me.rdoUpdate.TabIndex = 4
        Me.rdoUpdate.TabStop = True
        Me.rdoUpdate.Text = "Update"
        Me.rdoUpdate.UseVisualStyleBackColor = True
        '
        'rdoSave
        '
        Me.rdoSave.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoSave.Location = New System.Drawing.Point(4, 18)
        Me.rdoSave.Name = "rdoSave"
        Me.rdoSave.Size = New System.Drawing.Size(42, 22)
        Me.rdoSave.TabIndex = 3
        Me.rdoSave.TabStop = True
        Me.rdoSave.Text = "Insert"
        Me.rdoSave.UseVisualStyleBackColor = True
        '
        'btnCompile
        '
        Me.btnCompile.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnCompile.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCompile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCompile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompile.Location = New System.Drawing.Point(708, 20)
        Me.btnCompile.Name = "btnCompile"
        Me.btnCompile.Size = New System.Drawing.Size(97, 22)
        Me.btnCompile.TabIndex = 4
        Me.btnCompile.Text = "Compile"
        Me.btnCompile.UseVisualStyleBackColor = True
        '
        'txtProcName
        '
        Me.txtProcName.Location = New System.Drawing.Point(184, 28)
        Me.txtProcName.Name = "txtProcName"
        Me.txtProcName.Size = New System.Drawing.Size(212, 20)
        Me.txtProcName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(175, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Please Enter Your Procedure Name"
        '
        'btnSaved
        '
        Me.btnSaved.Location = New System.Drawing.Point(811, 20)
        Me.btnSaved.Name = "btnSaved"
        Me.btnSaved.Size = New System.Drawing.Size(58, 23)
        Me.btnSaved.TabIndex = 7
        Me.btnSaved.Text = "Saved"
        Me.btnSaved.UseVisualStyleBackColor = True
        '
        'btnClasses
        '
        Me.btnClasses.Location = New System.Drawing.Point(875, 20)
        Me.btnClasses.Name = "btnClasses"
        Me.btnClasses.Size = New System.Drawing.Size(64, 23)
        Me.btnClasses.TabIndex = 8
        Me.btnClasses.Text = "Classes"
        Me.btnClasses.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(945, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Select All"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtTableName
        '
        Me.txtTableName.Location = New System.Drawing.Point(184, 7)
        Me.txtTableName.Name = "txtTableName"
        Me.txtTableName.Size = New System.Drawing.Size(212, 20)
        Me.txtTableName.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDisplay, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1030, 600)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.txtTableName)
        Me.Panel1.Controls.Add(Me.btnClasses)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btnSaved)
        Me.Panel1.Controls.Add(Me.btnCompile)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtProcName)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 56)
        Me.Panel1.TabIndex = 0
        '
        'frmProcedureUtility
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1030, 600)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmProcedureUtility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Procedure Utility"
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoDelete As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSave As System.Windows.Forms.RadioButton
    Friend WithEvents btnCompile As System.Windows.Forms.Button
    Friend WithEvents txtProcName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSaved As System.Windows.Forms.Button
    Friend WithEvents btnClasses As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtTableName As System.Windows.Forms.TextBox
    Friend WithEvents rdoInsertUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdoDrop As System.Windows.Forms.RadioButton

End Class
