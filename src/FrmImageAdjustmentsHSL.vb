' A dialog that shifts the hue, saturation and lightness of the main window's image and previews
' the result live. On load it copies the main bitmap and, for images over 160000 pixels, scales a
' preview copy so the longer side is 400. Every trackbar change goes through RefreshImage, which
' converts each pixel of UneditedBMP to HSL, adds the offsets, converts back, and puts the result
' into FrmMain._ImageFile. OK swaps the full-size original in as the source and renders once more
' before handing the result over. Hiding the form without OK puts the original back.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Public Class FrmImageAdjustmentsHSL

    ''' <summary>
    ''' OriginalBMP is the full-size copy taken at load. UneditedBMP is the source RefreshImage
    ''' reads: the preview copy, or a full-size clone after OK. EditedBMP holds the latest output.
    ''' </summary>
    Dim OriginalBMP, UneditedBMP, EditedBMP As Bitmap
    ''' <summary>
    ''' While False, RefreshImage only updates the OK button and returns, so trackbars can be
    ''' changed without rendering.
    ''' </summary>
    Dim IsUneditedSet As Boolean = False
    ''' <summary>
    ''' Stays True until OK succeeds; VisibleChanged reads it to decide whether to restore the
    ''' original image when the form hides.
    ''' </summary>
    Dim _Reverse As Boolean = True
    Const MaxSize As Integer = 400
    ''' <summary>
    ''' Reciprocals of 60 and 255, so the pixel loop multiplies instead of dividing.
    ''' </summary>
    Const _Con60 As Double = 1 / 60, _Con255 As Double = 1 / 255

    Private Sub FrmImageAdjustmentsHSL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IsUneditedSet = False
        OriginalBMP = New Bitmap(FrmMain._ImageFile._Bitmap)
        ' 160000 is 400 squared. For example, a 1600x900 image becomes a 400x225 preview
        ' (400*900/1600), keeping the aspect ratio.
        If (OriginalBMP.Width * OriginalBMP.Height) > 160000 Then
            If OriginalBMP.Width > OriginalBMP.Height Then
                UneditedBMP = New Bitmap(OriginalBMP, New Size(MaxSize, CInt(MaxSize * OriginalBMP.Height / OriginalBMP.Width)))
            Else
                UneditedBMP = New Bitmap(OriginalBMP, New Size(CInt(MaxSize * OriginalBMP.Width / OriginalBMP.Height), MaxSize))
            End If
        Else
            UneditedBMP = New Bitmap(OriginalBMP)
        End If

        ' Hue and saturation are cleared while the flag is False, then the flag is set True before
        ' luminance, so only a luminance change can fire a render.
        BtnReset_Click(Nothing, Nothing)
        ' Calling the handlers directly fills the text boxes and renders even when the trackbars
        ' were already 0, since ValueChanged only fires on a change.
        HueTrackBar_ValueChanged(Nothing, Nothing)
        SaturationTrackBar_ValueChanged(Nothing, Nothing)
        LuminanceTrackBar_ValueChanged(Nothing, Nothing)
        IsUneditedSet = True
        _Reverse = True
    End Sub

    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click
        IsUneditedSet = False
        HueTrackBar.Value = 0
        SaturationTrackBar.Value = 0
        IsUneditedSet = True
        LuminanceTrackBar.Value = 0
    End Sub

    Private Sub HueLabel_RightClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HueLabel.Click
        ' Setting the value fires ValueChanged, which rewrites the text box and renders again.
        If e.Button = Windows.Forms.MouseButtons.Right Then HueTrackBar.Value = 0
    End Sub

    Private Sub SaturationLabel_RightClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SaturationLabel.Click
        If e.Button = Windows.Forms.MouseButtons.Right Then SaturationTrackBar.Value = 0
    End Sub

    Private Sub LuminanceLabel_RightClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LuminanceLabel.Click
        If e.Button = Windows.Forms.MouseButtons.Right Then LuminanceTrackBar.Value = 0
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        If IsUneditedSet Then
            ' With the full-size original as the source, RefreshImage reprocesses every pixel at
            ' full resolution using the current trackbar values, leaving the result in EditedBMP.
            UneditedBMP = OriginalBMP.Clone
            RefreshImage()
            FrmMain._ImageFile._BMP = OriginalBMP.Clone
            FrmMain._ImageFile.SetImage(EditedBMP)
            ' Clearing this stops VisibleChanged from restoring the original when Close hides the
            ' form.
            _Reverse = False
        End If
        Me.Close()
    End Sub

    Private Sub HueTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HueTrackBar.ValueChanged
        HueTB.Text = HueTrackBar.Value.ToString
        RefreshImage()
    End Sub

    Private Sub SaturationTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaturationTrackBar.ValueChanged
        SatTB.Text = SaturationTrackBar.Value.ToString
        RefreshImage()
    End Sub

    Private Sub LuminanceTrackBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LuminanceTrackBar.ValueChanged
        LumTB.Text = LuminanceTrackBar.Value
        RefreshImage()
    End Sub

    Private Sub FrmImageAdjustmentsHSL_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Restores the original only on hide, when OK was not accepted and the dialog had finished
        ' loading.
        If Not Me.Visible And _Reverse And IsUneditedSet Then
            FrmMain._ImageFile._BMP = OriginalBMP
            FrmMain._ImageFile.ImagePreview.Image = OriginalBMP
        End If
        FrmMain.Refresh()
    End Sub

    Private Sub RefreshImage()
        ' OK is enabled only once loading is done and at least one trackbar is off zero.
        BtnOK.Enabled = IsUneditedSet And ((HueTrackBar.Value <> 0) Or (SaturationTrackBar.Value <> 0) Or (LuminanceTrackBar.Value <> 0))
        If Not IsUneditedSet Then Exit Sub
        Dim RGBbytes() As Byte
        Dim R As Double, G, B, C, Max, Min, H, L, S, Hdeg, MaxPlusMin, Delta As Double
        Dim BmpData As BitmapData, BmpScan0 As IntPtr
        Dim HueAdjustment, SatAdjustment, LumAdjustment As Single
        Try
            Me.Cursor = Cursors.WaitCursor
            HueAdjustment = HueTrackBar.Value
            ' Saturation and luminance trackbars are read as percentages, then scaled to the 0–255
            ' range below; a value of 20 becomes 0.2, then 51.
            SatAdjustment = CSng(SaturationTrackBar.Value / 100)
            LumAdjustment = CSng(LuminanceTrackBar.Value / 100)

            If HueAdjustment < 0 Then
                ' Wraps a negative hue into 0–359. For -30: Int(30/360)=0, plus 1 gives 360, and
                ' (-30+360) Mod 360 = 330. For -400: (1+1)*360=720, and 320 Mod 360 = 320.
                HueAdjustment = (HueAdjustment + ((Microsoft.VisualBasic.Int(Math.Abs(HueAdjustment) / 360)) + 1) * 360) Mod 360
            Else
                HueAdjustment = HueAdjustment Mod 360
            End If
            SatAdjustment *= 255
            LumAdjustment *= 255

            ' Each render starts from a fresh copy of the source, so adjustments replace each
            ' other instead of piling up.
            EditedBMP = New Bitmap(UneditedBMP)

            With EditedBMP
                BmpData = .LockBits(New Rectangle(0, 0, UneditedBMP.Width, UneditedBMP.Height), _
                                    ImageLockMode.ReadWrite, EditedBMP.PixelFormat)
                BmpScan0 = BmpData.Scan0
                ReDim RGBbytes(BmpData.Stride * BmpData.Height - 1) 'Get the length of the Byte() (flat image array) but don't just use image size * 4 - must include any addition for stride
                Marshal.Copy(BmpScan0, RGBbytes, 0, RGBbytes.Length) ' Fast copy of BMP to byte() (array)

                ' Each group of 4 bytes is handled as one pixel, blue first, then green, then red;
                ' the fourth byte is never written.
                For Counter As Integer = LBound(RGBbytes) To UBound(RGBbytes) Step 4
                    'Derived from colour id algorithm
                    R = RGBbytes(Counter + 2)
                    G = RGBbytes(Counter + 1)
                    B = RGBbytes(Counter)
                    ' The largest channel picks the hue base: red 0, green 120, blue 240. C is the
                    ' difference of the other two channels. Because the comparisons are strict,
                    ' ties go to red, then green.
                    Min = R
                    If G < Min Then Min = G
                    If B < Min Then Min = B
                    Max = R
                    Hdeg = 0
                    C = G - B
                    If G > Max Then
                        Max = G
                        Hdeg = 120
                        C = B - R
                    End If
                    If B > Max Then
                        Max = B
                        Hdeg = 240
                        C = R - G
                    End If
                    'Extra options incorporating brightness
                    Delta = Max - Min
                    MaxPlusMin = Max + Min
                    L = 0.5 * MaxPlusMin

                    ' A grey pixel has no defined hue, so hue and saturation are both 0.
                    If Delta = 0 Then
                        H = 0
                        S = 0
                    Else
                        'Now define the lightness attribute...
                        If L < 127.5 Then 'half of 255... midpoint between hi and bi intensity so 50%
                            ' S stays on a 0–255 scale rather than 0–1; 510 is 2*255.
                            S = (255 * Delta) / (MaxPlusMin)
                        Else
                            S = (255 * Delta) / (510 - MaxPlusMin)
                        End If
                        ' For the pixel R=200, G=100, B=50: Min=50, C=50, Delta=150 and L=125, so
                        ' S=255*150/250=153 and H=0+60*50/150=20.
                        H = Hdeg + (60 * C / Delta)
                        If H < 0 Then H += 360
                        If H >= 360 Then H -= 360
                    End If
                    ' Both H and HueAdjustment are below 360, so one subtraction is enough to wrap
                    ' the sum.
                    H += HueAdjustment 'Adjust the hue here
                    If H >= 360 Then H -= 360

                    S += SatAdjustment 'Adjust the saturation here
                    ' S and L are clamped to 0–255, which keeps Max and Min below within 0–255.
                    If S < 0 Then S = 0
                    If S > 255 Then S = 255
                    L += LumAdjustment 'Adjust the luminance here
                    If L < 0 Then L = 0
                    If L > 255 Then L = 255

                    ' With no saturation, all three channels take the lightness value, giving
                    ' grey.
                    If S = 0 Then
                        B = L
                        G = L
                        R = L
                    Else
                        'Now add the modifications...
                        If L < 127.5 Then 'half 255
                            ' These are the standard HSL formulas L*(1+S) and L+S-L*S, with S and
                            ' L scaled by 255.
                            Max = _Con255 * L * (255 + S)
                        Else
                            Max = L + S - _Con255 * S * L
                        End If
                        Min = 2 * L - Max

                        ' Red takes H + 120, green H and blue H - 120. For H=20, S=153, L=125:
                        ' Max=200 and Min=50, so red = 200, green = 100, blue = 50, the same
                        ' pixel as went in.
                        R = H + 120
                        If R >= 360 Then R -= 360
                        ' Each channel follows the same curve over its shifted hue: it rises from
                        ' Min to Max over 0–60, holds Max to 180, falls back to Min by 240, and
                        ' stays at Min to 360.
                        If R < 60 Then
                            R = Min + ((Max - Min) * R * _Con60)
                        ElseIf R < 180 Then
                            R = Max
                        ElseIf R < 240 Then
                            R = Min + ((Max - Min) * (4 - (R * _Con60)))
                        Else
                            R = Min
                        End If

                        G = H
                        If G < 60 Then
                            G = Min + ((Max - Min) * G * _Con60)
                        ElseIf G < 180 Then
                            G = Max
                        ElseIf G < 240 Then
                            G = Min + ((Max - Min) * (4 - (G * _Con60)))
                        Else
                            G = Min
                        End If

                        B = H - 120
                        If B < 0 Then B += 360

                        If B < 60 Then
                            B = Min + ((Max - Min) * B * _Con60)
                        ElseIf B < 180 Then
                            B = Max
                        ElseIf B < 240 Then
                            B = Min + ((Max - Min) * (4 - (B * _Con60)))
                        Else
                            B = Min
                        End If

                    End If
                    ' CByte rounds to the nearest byte; the clamps above keep the values inside
                    ' its range.
                    RGBbytes(Counter + 2) = CByte(R)
                    RGBbytes(Counter + 1) = CByte(G)
                    RGBbytes(Counter) = CByte(B)


                Next
                Marshal.Copy(RGBbytes, 0, BmpScan0, RGBbytes.Length) ' Fast copy of byte() to BMP
                EditedBMP.UnlockBits(BmpData)
            End With
            ' The main window shows each render as it is made, which is why the original has to be
            ' put back when the dialog is cancelled.
            FrmMain._ImageFile._BMP = EditedBMP
            FrmMain._ImageFile.ImagePreview.Image = EditedBMP
            FrmMain._ImageFile.Refresh()
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            ' Restores the cursor before passing the exception on unchanged.
            Me.Cursor = Cursors.Arrow
            Throw
        End Try
    End Sub

#Region "Gotfocus"

    Private Sub HueTB_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HueTB.GotFocus
        ' Pressing Enter in a value box triggers its Apply button, while in a trackbar it triggers
        ' OK (below).
        AcceptButton = ApplyHue
    End Sub

    Private Sub SatTB_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SatTB.GotFocus
        AcceptButton = ApplySat
    End Sub

    Private Sub LumTB_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LumTB.GotFocus
        AcceptButton = ApplyLum
    End Sub

    Private Sub TrackBar_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HueTrackBar.GotFocus, SaturationTrackBar.GotFocus, LuminanceTrackBar.GotFocus
        AcceptButton = BtnOK
    End Sub

#End Region

#Region "TextChanged"

    Private Sub HueTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HueTB.TextChanged
        ' Apply is enabled only for numeric text inside the trackbar's range that differs from the
        ' current value. OrElse stops the CInt calls from running on non-numeric text.
        ApplyHue.Enabled = If(Not IsNumeric(HueTB.Text) OrElse
            HueTrackBar.Value = CInt(HueTB.Text) OrElse
            CInt(HueTB.Text) < HueTrackBar.Minimum OrElse
            CInt(HueTB.Text) > HueTrackBar.Maximum, False, True)
    End Sub

    Private Sub SatTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SatTB.TextChanged
        ApplySat.Enabled = If(Not IsNumeric(SatTB.Text) OrElse
            SaturationTrackBar.Value = CInt(SatTB.Text) OrElse
            CInt(SatTB.Text) < SaturationTrackBar.Minimum OrElse
            CInt(SatTB.Text) > SaturationTrackBar.Maximum, False, True)
    End Sub

    Private Sub LumTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LumTB.TextChanged
        ApplyLum.Enabled = If(Not IsNumeric(LumTB.Text) OrElse
            LuminanceTrackBar.Value = CInt(LumTB.Text) OrElse
            CInt(LumTB.Text) < LuminanceTrackBar.Minimum OrElse
            CInt(LumTB.Text) > LuminanceTrackBar.Maximum, False, True)
    End Sub

#End Region

#Region "ApplyTB_Click"

    Private Sub ApplyHue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyHue.Click
        If IsNumeric(HueTB.Text) Then
            If HueTrackBar.Value.ToString <> CInt(HueTB.Text) AndAlso CInt(HueTB.Text) >= HueTrackBar.Minimum AndAlso CInt(HueTB.Text) <= HueTrackBar.Maximum Then
                ' Setting the trackbar fires ValueChanged, which rewrites the text box and
                ' renders.
                HueTrackBar.Value = CInt(HueTB.Text)
            End If
        End If
        ' Re-checking afterwards disables Apply now that the text matches the trackbar.
        HueTB_TextChanged(Nothing, Nothing)
    End Sub

    Private Sub ApplySat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplySat.Click
        If IsNumeric(SatTB.Text) Then
            If SaturationTrackBar.Value.ToString <> CInt(SatTB.Text) AndAlso CInt(SatTB.Text) >= SaturationTrackBar.Minimum AndAlso CInt(SatTB.Text) <= SaturationTrackBar.Maximum Then
                SaturationTrackBar.Value = CInt(SatTB.Text)
            End If
        End If
        SatTB_TextChanged(Nothing, Nothing)
    End Sub

    Private Sub ApplyLum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyLum.Click
        If IsNumeric(LumTB.Text) Then
            If LuminanceTrackBar.Value.ToString <> CInt(LumTB.Text) AndAlso CInt(LumTB.Text) >= LuminanceTrackBar.Minimum AndAlso CInt(LumTB.Text) <= LuminanceTrackBar.Maximum Then
                LuminanceTrackBar.Value = CInt(LumTB.Text)
            End If
        End If
        LumTB_TextChanged(Nothing, Nothing)
    End Sub

#End Region

#Region "KeyPress"

    Private Sub N_KeyPress(ByVal sender As Control, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles HueTB.KeyPress, SatTB.KeyPress, LumTB.KeyPress 'Only numbers (and backspace or minus) can be entered into the textbox
        ' Characters typed anywhere may still form text such as a misplaced minus; the TextChanged
        ' checks decide whether Apply is enabled.
        If Not (Asc(e.KeyChar) = 8) And Not (Asc(e.KeyChar) = 45) AndAlso ((Asc(e.KeyChar) < 48) Or (Asc(e.KeyChar) > 57)) Then e.Handled = True
    End Sub

#End Region

End Class
