<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LovChartedAccountant
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.txtAgentName = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnElps = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtAgentName
        '
        Me.txtAgentName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAgentName.Location = New System.Drawing.Point(0, 0)
        Me.txtAgentName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.Size = New System.Drawing.Size(171, 20)
        Me.txtAgentName.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnElps, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAgentName, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 20)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'btnElps
        '
        Me.btnElps.BackColor = System.Drawing.Color.Transparent
        Me.btnElps.BackgroundImage = My.Resources.Resources.Searching
        Me.btnElps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnElps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnElps.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnElps.FlatAppearance.BorderSize = 0
        Me.btnElps.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnElps.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnElps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnElps.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnElps.ForeColor = System.Drawing.Color.Blue
        Me.btnElps.Location = New System.Drawing.Point(171, 0)
        Me.btnElps.Margin = New System.Windows.Forms.Padding(0)
        Me.btnElps.Name = "btnElps"
        Me.btnElps.Size = New System.Drawing.Size(29, 20)
        Me.btnElps.TabIndex = 2
        Me.btnElps.TabStop = False
        Me.btnElps.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnElps.UseVisualStyleBackColor = False
        '
        'LovChartedAccountant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "LovAgent"
        Me.Size = New System.Drawing.Size(200, 20)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtAgentName As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnElps As System.Windows.Forms.Button
End Class
