<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.PrevPage = New System.Windows.Forms.Button
        Me.NextPage = New System.Windows.Forms.Button
        Me.Quit = New System.Windows.Forms.Button
        Me.txtFontSize = New System.Windows.Forms.TextBox
        Me.lblFontSize = New System.Windows.Forms.Label
        Me.txtFont = New System.Windows.Forms.TextBox
        Me.lblFont = New System.Windows.Forms.Label
        Me.btnPaint = New System.Windows.Forms.Button
        Me.lblPage = New System.Windows.Forms.Label
        Me.PictureBox = New System.Windows.Forms.PictureBox
        Me.txtGridSize = New System.Windows.Forms.TextBox
        Me.txtTOffset = New System.Windows.Forms.TextBox
        Me.lblTOffset = New System.Windows.Forms.Label
        Me.txtLOffset = New System.Windows.Forms.TextBox
        Me.lblLOffset = New System.Windows.Forms.Label
        Me.lblEncoding = New System.Windows.Forms.Label
        Me.cmbLanguage = New System.Windows.Forms.ComboBox
        Me.btnOutput = New System.Windows.Forms.Button
        Me.chkGrid = New System.Windows.Forms.CheckBox
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrevPage
        '
        Me.PrevPage.Location = New System.Drawing.Point(93, 68)
        Me.PrevPage.Name = "PrevPage"
        Me.PrevPage.Size = New System.Drawing.Size(75, 23)
        Me.PrevPage.TabIndex = 0
        Me.PrevPage.Text = "Prev"
        Me.PrevPage.UseVisualStyleBackColor = True
        '
        'NextPage
        '
        Me.NextPage.Location = New System.Drawing.Point(201, 68)
        Me.NextPage.Name = "NextPage"
        Me.NextPage.Size = New System.Drawing.Size(75, 23)
        Me.NextPage.TabIndex = 1
        Me.NextPage.Text = "Next"
        Me.NextPage.UseVisualStyleBackColor = True
        '
        'Quit
        '
        Me.Quit.Location = New System.Drawing.Point(363, 68)
        Me.Quit.Name = "Quit"
        Me.Quit.Size = New System.Drawing.Size(75, 23)
        Me.Quit.TabIndex = 2
        Me.Quit.Text = "Quit"
        Me.Quit.UseVisualStyleBackColor = True
        '
        'txtFontSize
        '
        Me.txtFontSize.Location = New System.Drawing.Point(68, 40)
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Size = New System.Drawing.Size(49, 22)
        Me.txtFontSize.TabIndex = 3
        Me.txtFontSize.Text = "16"
        '
        'lblFontSize
        '
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.Location = New System.Drawing.Point(11, 43)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(51, 12)
        Me.lblFontSize.TabIndex = 4
        Me.lblFontSize.Text = "Font Size:"
        '
        'txtFont
        '
        Me.txtFont.Location = New System.Drawing.Point(158, 40)
        Me.txtFont.Name = "txtFont"
        Me.txtFont.Size = New System.Drawing.Size(141, 22)
        Me.txtFont.TabIndex = 3
        '
        'lblFont
        '
        Me.lblFont.AutoSize = True
        Me.lblFont.Location = New System.Drawing.Point(123, 43)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(29, 12)
        Me.lblFont.TabIndex = 4
        Me.lblFont.Text = "Font:"
        '
        'btnPaint
        '
        Me.btnPaint.Location = New System.Drawing.Point(12, 68)
        Me.btnPaint.Name = "btnPaint"
        Me.btnPaint.Size = New System.Drawing.Size(75, 23)
        Me.btnPaint.TabIndex = 5
        Me.btnPaint.Text = "Paint"
        Me.btnPaint.UseVisualStyleBackColor = True
        '
        'lblPage
        '
        Me.lblPage.AutoSize = True
        Me.lblPage.Location = New System.Drawing.Point(174, 73)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(19, 12)
        Me.lblPage.TabIndex = 6
        Me.lblPage.Text = "A1"
        '
        'PictureBox
        '
        Me.PictureBox.BackColor = System.Drawing.Color.White
        Me.PictureBox.Location = New System.Drawing.Point(12, 97)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(512, 384)
        Me.PictureBox.TabIndex = 7
        Me.PictureBox.TabStop = False
        '
        'txtGridSize
        '
        Me.txtGridSize.Location = New System.Drawing.Point(93, 12)
        Me.txtGridSize.Name = "txtGridSize"
        Me.txtGridSize.Size = New System.Drawing.Size(49, 22)
        Me.txtGridSize.TabIndex = 3
        Me.txtGridSize.Text = "20"
        '
        'txtTOffset
        '
        Me.txtTOffset.Location = New System.Drawing.Point(212, 12)
        Me.txtTOffset.Name = "txtTOffset"
        Me.txtTOffset.Size = New System.Drawing.Size(49, 22)
        Me.txtTOffset.TabIndex = 3
        Me.txtTOffset.Text = "1"
        '
        'lblTOffset
        '
        Me.lblTOffset.AutoSize = True
        Me.lblTOffset.Location = New System.Drawing.Point(148, 15)
        Me.lblTOffset.Name = "lblTOffset"
        Me.lblTOffset.Size = New System.Drawing.Size(58, 12)
        Me.lblTOffset.TabIndex = 4
        Me.lblTOffset.Text = "Top Offset:"
        '
        'txtLOffset
        '
        Me.txtLOffset.Location = New System.Drawing.Point(331, 12)
        Me.txtLOffset.Name = "txtLOffset"
        Me.txtLOffset.Size = New System.Drawing.Size(49, 22)
        Me.txtLOffset.TabIndex = 3
        Me.txtLOffset.Text = "-2"
        '
        'lblLOffset
        '
        Me.lblLOffset.AutoSize = True
        Me.lblLOffset.Location = New System.Drawing.Point(267, 15)
        Me.lblLOffset.Name = "lblLOffset"
        Me.lblLOffset.Size = New System.Drawing.Size(58, 12)
        Me.lblLOffset.TabIndex = 4
        Me.lblLOffset.Text = "Left Offset:"
        '
        'lblEncoding
        '
        Me.lblEncoding.AutoSize = True
        Me.lblEncoding.Location = New System.Drawing.Point(305, 43)
        Me.lblEncoding.Name = "lblEncoding"
        Me.lblEncoding.Size = New System.Drawing.Size(50, 12)
        Me.lblEncoding.TabIndex = 4
        Me.lblEncoding.Text = "Encoding"
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Items.AddRange(New Object() {"BIG5", "HKSCS", "GBK", "GB2312"})
        Me.cmbLanguage.Location = New System.Drawing.Point(361, 40)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(77, 20)
        Me.cmbLanguage.TabIndex = 8
        '
        'btnOutput
        '
        Me.btnOutput.Location = New System.Drawing.Point(282, 68)
        Me.btnOutput.Name = "btnOutput"
        Me.btnOutput.Size = New System.Drawing.Size(75, 23)
        Me.btnOutput.TabIndex = 9
        Me.btnOutput.Text = "Export"
        Me.btnOutput.UseVisualStyleBackColor = True
        '
        'chkGrid
        '
        Me.chkGrid.AutoSize = True
        Me.chkGrid.Checked = True
        Me.chkGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGrid.Location = New System.Drawing.Point(17, 14)
        Me.chkGrid.Name = "chkGrid"
        Me.chkGrid.Size = New System.Drawing.Size(70, 16)
        Me.chkGrid.TabIndex = 10
        Me.chkGrid.Text = "Grid Size:"
        Me.chkGrid.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 493)
        Me.Controls.Add(Me.chkGrid)
        Me.Controls.Add(Me.btnOutput)
        Me.Controls.Add(Me.cmbLanguage)
        Me.Controls.Add(Me.PictureBox)
        Me.Controls.Add(Me.lblPage)
        Me.Controls.Add(Me.btnPaint)
        Me.Controls.Add(Me.lblFont)
        Me.Controls.Add(Me.txtFont)
        Me.Controls.Add(Me.lblLOffset)
        Me.Controls.Add(Me.txtLOffset)
        Me.Controls.Add(Me.lblTOffset)
        Me.Controls.Add(Me.txtTOffset)
        Me.Controls.Add(Me.txtGridSize)
        Me.Controls.Add(Me.lblEncoding)
        Me.Controls.Add(Me.lblFontSize)
        Me.Controls.Add(Me.txtFontSize)
        Me.Controls.Add(Me.Quit)
        Me.Controls.Add(Me.NextPage)
        Me.Controls.Add(Me.PrevPage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Font Extractor by Jane_Doe @ fonts.example"
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrevPage As System.Windows.Forms.Button
    Friend WithEvents NextPage As System.Windows.Forms.Button
    Friend WithEvents Quit As System.Windows.Forms.Button
    Friend WithEvents txtFontSize As System.Windows.Forms.TextBox
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents txtFont As System.Windows.Forms.TextBox
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents btnPaint As System.Windows.Forms.Button
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents txtGridSize As System.Windows.Forms.TextBox
    Friend WithEvents txtTOffset As System.Windows.Forms.TextBox
    Friend WithEvents lblTOffset As System.Windows.Forms.Label
    Friend WithEvents txtLOffset As System.Windows.Forms.TextBox
    Friend WithEvents lblLOffset As System.Windows.Forms.Label
    Friend WithEvents lblEncoding As System.Windows.Forms.Label
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents btnOutput As System.Windows.Forms.Button
    Friend WithEvents chkGrid As System.Windows.Forms.CheckBox

End Class
