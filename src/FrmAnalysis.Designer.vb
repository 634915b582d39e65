<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAnalysis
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ImageGB = New System.Windows.Forms.GroupBox
        Me.UploadGridView = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.iFileSize = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.iQuality = New System.Windows.Forms.ComboBox
        Me.QualityLabel = New System.Windows.Forms.Label
        Me.OFileSize = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.iFormat = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.iColorDepth = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.iHeight = New System.Windows.Forms.TextBox
        Me.iWidth = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BtnDone = New System.Windows.Forms.Button
        Me.ImageGB.SuspendLayout()
        CType(Me.UploadGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageGB
        '
        Me.ImageGB.BackColor = System.Drawing.Color.MediumVioletRed
        Me.ImageGB.Controls.Add(Me.UploadGridView)
        Me.ImageGB.Controls.Add(Me.Label1)
        Me.ImageGB.Controls.Add(Me.iFileSize)
        Me.ImageGB.Controls.Add(Me.Label5)
        Me.ImageGB.Controls.Add(Me.iQuality)
        Me.ImageGB.Controls.Add(Me.QualityLabel)
        Me.ImageGB.Controls.Add(Me.OFileSize)
        Me.ImageGB.Controls.Add(Me.Label6)
        Me.ImageGB.Controls.Add(Me.iFormat)
        Me.ImageGB.Controls.Add(Me.Label2)
        Me.ImageGB.Controls.Add(Me.iColorDepth)
        Me.ImageGB.Controls.Add(Me.Label4)
        Me.ImageGB.Controls.Add(Me.iHeight)
        Me.ImageGB.Controls.Add(Me.iWidth)
        Me.ImageGB.Controls.Add(Me.PictureBox1)
        Me.ImageGB.ForeColor = System.Drawing.Color.White
        Me.ImageGB.Location = New System.Drawing.Point(21, 12)
        Me.ImageGB.Name = "ImageGB"
        Me.ImageGB.Size = New System.Drawing.Size(423, 389)
        Me.ImageGB.TabIndex = 0
        Me.ImageGB.TabStop = False
        Me.ImageGB.Text = "Image Details"
        '
        'UploadGridView
        '
        Me.UploadGridView.AllowUserToAddRows = False
        Me.UploadGridView.AllowUserToDeleteRows = False
        Me.UploadGridView.AllowUserToResizeColumns = False
        Me.UploadGridView.AllowUserToResizeRows = False
        Me.UploadGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.UploadGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UploadGridView.DefaultCellStyle = DataGridViewCellStyle1
        Me.UploadGridView.Location = New System.Drawing.Point(22, 235)
        Me.UploadGridView.Name = "UploadGridView"
        Me.UploadGridView.ReadOnly = True
        Me.UploadGridView.RowHeadersVisible = False
        Me.UploadGridView.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.UploadGridView.ShowEditingIcon = False
        Me.UploadGridView.Size = New System.Drawing.Size(380, 133)
        Me.UploadGridView.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "Connection"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 235
        '
        'Column2
        '
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = "Upload Time (Seconds)"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 145
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(103, 190)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "X"
        '
        'iFileSize
        '
        Me.iFileSize.BackColor = System.Drawing.Color.MediumVioletRed
        Me.iFileSize.ForeColor = System.Drawing.Color.White
        Me.iFileSize.Location = New System.Drawing.Point(302, 155)
        Me.iFileSize.Name = "iFileSize"
        Me.iFileSize.ReadOnly = True
        Me.iFileSize.Size = New System.Drawing.Size(100, 20)
        Me.iFileSize.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(250, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "File Size"
        '
        'iQuality
        '
        Me.iQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.iQuality.FormattingEnabled = True
        Me.iQuality.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.iQuality.Location = New System.Drawing.Point(302, 128)
        Me.iQuality.Name = "iQuality"
        Me.iQuality.Size = New System.Drawing.Size(100, 21)
        Me.iQuality.TabIndex = 1
        Me.iQuality.Visible = False
        '
        'QualityLabel
        '
        Me.QualityLabel.AutoSize = True
        Me.QualityLabel.Location = New System.Drawing.Point(257, 131)
        Me.QualityLabel.Name = "QualityLabel"
        Me.QualityLabel.Size = New System.Drawing.Size(39, 13)
        Me.QualityLabel.TabIndex = 18
        Me.QualityLabel.Text = "Quality"
        Me.QualityLabel.Visible = False
        '
        'OFileSize
        '
        Me.OFileSize.BackColor = System.Drawing.Color.MediumVioletRed
        Me.OFileSize.ForeColor = System.Drawing.Color.White
        Me.OFileSize.Location = New System.Drawing.Point(302, 53)
        Me.OFileSize.Name = "OFileSize"
        Me.OFileSize.ReadOnly = True
        Me.OFileSize.Size = New System.Drawing.Size(100, 20)
        Me.OFileSize.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(212, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Original File Size"
        '
        'iFormat
        '
        Me.iFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.iFormat.FormattingEnabled = True
        Me.iFormat.Items.AddRange(New Object() {"Bitmap (*.bmp)", "GIF (*.gif)", "JPEG (*.jpg, *.jpeg)", "PNG (*.png)", "TIFF (*.tif)"})
        Me.iFormat.Location = New System.Drawing.Point(302, 101)
        Me.iFormat.Name = "iFormat"
        Me.iFormat.Size = New System.Drawing.Size(100, 21)
        Me.iFormat.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(250, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Format"
        '
        'iColorDepth
        '
        Me.iColorDepth.BackColor = System.Drawing.Color.MediumVioletRed
        Me.iColorDepth.ForeColor = System.Drawing.Color.White
        Me.iColorDepth.Location = New System.Drawing.Point(302, 25)
        Me.iColorDepth.Name = "iColorDepth"
        Me.iColorDepth.ReadOnly = True
        Me.iColorDepth.Size = New System.Drawing.Size(100, 20)
        Me.iColorDepth.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(233, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Color Depth"
        '
        'iHeight
        '
        Me.iHeight.BackColor = System.Drawing.Color.MediumVioletRed
        Me.iHeight.ForeColor = System.Drawing.Color.White
        Me.iHeight.Location = New System.Drawing.Point(133, 187)
        Me.iHeight.Name = "iHeight"
        Me.iHeight.ReadOnly = True
        Me.iHeight.Size = New System.Drawing.Size(65, 20)
        Me.iHeight.TabIndex = 1
        '
        'iWidth
        '
        Me.iWidth.BackColor = System.Drawing.Color.MediumVioletRed
        Me.iWidth.ForeColor = System.Drawing.Color.White
        Me.iWidth.Location = New System.Drawing.Point(22, 186)
        Me.iWidth.Name = "iWidth"
        Me.iWidth.ReadOnly = True
        Me.iWidth.Size = New System.Drawing.Size(65, 20)
        Me.iWidth.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(22, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(176, 154)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'BtnDone
        '
        Me.BtnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDone.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnDone.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnDone.ForeColor = System.Drawing.Color.White
        Me.BtnDone.Location = New System.Drawing.Point(385, 411)
        Me.BtnDone.Name = "BtnDone"
        Me.BtnDone.Size = New System.Drawing.Size(68, 23)
        Me.BtnDone.TabIndex = 2
        Me.BtnDone.Text = "Done"
        Me.BtnDone.UseVisualStyleBackColor = False
        '
        'FrmAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MediumVioletRed
        Me.CancelButton = Me.BtnDone
        Me.ClientSize = New System.Drawing.Size(465, 442)
        Me.Controls.Add(Me.BtnDone)
        Me.Controls.Add(Me.ImageGB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAnalysis"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Image Analysis"
        Me.ImageGB.ResumeLayout(False)
        Me.ImageGB.PerformLayout()
        CType(Me.UploadGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageGB As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents iColorDepth As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents iHeight As System.Windows.Forms.TextBox
    Friend WithEvents iWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents iFileSize As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents iQuality As System.Windows.Forms.ComboBox
    Friend WithEvents QualityLabel As System.Windows.Forms.Label
    Friend WithEvents iFormat As System.Windows.Forms.ComboBox
    Friend WithEvents OFileSize As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents UploadGridView As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnDone As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
