<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBlur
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
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ApplyBlur = New System.Windows.Forms.Button()
        Me.BlurRadiusTB = New System.Windows.Forms.TextBox()
        Me.BlurTrackBar = New System.Windows.Forms.TrackBar()
        Me.BlurLabel = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.BlurTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(273, 128)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(70, 24)
        Me.BtnCancel.TabIndex = 14
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnOK.Location = New System.Drawing.Point(197, 128)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(70, 24)
        Me.BtnOK.TabIndex = 13
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'BtnReset
        '
        Me.BtnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnReset.Location = New System.Drawing.Point(11, 128)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(70, 24)
        Me.BtnReset.TabIndex = 12
        Me.BtnReset.Text = "Reset"
        Me.BtnReset.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ApplyBlur)
        Me.GroupBox1.Controls.Add(Me.BlurRadiusTB)
        Me.GroupBox1.Controls.Add(Me.BlurTrackBar)
        Me.GroupBox1.Controls.Add(Me.BlurLabel)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(11, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(332, 107)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Blur"
        '
        'ApplyBlur
        '
        Me.ApplyBlur.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.ApplyBlur.Enabled = False
        Me.ApplyBlur.Location = New System.Drawing.Point(134, 21)
        Me.ApplyBlur.Name = "ApplyBlur"
        Me.ApplyBlur.Size = New System.Drawing.Size(57, 22)
        Me.ApplyBlur.TabIndex = 3
        Me.ApplyBlur.Text = "Apply"
        Me.ApplyBlur.UseVisualStyleBackColor = False
        '
        'BlurRadiusTB
        '
        Me.BlurRadiusTB.BackColor = System.Drawing.Color.MediumVioletRed
        Me.BlurRadiusTB.ForeColor = System.Drawing.Color.White
        Me.BlurRadiusTB.Location = New System.Drawing.Point(79, 23)
        Me.BlurRadiusTB.MaxLength = 2
        Me.BlurRadiusTB.Name = "BlurRadiusTB"
        Me.BlurRadiusTB.Size = New System.Drawing.Size(49, 20)
        Me.BlurRadiusTB.TabIndex = 2
        '
        'BlurTrackBar
        '
        Me.BlurTrackBar.BackColor = System.Drawing.Color.MediumVioletRed
        Me.BlurTrackBar.Location = New System.Drawing.Point(26, 52)
        Me.BlurTrackBar.Maximum = 99
        Me.BlurTrackBar.Minimum = 1
        Me.BlurTrackBar.Name = "BlurTrackBar"
        Me.BlurTrackBar.Size = New System.Drawing.Size(288, 45)
        Me.BlurTrackBar.TabIndex = 1
        Me.BlurTrackBar.TickFrequency = 7
        Me.BlurTrackBar.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.BlurTrackBar.Value = 1
        '
        'BlurLabel
        '
        Me.BlurLabel.AutoSize = True
        Me.BlurLabel.Location = New System.Drawing.Point(12, 26)
        Me.BlurLabel.Name = "BlurLabel"
        Me.BlurLabel.Size = New System.Drawing.Size(61, 13)
        Me.BlurLabel.TabIndex = 0
        Me.BlurLabel.Text = "Blur Radius"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.MediumVioletRed
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.BtnCancel)
        Me.Panel1.Controls.Add(Me.BtnReset)
        Me.Panel1.Controls.Add(Me.BtnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(356, 165)
        Me.Panel1.TabIndex = 15
        '
        'FrmBlur
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(356, 165)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBlur"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Blur"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.BlurTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BlurTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents BlurLabel As System.Windows.Forms.Label
    Friend WithEvents BlurRadiusTB As System.Windows.Forms.TextBox
    Friend WithEvents ApplyBlur As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
