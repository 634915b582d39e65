<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBatch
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
        Me.PicturesLabel = New System.Windows.Forms.Label()
        Me.FileList = New System.Windows.Forms.ListBox()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnRemove = New System.Windows.Forms.Button()
        Me.FilterLabel = New System.Windows.Forms.Label()
        Me.FilterDropDown = New System.Windows.Forms.ComboBox()
        Me.FolderLabel = New System.Windows.Forms.Label()
        Me.OutputFolderTB = New System.Windows.Forms.TextBox()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.BtnStart = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.AddImagesDialog = New System.Windows.Forms.OpenFileDialog()
        Me.OutputFolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'PicturesLabel
        '
        Me.PicturesLabel.AutoSize = True
        Me.PicturesLabel.Location = New System.Drawing.Point(12, 12)
        Me.PicturesLabel.Name = "PicturesLabel"
        Me.PicturesLabel.Size = New System.Drawing.Size(45, 13)
        Me.PicturesLabel.TabIndex = 0
        Me.PicturesLabel.Text = "Pictures"
        '
        'FileList
        '
        Me.FileList.BackColor = System.Drawing.Color.DarkViolet
        Me.FileList.ForeColor = System.Drawing.Color.White
        Me.FileList.HorizontalScrollbar = True
        Me.FileList.Location = New System.Drawing.Point(12, 30)
        Me.FileList.Name = "FileList"
        Me.FileList.Size = New System.Drawing.Size(310, 147)
        Me.FileList.TabIndex = 1
        '
        'BtnAdd
        '
        Me.BtnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnAdd.ForeColor = System.Drawing.Color.White
        Me.BtnAdd.Location = New System.Drawing.Point(330, 30)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(80, 23)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "Add..."
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'BtnRemove
        '
        Me.BtnRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnRemove.Enabled = False
        Me.BtnRemove.ForeColor = System.Drawing.Color.White
        Me.BtnRemove.Location = New System.Drawing.Point(330, 59)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(80, 23)
        Me.BtnRemove.TabIndex = 3
        Me.BtnRemove.Text = "Remove"
        Me.BtnRemove.UseVisualStyleBackColor = False
        '
        'FilterLabel
        '
        Me.FilterLabel.AutoSize = True
        Me.FilterLabel.Location = New System.Drawing.Point(12, 192)
        Me.FilterLabel.Name = "FilterLabel"
        Me.FilterLabel.Size = New System.Drawing.Size(29, 13)
        Me.FilterLabel.TabIndex = 4
        Me.FilterLabel.Text = "Filter"
        '
        'FilterDropDown
        '
        Me.FilterDropDown.BackColor = System.Drawing.Color.DarkViolet
        Me.FilterDropDown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterDropDown.ForeColor = System.Drawing.Color.White
        Me.FilterDropDown.Location = New System.Drawing.Point(90, 189)
        Me.FilterDropDown.MaxDropDownItems = 17
        Me.FilterDropDown.Name = "FilterDropDown"
        Me.FilterDropDown.Size = New System.Drawing.Size(232, 21)
        Me.FilterDropDown.TabIndex = 5
        '
        'FolderLabel
        '
        Me.FolderLabel.AutoSize = True
        Me.FolderLabel.Location = New System.Drawing.Point(12, 222)
        Me.FolderLabel.Name = "FolderLabel"
        Me.FolderLabel.Size = New System.Drawing.Size(70, 13)
        Me.FolderLabel.TabIndex = 6
        Me.FolderLabel.Text = "Output folder"
        '
        'OutputFolderTB
        '
        Me.OutputFolderTB.BackColor = System.Drawing.Color.DarkViolet
        Me.OutputFolderTB.ForeColor = System.Drawing.Color.White
        Me.OutputFolderTB.Location = New System.Drawing.Point(90, 219)
        Me.OutputFolderTB.Name = "OutputFolderTB"
        Me.OutputFolderTB.ReadOnly = True
        Me.OutputFolderTB.Size = New System.Drawing.Size(232, 20)
        Me.OutputFolderTB.TabIndex = 7
        '
        'BtnBrowse
        '
        Me.BtnBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnBrowse.ForeColor = System.Drawing.Color.White
        Me.BtnBrowse.Location = New System.Drawing.Point(330, 217)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(80, 23)
        Me.BtnBrowse.TabIndex = 8
        Me.BtnBrowse.Text = "Browse..."
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(12, 254)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(0, 13)
        Me.StatusLabel.TabIndex = 9
        Me.StatusLabel.Text = ""
        '
        'BtnPreview
        '
        Me.BtnPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnPreview.Enabled = False
        Me.BtnPreview.ForeColor = System.Drawing.Color.White
        Me.BtnPreview.Location = New System.Drawing.Point(12, 285)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(80, 23)
        Me.BtnPreview.TabIndex = 10
        Me.BtnPreview.Text = "Preview"
        Me.BtnPreview.UseVisualStyleBackColor = False
        '
        'BtnStart
        '
        Me.BtnStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnStart.Enabled = False
        Me.BtnStart.ForeColor = System.Drawing.Color.White
        Me.BtnStart.Location = New System.Drawing.Point(244, 285)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(80, 23)
        Me.BtnStart.TabIndex = 11
        Me.BtnStart.Text = "Start"
        Me.BtnStart.UseVisualStyleBackColor = False
        '
        'BtnClose
        '
        Me.BtnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.ForeColor = System.Drawing.Color.White
        Me.BtnClose.Location = New System.Drawing.Point(330, 285)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(80, 23)
        Me.BtnClose.TabIndex = 12
        Me.BtnClose.Text = "Close"
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'AddImagesDialog
        '
        Me.AddImagesDialog.Multiselect = True
        Me.AddImagesDialog.RestoreDirectory = True
        Me.AddImagesDialog.Title = "Add..."
        '
        'FrmBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MediumVioletRed
        Me.CancelButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(422, 320)
        Me.Controls.Add(Me.PicturesLabel)
        Me.Controls.Add(Me.FileList)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnRemove)
        Me.Controls.Add(Me.FilterLabel)
        Me.Controls.Add(Me.FilterDropDown)
        Me.Controls.Add(Me.FolderLabel)
        Me.Controls.Add(Me.OutputFolderTB)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnStart)
        Me.Controls.Add(Me.BtnClose)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBatch"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Batch"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicturesLabel As System.Windows.Forms.Label
    Friend WithEvents FileList As System.Windows.Forms.ListBox
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents FilterLabel As System.Windows.Forms.Label
    Friend WithEvents FilterDropDown As System.Windows.Forms.ComboBox
    Friend WithEvents FolderLabel As System.Windows.Forms.Label
    Friend WithEvents OutputFolderTB As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnStart As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents AddImagesDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OutputFolderDialog As System.Windows.Forms.FolderBrowserDialog
End Class
