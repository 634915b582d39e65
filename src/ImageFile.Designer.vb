<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageFile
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
        Me.WindowPanel = New System.Windows.Forms.Panel()
        Me._CropPreviewHost = New System.Windows.Forms.Integration.ElementHost()
        Me._CropPreview = New DALNOFEN.CropPreview()
        Me.ImagePreview = New System.Windows.Forms.PictureBox()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.WindowPanel.SuspendLayout()
        CType(Me.ImagePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'WindowPanel
        '
        Me.WindowPanel.Controls.Add(Me._CropPreviewHost)
        Me.WindowPanel.Controls.Add(Me.ImagePreview)
        Me.WindowPanel.Location = New System.Drawing.Point(150, 54)
        Me.WindowPanel.Name = "WindowPanel"
        Me.WindowPanel.Size = New System.Drawing.Size(214, 160)
        Me.WindowPanel.TabIndex = 1
        Me.WindowPanel.Visible = False
        '
        '_CropPreviewHost
        '
        Me._CropPreviewHost.Location = New System.Drawing.Point(0, 0)
        Me._CropPreviewHost.Name = "_CropPreviewHost"
        Me._CropPreviewHost.Size = New System.Drawing.Size(68, 73)
        Me._CropPreviewHost.TabIndex = 1
        Me._CropPreviewHost.Visible = False
        Me._CropPreviewHost.Child = Me._CropPreview
        '
        'ImagePreview
        '
        Me.ImagePreview.BackColor = System.Drawing.Color.White
        Me.ImagePreview.Location = New System.Drawing.Point(74, 46)
        Me.ImagePreview.Name = "ImagePreview"
        Me.ImagePreview.Size = New System.Drawing.Size(62, 73)
        Me.ImagePreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImagePreview.TabIndex = 0
        Me.ImagePreview.TabStop = False
        '
        'MainPanel
        '
        Me.MainPanel.BackColor = System.Drawing.Color.White
        Me.MainPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MainPanel.Controls.Add(Me.WindowPanel)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(560, 342)
        Me.MainPanel.TabIndex = 2
        '
        'ImageFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MainPanel)
        Me.Name = "ImageFile"
        Me.Size = New System.Drawing.Size(560, 342)
        Me.WindowPanel.ResumeLayout(False)
        CType(Me.ImagePreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WindowPanel As Panel
    Friend WithEvents MainPanel As Panel
    Friend WithEvents ImagePreview As PictureBox
    Friend WithEvents _CropPreviewHost As System.Windows.Forms.Integration.ElementHost
    Friend _CropPreview As CropPreview
End Class
