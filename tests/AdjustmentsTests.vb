Public Class AdjustmentsTests
    ''' <summary>
    ''' A picture of one row of pixels, one of each colour.
    ''' </summary>
    Private Function RowPicture(ByVal ParamArray _Colours As Color()) As String
        Using _Bitmap As New Bitmap(_Colours.Length, 1)
            For _X As Integer = 0 To _Colours.Length - 1
                _Bitmap.SetPixel(_X, 0, _Colours(_X))
            Next
            Return SavePicture("row.png", _Bitmap)
        End Using
    End Function

    <Fact>
    Public Sub BrightnessPreviewsTakesOnlyANumberInRangeCancelsAndCommitsOneStepOfUndo()
        Dim _Form = NewMainForm()
        _Form.OpenImage(RowPicture(Color.FromArgb(100, 100, 100)))
        Dim _Grey = Function(_Value As Integer) Color.FromArgb(_Value, _Value, _Value).ToArgb()
        Answer(Sub() _Form.BrightnessContrastToolStripMenuItem.PerformClick(),
               Sub()
                   Dim _Dialog = DALNOFEN.My.Forms.FrmImageAdjustments
                   Assert.False(_Dialog.BtnOK.Enabled)
                   For Each _Text In {"abc", "300", "-101"}
                       _Dialog.BrightnessTB.Text = _Text
                       Assert.False(_Dialog.ApplyBrightness.Enabled, _Text)
                   Next
                   _Dialog.BrightnessTB.Text = "20"
                   _Dialog.ApplyBrightness.PerformClick()
                   Assert.Equal(_Grey(151), _Form._ImageFile._BMP.GetPixel(0, 0).ToArgb())
                   _Dialog.BtnCancel.PerformClick()
               End Sub)
        Assert.Equal(_Grey(100), _Form._ImageFile._BMP.GetPixel(0, 0).ToArgb())
        Assert.False(_Form.UndoBtn.Enabled)

        Answer(Sub() _Form.BrightnessContrastToolStripMenuItem1.PerformClick(),
               Sub()
                   Assert.Equal("0", DALNOFEN.My.Forms.FrmImageAdjustments.BrightnessTB.Text)
                   DALNOFEN.My.Forms.FrmImageAdjustments.BrightnessTrackBar.Value = 20
                   DALNOFEN.My.Forms.FrmImageAdjustments.BtnOK.PerformClick()
               End Sub)
        Assert.Equal(_Grey(151), _Form._ImageFile._BMP.GetPixel(0, 0).ToArgb())
        _Form.UndoBtn.PerformClick()
        Assert.Equal(_Grey(100), _Form._ImageFile._BMP.GetPixel(0, 0).ToArgb())
    End Sub

    <Fact>
    Public Sub BrightnessAddsItsShareOf255ContrastScalesTheDistanceFromMidGreyAndAlphaIsKept()
        Dim _Form = NewMainForm()
        For Each _Case In {Tuple.Create(-10, 50, {0, 48, 198, 255}), Tuple.Create(0, -100, {128, 128, 128, 128}), Tuple.Create(40, 0, {102, 202, 255, 255})}
            _Form.OpenImage(RowPicture(Color.FromArgb(0, 0, 0), Color.FromArgb(100, 100, 100), Color.FromArgb(200, 200, 200), Color.FromArgb(255, 255, 255), Color.FromArgb(128, 0, 100, 200)))
            Answer(Sub() _Form.BrightnessContrastToolStripMenuItem.PerformClick(),
                   Sub()
                       DALNOFEN.My.Forms.FrmImageAdjustments.BrightnessTrackBar.Value = _Case.Item1
                       DALNOFEN.My.Forms.FrmImageAdjustments.ContrastTrackBar.Value = _Case.Item2
                       DALNOFEN.My.Forms.FrmImageAdjustments.BtnOK.PerformClick()
                   End Sub)
            Assert.Equal(_Case.Item3, Enumerable.Range(0, 4).Select(Function(_X) CInt(_Form._ImageFile._BMP.GetPixel(_X, 0).G)))
            Assert.Equal(128, _Form._ImageFile._BMP.GetPixel(4, 0).A)
        Next
    End Sub
End Class
