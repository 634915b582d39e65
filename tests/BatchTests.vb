Public Class BatchTests
    Private Function IsGrey(ByVal _Colour As Color) As Boolean
        Return Math.Abs(CInt(_Colour.R) - _Colour.G) <= 2 And Math.Abs(CInt(_Colour.G) - _Colour.B) <= 2
    End Function

    <Fact>
    Public Sub StartFiltersEachPictureIntoTheFolderUnderItsNameAndFormatOnceAllItNeedsIsThere()
        Dim _Form = NewMainForm()
        DALNOFEN.My.Forms.FrmBatch = Nothing
        Dim _Files = {MakePicture("a.png"), MakePicture("b.jpg"), MakePicture("c.bmp")}
        Dim _Output = IO.Path.GetDirectoryName(MakePicture("out.png"))
        Answer(Sub() _Form.BatchToolStripMenuItem.PerformClick(),
               Sub()
                   Dim _Batch = DALNOFEN.My.Forms.FrmBatch
                   _Batch.AddFiles(_Files)
                   _Batch.FilterDropDown.SelectedItem = "Grayscale"
                   Assert.False(_Batch.BtnStart.Enabled)
                   _Batch.OutputFolderTB.Text = _Output
                   _Batch.BtnStart.PerformClick()
                   Assert.Equal("3 pictures saved.", _Batch.StatusLabel.Text)
                   _Batch.BtnClose.PerformClick()
               End Sub)
        For Each _File In _Files
            Using _Saved As New Bitmap(IO.Path.Combine(_Output, IO.Path.GetFileName(_File)))
                Assert.Equal(_Form._IFormat(_Form.GetFormatIndex(_File)), _Saved.RawFormat)
                Assert.True(IsGrey(_Saved.GetPixel(10, 10)) And IsGrey(_Saved.GetPixel(250, 150)), _File)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub PreviewShowsTheSelectedPictureFilteredUnderItsName()
        Dim _Form = NewMainForm()
        DALNOFEN.My.Forms.FrmBatch = Nothing
        Dim _Files = {MakePicture("first.png"), MakePicture("second.png")}
        Dim _Shown As Image = Nothing
        Dim _Title As String = Nothing
        Answer(Sub() _Form.BatchToolStripMenuItem.PerformClick(),
               Sub()
                   Dim _Batch = DALNOFEN.My.Forms.FrmBatch
                   _Batch.AddFiles(_Files)
                   _Batch.FilterDropDown.SelectedItem = "Invert"
                   Assert.False(_Batch.BtnPreview.Enabled)
                   _Batch.FileList.SelectedIndex = 1
                   Answer(Sub() _Batch.BtnPreview.PerformClick(),
                          Sub()
                              _Title = DALNOFEN.My.Forms.FrmPreviewForBatch.Text
                              _Shown = DALNOFEN.My.Forms.FrmPreviewForBatch.PictureBox1.Image
                              DALNOFEN.My.Forms.FrmPreviewForBatch.Close()
                          End Sub)
                   _Batch.BtnClose.PerformClick()
               End Sub)
        Assert.Equal("second.png", _Title)
        Assert.Equal(Color.Cyan.ToArgb(), CType(_Shown, Bitmap).GetPixel(1, 1).ToArgb())
    End Sub
End Class
