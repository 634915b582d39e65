<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImageAdjustments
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
        Me.AdjustmentsGroupBox = New System.Windows.Forms.GroupBox()
        Me.ApplyContrast = New System.Windows.Forms.Button()
        Me.ContrastTB = New System.Windows.Forms.TextBox()
        Me.ApplyBrightness = New System.Windows.Forms.Button()
        Me.BrightnessTB = New System.Windows.Forms.TextBox()
        Me.ContrastTrackBar = New System.Windows.Forms.TrackBar()
        Me.ContrastLabel = New System.Windows.Forms.Label()
        Me.BrightnessTrackBar = New System.Windows.Forms.TrackBar()
        Me.BrightnessLabel = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.AdjustmentsGroupBox.SuspendLayout()
        CType(Me.ContrastTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrightnessTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AdjustmentsGroupBox
        '
        Me.AdjustmentsGroupBox.Controls.Add(Me.ApplyContrast)
        Me.AdjustmentsGroupBox.Controls.Add(Me.ContrastTB)
        Me.AdjustmentsGroupBox.Controls.Add(Me.ApplyBrightness)
        Me.AdjustmentsGroupBox.Controls.Add(Me.BrightnessTB)
        Me.AdjustmentsGroupBox.Controls.Add(Me.ContrastTrackBar)
        Me.AdjustmentsGroupBox.Controls.Add(Me.ContrastLabel)
        Me.AdjustmentsGroupBox.Controls.Add(Me.BrightnessTrackBar)
        Me.AdjustmentsGroupBox.Controls.Add(Me.BrightnessLabel)
        Me.AdjustmentsGroupBox.ForeColor = System.Drawing.Color.White
        Me.AdjustmentsGroupBox.Location = New System.Drawing.Point(11, 11)
        Me.AdjustmentsGroupBox.Name = "AdjustmentsGroupBox"
        Me.AdjustmentsGroupBox.Size = New System.Drawing.Size(382, 189)
        Me.AdjustmentsGroupBox.TabIndex = 5
        Me.AdjustmentsGroupBox.TabStop = False
        Me.AdjustmentsGroupBox.Text = "Brightness/Contrast"
        '
        'ApplyContrast
        '
        Me.ApplyContrast.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.ApplyContrast.Enabled = False
        Me.ApplyContrast.ForeColor = System.Drawing.Color.White
        Me.ApplyContrast.Location = New System.Drawing.Point(128, 105)
        Me.ApplyContrast.Name = "ApplyContrast"
        Me.ApplyContrast.Size = New System.Drawing.Size(57, 22)
        Me.ApplyContrast.TabIndex = 9
        Me.ApplyContrast.Text = "Apply"
        Me.ApplyContrast.UseVisualStyleBackColor = False
        '
        'ContrastTB
        '
        Me.ContrastTB.BackColor = System.Drawing.Color.MediumVioletRed
        Me.ContrastTB.ForeColor = System.Drawing.Color.White
        Me.ContrastTB.Location = New System.Drawing.Point(73, 106)
        Me.ContrastTB.MaxLength = 4
        Me.ContrastTB.Name = "ContrastTB"
        Me.ContrastTB.Size = New System.Drawing.Size(49, 20)
        Me.ContrastTB.TabIndex = 8
        '
        'ApplyBrightness
        '
        Me.ApplyBrightness.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.ApplyBrightness.Enabled = False
        Me.ApplyBrightness.ForeColor = System.Drawing.Color.White
        Me.ApplyBrightness.Location = New System.Drawing.Point(128, 24)
        Me.ApplyBrightness.Name = "ApplyBrightness"
        Me.ApplyBrightness.Size = New System.Drawing.Size(57, 22)
        Me.ApplyBrightness.TabIndex = 7
        Me.ApplyBrightness.Text = "Apply"
        Me.ApplyBrightness.UseVisualStyleBackColor = False
        '
        'BrightnessTB
        '
        Me.BrightnessTB.BackColor = System.Drawing.Color.MediumVioletRed
        Me.BrightnessTB.ForeColor = System.Drawing.Color.White
        Me.BrightnessTB.Location = New System.Drawing.Point(73, 25)
        Me.BrightnessTB.MaxLength = 4
        Me.BrightnessTB.Name = "BrightnessTB"
        Me.BrightnessTB.Size = New System.Drawing.Size(49, 20)
        Me.BrightnessTB.TabIndex = 6
        '
        'ContrastTrackBar
        '
        Me.ContrastTrackBar.BackColor = System.Drawing.Color.MediumVioletRed
        Me.ContrastTrackBar.Location = New System.Drawing.Point(26, 130)
        Me.ContrastTrackBar.Maximum = 100
        Me.ContrastTrackBar.Minimum = -100
        Me.ContrastTrackBar.Name = "ContrastTrackBar"
        Me.ContrastTrackBar.Size = New System.Drawing.Size(332, 45)
        Me.ContrastTrackBar.TabIndex = 3
        Me.ContrastTrackBar.TickFrequency = 10
        Me.ContrastTrackBar.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'ContrastLabel
        '
        Me.ContrastLabel.AutoSize = True
        Me.ContrastLabel.Location = New System.Drawing.Point(12, 109)
        Me.ContrastLabel.Name = "ContrastLabel"
        Me.ContrastLabel.Size = New System.Drawing.Size(46, 13)
        Me.ContrastLabel.TabIndex = 2
        Me.ContrastLabel.Text = "Contrast"
        '
        'BrightnessTrackBar
        '
        Me.BrightnessTrackBar.BackColor = System.Drawing.Color.MediumVioletRed
        Me.BrightnessTrackBar.Location = New System.Drawing.Point(26, 50)
        Me.BrightnessTrackBar.Maximum = 100
        Me.BrightnessTrackBar.Minimum = -100
        Me.BrightnessTrackBar.Name = "BrightnessTrackBar"
        Me.BrightnessTrackBar.Size = New System.Drawing.Size(332, 45)
        Me.BrightnessTrackBar.TabIndex = 1
        Me.BrightnessTrackBar.TickFrequency = 10
        Me.BrightnessTrackBar.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'BrightnessLabel
        '
        Me.BrightnessLabel.AutoSize = True
        Me.BrightnessLabel.Location = New System.Drawing.Point(12, 30)
        Me.BrightnessLabel.Name = "BrightnessLabel"
        Me.BrightnessLabel.Size = New System.Drawing.Size(56, 13)
        Me.BrightnessLabel.TabIndex = 0
        Me.BrightnessLabel.Text = "Brightness"
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.ForeColor = System.Drawing.Color.White
        Me.BtnCancel.Location = New System.Drawing.Point(323, 206)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(70, 24)
        Me.BtnCancel.TabIndex = 9
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnOK.ForeColor = System.Drawing.Color.White
        Me.BtnOK.Location = New System.Drawing.Point(249, 206)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(70, 24)
        Me.BtnOK.TabIndex = 8
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'BtnReset
        '
        Me.BtnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnReset.ForeColor = System.Drawing.Color.White
        Me.BtnReset.Location = New System.Drawing.Point(11, 206)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(70, 24)
        Me.BtnReset.TabIndex = 7
        Me.BtnReset.Text = "Reset"
        Me.BtnReset.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.MediumVioletRed
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.BtnCancel)
        Me.Panel1.Controls.Add(Me.AdjustmentsGroupBox)
        Me.Panel1.Controls.Add(Me.BtnOK)
        Me.Panel1.Controls.Add(Me.BtnReset)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(406, 245)
        Me.Panel1.TabIndex = 12
        '
        'FrmImageAdjustments
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(406, 245)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImageAdjustments"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Image Adjustments (Brightness/Contrast)"
        Me.AdjustmentsGroupBox.ResumeLayout(False)
        Me.AdjustmentsGroupBox.PerformLayout()
        CType(Me.ContrastTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrightnessTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents AdjustmentsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ContrastTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents ContrastLabel As System.Windows.Forms.Label
    Friend WithEvents BrightnessTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents BrightnessLabel As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnReset As System.Windows.Forms.Button
    Friend WithEvents ApplyContrast As System.Windows.Forms.Button
    Friend WithEvents ContrastTB As System.Windows.Forms.TextBox
    Friend WithEvents ApplyBrightness As System.Windows.Forms.Button
    Friend WithEvents BrightnessTB As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
