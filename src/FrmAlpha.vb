' Previews an opacity change to the main form's current image, then either commits it or puts the
' original back. On load the source bitmap is copied and, when it has more than 160000 pixels,
' shrunk so its longer side is 400. Each slider change redraws that copy through an alpha-scaling
' colour matrix and pushes the result into the main form's image file. OK re-renders at full size
' and hands the result over; hiding the form otherwise restores the original while _Reverse stays
' True.
Imports System.Drawing
Imports System.Drawing.Imaging
Public Class FrmAlpha
    Dim OriginalBMP, UneditedBMP, EditedBMP As Bitmap
    Dim IsUneditedSet As Boolean = False
    Dim _Reverse As Boolean = True
    Const MaxSize As Integer = 400
#Region "Form Procedures"
    Private Sub FrmAlpha_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        IsUneditedSet = False
        OriginalBMP = New Bitmap(FrmMain._ImageFile._Bitmap)

        ' 160000 is MaxSize squared; a 1000x500 image becomes 400x200, since 400*500/1000 is 200.
        If (OriginalBMP.Width * OriginalBMP.Height) > 160000 Then
            If OriginalBMP.Width > OriginalBMP.Height Then
                UneditedBMP = New Bitmap(OriginalBMP, New Size(MaxSize, MaxSize * OriginalBMP.Height / OriginalBMP.Width))
            Else
                UneditedBMP = New Bitmap(OriginalBMP, New Size(MaxSize * OriginalBMP.Width / OriginalBMP.Height, MaxSize))
            End If
        Else
            UneditedBMP = New Bitmap(OriginalBMP)
        End If
        ' Both calls run while IsUneditedSet is False, so they only sync the text box and disable
        ' OK, and no preview is drawn yet.
        BtnReset_Click(Nothing, Nothing)
        AlphaTrackBar_ValueChanged(Nothing, Nothing)
        IsUneditedSet = True
        _Reverse = True
    End Sub
    Private Sub BtnReset_Click(sender As System.Object, e As System.EventArgs) Handles BtnReset.Click
        AlphaTrackBar.Value = 100
    End Sub
    Private Sub AlphaLabel_RightClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles AlphaLabel.Click
        ' Right-clicking the label resets to fully opaque.
        If e.Button = Windows.Forms.MouseButtons.Right Then AlphaTrackBar.Value = 100
    End Sub
    Private Sub BtnOK_Click(sender As System.Object, e As System.EventArgs) Handles BtnOK.Click
        If IsUneditedSet Then
            ' Rendering from the full-size copy gives EditedBMP the original resolution with the
            ' current alpha.
            UneditedBMP = OriginalBMP.Clone
            RefreshImage()

            ' _BMP is set to the original before SetImage receives the edited bitmap.
            FrmMain._ImageFile._BMP = OriginalBMP.Clone
            FrmMain._ImageFile.SetImage(EditedBMP)

            ' Clearing _Reverse stops the VisibleChanged handler from undoing the commit.
            _Reverse = False
        End If
        Me.Close()
    End Sub
    Private Sub AlphaTrackBar_ValueChanged(sender As Object, e As System.EventArgs) Handles AlphaTrackBar.ValueChanged
        AlphaTB.Text = AlphaTrackBar.Value.ToString
        RefreshImage()
    End Sub
    Private Sub FrmAlpha_VisibleChanged(sender As Object, e As System.EventArgs) Handles MyBase.VisibleChanged
        ' When the form hides uncommitted after loading, both the stored bitmap and the preview go
        ' back to the original.
        If Not Me.Visible And _Reverse And IsUneditedSet Then
            FrmMain._ImageFile._BMP = OriginalBMP.Clone
            FrmMain._ImageFile.ImagePreview.Image = OriginalBMP.Clone
        End If
        FrmMain.Refresh()
    End Sub
#End Region
#Region "Image Processing"
    Private Sub RefreshImage()
        ' OK is enabled only when the value is below 100, where opacity actually changes.
        BtnOK.Enabled = IsUneditedSet And AlphaTrackBar.Value < 100
        If IsUneditedSet Then
            EditedBMP = New Bitmap(UneditedBMP.Width, UneditedBMP.Height)
            Dim g As Graphics = Graphics.FromImage(EditedBMP)
            g.Clear(Color.Transparent)

            ' Colour rows stay identity while alpha is multiplied by Value/100; at 40 an alpha of
            ' 255 becomes 102.
            Dim colorMatrix As ColorMatrix = New ColorMatrix(New Single()() _
                {New Single() {1, 0, 0, 0, 0},
                New Single() {0, 1, 0, 0, 0},
                New Single() {0, 0, 1, 0, 0},
                New Single() {0, 0, 0, CSng(AlphaTrackBar.Value / 100), 0},
                New Single() {0, 0, 0, 0, 1}})
            Dim ImgAtt As ImageAttributes = New ImageAttributes
            ImgAtt.SetColorMatrix(colorMatrix)
            g.DrawImage(UneditedBMP, New Rectangle(0, 0, UneditedBMP.Width, UneditedBMP.Height),
                        0, 0, UneditedBMP.Width, UneditedBMP.Height,
                        GraphicsUnit.Pixel, ImgAtt)

            FrmMain._ImageFile._BMP = EditedBMP
            FrmMain._ImageFile.ImagePreview.Image = EditedBMP
            FrmMain._ImageFile.Refresh()
            g.Dispose()
            ImgAtt.Dispose()
        End If
    End Sub
#End Region
#Region "Alpha TB Procedures"
    Private Sub AlphaTB_GotFocus(sender As System.Object, e As System.EventArgs) Handles AlphaTB.GotFocus
        ' Enter in the text box applies the typed value, while on the slider it confirms with OK.
        Me.AcceptButton = ApplyAlpha
    End Sub
    Private Sub AlphaTrackBar_GotFocus(sender As System.Object, e As System.EventArgs) Handles AlphaTrackBar.GotFocus
        Me.AcceptButton = BtnOK
    End Sub
    Private Sub AlphaTB_TextChanged(sender As System.Object, e As System.EventArgs) Handles AlphaTB.TextChanged
        ' AndAlso keeps CInt from running on non-numeric text; Apply enables only for an in-range
        ' value that differs from the slider.
        ApplyAlpha.Enabled = (IsNumeric(AlphaTB.Text) AndAlso AlphaTrackBar.Value <> CInt(AlphaTB.Text) AndAlso
                          CInt(AlphaTB.Text) >= AlphaTrackBar.Minimum AndAlso CInt(AlphaTB.Text) <= AlphaTrackBar.Maximum)
    End Sub
    Private Sub ApplyAlpha_Click(sender As System.Object, e As System.EventArgs) Handles ApplyAlpha.Click
        If IsNumeric(AlphaTB.Text) Then
            If AlphaTrackBar.Value.ToString <> CInt(AlphaTB.Text) AndAlso
            CInt(AlphaTB.Text) >= AlphaTrackBar.Minimum AndAlso CInt(AlphaTB.Text) <= AlphaTrackBar.Maximum Then
                AlphaTrackBar.Value = CInt(AlphaTB.Text)
            End If
        End If
        ' Rechecking disables Apply once the slider matches the text.
        AlphaTB_TextChanged(Nothing, Nothing)
    End Sub
    Private Sub N_KeyPress(ByVal sender As Control, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AlphaTB.KeyPress
        ' Backspace, minus and digits 0-9 pass; all other keys are swallowed.
        If Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 45 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub
#End Region
End Class
