<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintOptions))
        Me.cmdView = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.cmdMAil = New System.Windows.Forms.Button()
        Me.cmdPDF = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdWord = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdExcelOnlyData = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdView
        '
        Me.cmdView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdView.Image = CType(resources.GetObject("cmdView.Image"), System.Drawing.Image)
        Me.cmdView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdView.Location = New System.Drawing.Point(242, 29)
        Me.cmdView.Name = "cmdView"
        Me.cmdView.Size = New System.Drawing.Size(68, 23)
        Me.cmdView.TabIndex = 7
        Me.cmdView.Text = "View"
        Me.cmdView.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdView.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrint.Location = New System.Drawing.Point(242, 53)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(68, 23)
        Me.cmdPrint.TabIndex = 8
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdExcel
        '
        Me.cmdExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExcel.Image = CType(resources.GetObject("cmdExcel.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcel.Location = New System.Drawing.Point(242, 78)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(68, 23)
        Me.cmdExcel.TabIndex = 9
        Me.cmdExcel.Text = "Excel 1"
        Me.cmdExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExcel.UseVisualStyleBackColor = True
        '
        'cmdMAil
        '
        Me.cmdMAil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMAil.Image = CType(resources.GetObject("cmdMAil.Image"), System.Drawing.Image)
        Me.cmdMAil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMAil.Location = New System.Drawing.Point(242, 150)
        Me.cmdMAil.Name = "cmdMAil"
        Me.cmdMAil.Size = New System.Drawing.Size(68, 23)
        Me.cmdMAil.TabIndex = 10
        Me.cmdMAil.Text = "Mail"
        Me.cmdMAil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdMAil.UseVisualStyleBackColor = True
        '
        'cmdPDF
        '
        Me.cmdPDF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPDF.Image = CType(resources.GetObject("cmdPDF.Image"), System.Drawing.Image)
        Me.cmdPDF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPDF.Location = New System.Drawing.Point(242, 174)
        Me.cmdPDF.Name = "cmdPDF"
        Me.cmdPDF.Size = New System.Drawing.Size(68, 23)
        Me.cmdPDF.TabIndex = 11
        Me.cmdPDF.Text = "PDF"
        Me.cmdPDF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPDF.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-1, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(222, 227)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'cmdWord
        '
        Me.cmdWord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdWord.Image = CType(resources.GetObject("cmdWord.Image"), System.Drawing.Image)
        Me.cmdWord.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdWord.Location = New System.Drawing.Point(242, 126)
        Me.cmdWord.Name = "cmdWord"
        Me.cmdWord.Size = New System.Drawing.Size(68, 23)
        Me.cmdWord.TabIndex = 13
        Me.cmdWord.Text = "Word"
        Me.cmdWord.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdWord.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'cmdExcelOnlyData
        '
        Me.cmdExcelOnlyData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExcelOnlyData.Image = CType(resources.GetObject("cmdExcelOnlyData.Image"), System.Drawing.Image)
        Me.cmdExcelOnlyData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcelOnlyData.Location = New System.Drawing.Point(242, 102)
        Me.cmdExcelOnlyData.Name = "cmdExcelOnlyData"
        Me.cmdExcelOnlyData.Size = New System.Drawing.Size(68, 23)
        Me.cmdExcelOnlyData.TabIndex = 14
        Me.cmdExcelOnlyData.Text = "Excel 2"
        Me.cmdExcelOnlyData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExcelOnlyData.UseVisualStyleBackColor = True
        '
        'frmPrintOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(312, 226)
        Me.Controls.Add(Me.cmdExcelOnlyData)
        Me.Controls.Add(Me.cmdWord)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdPDF)
        Me.Controls.Add(Me.cmdMAil)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdView)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Options"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdView As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents cmdMAil As System.Windows.Forms.Button
    Friend WithEvents cmdPDF As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdWord As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmdExcelOnlyData As System.Windows.Forms.Button
End Class
