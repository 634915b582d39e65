<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAlpha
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
        Me.ApplyAlpha = New System.Windows.Forms.Button()
        Me.AlphaTB = New System.Windows.Forms.TextBox()
        Me.AlphaTrackBar = New System.Windows.Forms.TrackBar()
        Me.AlphaLabel = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.AlphaTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnCancel.FlatAppearance.BorderSize = 2
        Me.BtnCancel.ForeColor = System.Drawing.Color.White
        Me.BtnCancel.Location = New System.Drawing.Point(272, 128)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(70, 24)
        Me.BtnCancel.TabIndex = 10
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnOK.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnOK.FlatAppearance.BorderSize = 2
        Me.BtnOK.ForeColor = System.Drawing.Color.White
        Me.BtnOK.Location = New System.Drawing.Point(198, 128)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(70, 24)
        Me.BtnOK.TabIndex = 9
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'BtnReset
        '
        Me.BtnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.BtnReset.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReset.FlatAppearance.BorderSize = 2
        Me.BtnReset.ForeColor = System.Drawing.Color.White
        Me.BtnReset.Location = New System.Drawing.Point(10, 128)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(70, 24)
        Me.BtnReset.TabIndex = 8
        Me.BtnReset.Text = "Reset"
        Me.BtnReset.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ApplyAlpha)
        Me.GroupBox1.Controls.Add(Me.AlphaTB)
        Me.GroupBox1.Controls.Add(Me.AlphaTrackBar)
        Me.GroupBox1.Controls.Add(Me.AlphaLabel)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(10, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(332, 106)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Alpha"
        '
        'ApplyAlpha
        '
        Me.ApplyAlpha.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.ApplyAlpha.Enabled = False
        Me.ApplyAlpha.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.ApplyAlpha.FlatAppearance.BorderSize = 2
        Me.ApplyAlpha.ForeColor = System.Drawing.Color.White
        Me.ApplyAlpha.Location = New System.Drawing.Point(107, 22)
        Me.ApplyAlpha.Name = "ApplyAlpha"
        Me.ApplyAlpha.Size = New System.Drawing.Size(57, 22)
        Me.ApplyAlpha.TabIndex = 9
        Me.ApplyAlpha.Text = "Apply"
        Me.ApplyAlpha.UseVisualStyleBackColor = False
        '
        'AlphaTB
        '
        Me.AlphaTB.BackColor = System.Drawing.Color.DarkViolet
        Me.AlphaTB.ForeColor = System.Drawing.Color.White
        Me.AlphaTB.Location = New System.Drawing.Point(52, 24)
        Me.AlphaTB.MaxLength = 3
        Me.AlphaTB.Name = "AlphaTB"
        Me.AlphaTB.Size = New System.Drawing.Size(49, 20)
        Me.AlphaTB.TabIndex = 8
        '
        'AlphaTrackBar
        '
        Me.AlphaTrackBar.BackColor = System.Drawing.Color.DarkViolet
        Me.AlphaTrackBar.Location = New System.Drawing.Point(26, 53)
        Me.AlphaTrackBar.Maximum = 100
        Me.AlphaTrackBar.Name = "AlphaTrackBar"
        Me.AlphaTrackBar.Size = New System.Drawing.Size(288, 45)
        Me.AlphaTrackBar.TabIndex = 1
        Me.AlphaTrackBar.TickFrequency = 20
        Me.AlphaTrackBar.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.AlphaTrackBar.Value = 100
        '
        'AlphaLabel
        '
        Me.AlphaLabel.AutoSize = True
        Me.AlphaLabel.Location = New System.Drawing.Point(12, 27)
        Me.AlphaLabel.Name = "AlphaLabel"
        Me.AlphaLabel.Size = New System.Drawing.Size(34, 13)
        Me.AlphaLabel.TabIndex = 0
        Me.AlphaLabel.Text = "Alpha"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkViolet
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.BtnCancel)
        Me.Panel1.Controls.Add(Me.BtnReset)
        Me.Panel1.Controls.Add(Me.BtnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(356, 163)
        Me.Panel1.TabIndex = 11
        '
        'FrmAlpha
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.RoyalBlue
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(356, 163)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAlpha"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Alpha"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.AlphaTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AlphaTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents AlphaLabel As System.Windows.Forms.Label
    Friend WithEvents ApplyAlpha As System.Windows.Forms.Button
    Friend WithEvents AlphaTB As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
