' Blurs the main form's current image and shows a live preview. On load the image is copied, and a
' large image is shrunk so that each trackbar change re-renders quickly. RefreshImage pushes each
' blurred bitmap into the main form's image file and preview. OK re-renders the blur at full
' resolution from the original and passes it to SetImage. Closing any other way puts the original
' back through the VisibleChanged handler, which is gated by _Reverse.
Imports System.Windows.Media.Imaging

Public Class FrmBlur
    ''' <summary>
    ''' OriginalBMP keeps the full-size copy. UneditedBMP is the blur input: the shrunk preview
    ''' until OK, then a full-size clone. EditedBMP holds the latest blur output.
    ''' </summary>
    Dim OriginalBMP, UneditedBMP, EditedBMP As Bitmap
    Dim IsUneditedSet As Boolean = False
    ''' <summary>
    ''' While this is True, hiding the form puts OriginalBMP back into the main form; only OK clears
    ''' it.
    ''' </summary>
    Dim _Reverse As Boolean = True
    Const MaxSize As Integer = 400

    Private Sub FrmBlur_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Kept False while the trackbar is reset, so RefreshImage only updates the OK button and
        ' renders nothing before the bitmaps exist.
        IsUneditedSet = False
        BtnReset_Click(Nothing, Nothing)
        ' Called directly because setting the trackbar to the value it already has raises no
        ' ValueChanged, which would leave the text box out of step.
        BlurTrackBar_ValueChanged(Nothing, Nothing)
        OriginalBMP = New Bitmap(FrmMain._ImageFile._Bitmap)
        ' 160000 is MaxSize squared. Shrinking keeps the aspect ratio and puts the longer side at
        ' MaxSize: an 800 x 600 image has 480000 pixels, so it becomes 400 x 300.
        If OriginalBMP.Width * OriginalBMP.Height > 160000 Then
            If OriginalBMP.Width > OriginalBMP.Height Then
                UneditedBMP = New Bitmap(OriginalBMP, New Size(MaxSize, MaxSize * OriginalBMP.Height / OriginalBMP.Width))
            Else
                UneditedBMP = New Bitmap(OriginalBMP, New Size(MaxSize * OriginalBMP.Width / OriginalBMP.Height, MaxSize))
            End If
        Else
            UneditedBMP = New Bitmap(OriginalBMP)
        End If
        IsUneditedSet = True
        _Reverse = True
    End Sub

    Private Sub BtnReset_Click(sender As Object, e As EventArgs) Handles BtnReset.Click
        BlurTrackBar.Value = 1
    End Sub

    Private Sub BlurLabel_RightClick(sender As Object, e As MouseEventArgs) Handles BlurLabel.Click
        If e.Button = Windows.Forms.MouseButtons.Right Then
            BlurTrackBar.Value = BlurTrackBar.Minimum
        End If
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        If IsUneditedSet Then
            ' With the full-size clone as input, RefreshImage blurs at full resolution, where the
            ' radius ratio is 1.
            UneditedBMP = OriginalBMP.Clone
            RefreshImage()
            FrmMain._ImageFile._BMP = OriginalBMP
            FrmMain._ImageFile.SetImage(EditedBMP)
            ' Cleared so that the VisibleChanged handler raised by Close does not restore the
            ' original.
            _Reverse = False
        End If
        Close()
    End Sub

    Private Sub BlurTrackBar_ValueChanged(sender As Object, e As EventArgs) Handles BlurTrackBar.ValueChanged
        BlurRadiusTB.Text = BlurTrackBar.Value.ToString
        RefreshImage()
    End Sub

    Private Sub FrmBlur_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' This is the cancel path: closing without OK leaves _Reverse True, which undoes the
        ' preview.
        If Not Me.Visible And _Reverse And IsUneditedSet Then
            FrmMain._ImageFile._BMP = OriginalBMP
            FrmMain._ImageFile.ImagePreview.Image = OriginalBMP
        End If
        FrmMain.Refresh()
    End Sub

    Private Sub RefreshImage()
        ' A value of 1 is the reset value, so OK stays disabled until a stronger blur is chosen.
        BtnOK.Enabled = IsUneditedSet And BlurTrackBar.Value > 1
        If IsUneditedSet Then
            Try
                Cursor = Cursors.WaitCursor
                EditedBMP = New Bitmap(UneditedBMP.Width, UneditedBMP.Height)
                Dim ImageWithEffect As New BitmapImage
                ' The bitmap goes through PNG into a WPF BitmapImage, because BlurEffect applies
                ' only to WPF visuals.
                Using MS As New System.IO.MemoryStream
                    UneditedBMP.Save(MS, Imaging.ImageFormat.Png)
                    MS.Position = 0

                    ImageWithEffect.BeginInit()
                    ImageWithEffect.StreamSource = MS
                    ImageWithEffect.EndInit()

                    Dim MyImageControl As New System.Windows.Controls.Image
                    Dim MyBlurEffect As New System.Windows.Media.Effects.BlurEffect

                    ' Scales the radius to the preview size so the preview matches the full-size
                    ' result. With a 600-pixel-tall original shown at 300 pixels, trackbar value
                    ' 10 gives radius 5.
                    MyBlurEffect.Radius = (BlurTrackBar.Value * EditedBMP.Height) / OriginalBMP.Height
                    MyImageControl.Effect = MyBlurEffect
                    MyImageControl.Source = ImageWithEffect

                    ' creates an image source with the actual effect applied
                    ' begin of necessary part
                    Dim size As New System.Windows.Size(UneditedBMP.Width, UneditedBMP.Height)
                    ' Without measure and arrange, the control has no layout size and renders
                    ' nothing into the target.
                    MyImageControl.Measure(size)

                    Dim Rect As New System.Windows.Rect(size)
                    MyImageControl.Arrange(Rect)
                    Dim pngImage As PngBitmapEncoder = New PngBitmapEncoder
                    Dim rtb As RenderTargetBitmap = _
                      New RenderTargetBitmap( _
                        UneditedBMP.Width, _
                        UneditedBMP.Height, _
                        96, _
                        96, _
                        System.Windows.Media.PixelFormats.Pbgra32)
                    rtb.Render(MyImageControl)
                    pngImage.Frames.Add(BitmapFrame.Create(rtb))
                    ' end of necessary part

                    ' apply to the Bitmap
                    Using newImageStream As New System.IO.MemoryStream()
                        pngImage.Save(newImageStream)
                        Using newBitmap = New System.Drawing.Bitmap(newImageStream)
                            ' draw the final Bitmap
                            Using g = Graphics.FromImage(EditedBMP)
                                g.Clear(Color.Transparent)
                                ' Drawn unscaled at the origin because the render target already
                                ' has the bitmap's exact pixel size.
                                g.DrawImageUnscaled(newBitmap, New Point(0, 0))

                            End Using
                        End Using
                    End Using
                End Using
                FrmMain._ImageFile._BMP = EditedBMP
                FrmMain._ImageFile.ImagePreview.Image = EditedBMP
                FrmMain._ImageFile.Refresh()
            Catch ex As Exception
                ' Restores the normal cursor before rethrowing, so a failed render does not leave
                ' the wait cursor showing.
                Cursor = Cursors.Arrow
                Throw
            End Try
        End If
        Cursor = Cursors.Arrow
    End Sub

    Private Sub BlurRadiusTB_GotFocus(sender As Object, e As EventArgs) Handles BlurRadiusTB.GotFocus
        ' Enter applies the typed radius while the text box has focus, and confirms the dialog
        ' while the trackbar has focus.
        AcceptButton = ApplyBlur
    End Sub
    Private Sub BlurTrackBar_GotFocus(sender As Object, e As EventArgs) Handles BlurTrackBar.GotFocus
        AcceptButton = BtnOK
    End Sub
    Private Sub BlurRadiusTB_TextChanged(sender As Object, e As EventArgs) Handles BlurRadiusTB.TextChanged
        ' AndAlso short-circuits, so CInt runs only after IsNumeric has passed. The button is
        ' enabled only for an in-range value that differs from the current one.
        ApplyBlur.Enabled = IsNumeric(BlurRadiusTB.Text) AndAlso Not BlurTrackBar.Value = CInt(BlurRadiusTB.Text) AndAlso CInt(BlurRadiusTB.Text) >= BlurTrackBar.Minimum AndAlso CInt(BlurRadiusTB.Text) <= BlurTrackBar.Maximum
    End Sub
    Private Sub ApplyBlur_Click(sender As Object, e As EventArgs) Handles ApplyBlur.Click
        If IsNumeric(BlurRadiusTB.Text) Then
            If Not BlurTrackBar.Value.ToString = CInt(BlurRadiusTB.Text) AndAlso CInt(BlurRadiusTB.Text) >= BlurTrackBar.Minimum AndAlso CInt(BlurRadiusTB.Text) <= BlurTrackBar.Maximum Then
                BlurTrackBar.Value = CInt(BlurRadiusTB.Text)
            End If
        End If
        ' Re-checks the button state after the trackbar may have moved; once the text equals the
        ' trackbar value, the button is disabled.
        BlurRadiusTB_TextChanged(Nothing, Nothing)
    End Sub
    Private Sub N_KeyPress(sender As Control, e As System.Windows.Forms.KeyPressEventArgs) Handles BlurRadiusTB.KeyPress
        ' Only backspace (code 8) and the digits 0 to 9 (codes 48 to 57) get through; every other
        ' typed character is swallowed.
        If (Not Asc(e.KeyChar) = 8) AndAlso (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            e.Handled = True
        End If
    End Sub

End Class
