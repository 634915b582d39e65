''' <summary>
''' Covers opening, the recent-files list, Save, Save As with its JPEG quality dialog, the image
''' details dialog and Exit. Pictures come from MakePicture, each in a new temporary folder. Saved
''' files are read back with Image.FromFile, and their size and RawFormat are compared with the
''' entry of the form's _IFormat table chosen by GetFormatIndex. Dialogs are answered through Answer
''' while their modal loop runs. The recent list is checked both in the menu and in the stored
''' settings.
''' </summary>
Public Class FileTests
    <Fact>
    Public Sub OpenShowsALargePictureFittedAndASmallOneAt100PercentAndEnablesWhatNeedsIt()
        Dim _Form = NewMainForm()
        ' A 2400x1600 picture is expected to open fitted, with "Fit Screen" selected and a zoom
        ' between 1 and 99.
        _Form.OpenImage(MakePicture("large.jpg", 2400, 1600))
        Assert.Equal(New Size(2400, 1600), _Form._ImageFile._BMP.Size)
        Assert.Equal("Fit Screen", _Form.ZoomDropDown.SelectedItem)
        Assert.InRange(_Form._ImageFile.Zoom, 1, 99)
        Assert.True(_Form.SaveBtn.Enabled And _Form.CropBtn.Enabled And _Form.ZoomDropDown.Enabled)

        ' The default 300x200 picture is expected at 100%, with a preview the exact size of the
        ' bitmap.
        _Form.OpenImage(MakePicture("small.png"))
        Assert.Equal(New Size(300, 200), _Form._ImageFile._BMP.Size)
        Assert.Equal("100%", _Form.ZoomDropDown.SelectedItem)
        Assert.Equal(New Size(300, 200), _Form._ImageFile.ImagePreview.Size)
    End Sub

    <Fact>
    Public Sub RecentListsTheLastTenNewestFirstSurvivesAReloadAndOpensAnEntry()
        Dim _Form = NewMainForm()
        ' The settings outlive a single test, so the list is emptied to hold only this test's
        ' files.
        DALNOFEN.My.Settings.RecentFiles.Clear()
        ' File i has width 21+i, so each entry can be told apart by its bitmap width alone.
        Dim _Files = Enumerable.Range(1, 11).Select(Function(_Number) MakePicture(_Number & ".png", 20 + _Number, 10)).ToList()
        For Each _File In _Files
            _Form.OpenImage(_File)
        Next
        ' The eleventh open pushes out _Files(0), and reopening _Files(5) moves it to the top
        ' without a duplicate. The list becomes 5, then 10 down to 6, then 4 down to 1.
        _Form.OpenImage(_Files(5))
        Dim _Newest = {_Files(5), _Files(10), _Files(9), _Files(8), _Files(7), _Files(6), _Files(4), _Files(3), _Files(2), _Files(1)}
        Assert.Equal(_Newest, _Form.RecentToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Select(Function(_Item) _Item.Text))

        ' Saving, clearing in memory and reloading shows that the list comes from stored settings,
        ' where it is kept oldest first, the reverse of the menu.
        DALNOFEN.My.Settings.Save()
        DALNOFEN.My.Settings.RecentFiles.Clear()
        DALNOFEN.My.Settings.Reload()
        Assert.Equal(_Newest.Reverse(), DALNOFEN.My.Settings.RecentFiles.Cast(Of String))

        ' Menu entry 3 is _Files(8), whose width is 21+8 = 29.
        _Form.RecentToolStripMenuItem.DropDownItems(3).PerformClick()
        Assert.Equal(_Files(8), _Form._ImageFile._Filename)
        Assert.Equal(New Size(29, 10), _Form._ImageFile._BMP.Size)
    End Sub

    <Fact>
    Public Sub SaveWritesThePictureBackInItsOwnFormat()
        Dim _Form = NewMainForm()
        ' Each file is a 300x200 picture turned clockwise, so the saved result must be 200x300.
        For Each _File In {MakePicture("a.png"), MakePicture("a.jpeg")}
            _Form.OpenImage(_File)
            _Form._ImageFile.RotateFlip("RotateCWBtn")
            _Form.SaveBtn.PerformClick()
            ' Using releases the file lock that Image.FromFile holds before the next pass.
            Using _Saved = Image.FromFile(_File)
                Assert.Equal(New Size(200, 300), _Saved.Size)
                Assert.Equal(_Form._IFormat(_Form.GetFormatIndex(_File)), _Saved.RawFormat)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub SaveAsWritesEachFormatAndAsksAJpegItsQuality()
        Dim _Form = NewMainForm()
        Dim _Source = MakePicture("source.png")
        _Form.OpenImage(_Source)
        Dim _Folder = IO.Path.GetDirectoryName(_Source)
        For Each _Name In {"b.bmp", "b.gif", "b.png", "b.tif"}
            Dim _File = IO.Path.Combine(_Folder, _Name)
            ' After SaveImageAs, _Filename must point at the new file, so a later plain Save
            ' writes there.
            _Form.SaveImageAs(_File, _Form.GetFormatIndex(_File))
            Assert.Equal(_File, _Form._ImageFile._Filename)
            Using _Saved = Image.FromFile(_File)
                Assert.Equal(_Form._IFormat(_Form.GetFormatIndex(_File)), _Saved.RawFormat)
                Assert.Equal(New Size(300, 200), _Saved.Size)
            End Using
        Next

        Dim _Sizes As New List(Of Long)
        For Each _Quality In {1, 12}
            Dim _File = IO.Path.Combine(_Folder, "q" & _Quality & ".jpg")
            ' Format index 2 is the JPEG entry, which opens the quality dialog; the answer sets
            ' the trackbar and confirms.
            Answer(Sub() _Form.SaveImageAs(_File, 2),
                   Sub()
                       DALNOFEN.My.Forms.FrmJPEGOptions.QualityTrackBar.Value = _Quality
                       DALNOFEN.My.Forms.FrmJPEGOptions.BtnOK.PerformClick()
                   End Sub)
            ' The trackbar runs to 12 and is scaled to 0 to 100: a value of 1 gives CLng(8.33) =
            ' 8, and 12 gives 100.
            Assert.Equal(CLng(_Quality * 100 / 12), _Form.JpegQuality)
            Using _Saved = Image.FromFile(_File)
                Assert.Equal(Imaging.ImageFormat.Jpeg, _Saved.RawFormat)
            End Using
            _Sizes.Add(New IO.FileInfo(_File).Length)
        Next
        ' Quality 1 must give a smaller file than quality 12.
        Assert.True(_Sizes(0) < _Sizes(1))

        Dim _Cancelled = IO.Path.Combine(_Folder, "cancelled.jpg")
        ' Cancel must write nothing and leave _Filename at the last file saved, q12.jpg.
        Answer(Sub() _Form.SaveImageAs(_Cancelled, 2), Sub() DALNOFEN.My.Forms.FrmJPEGOptions.BtnCancel.PerformClick())
        Assert.False(IO.File.Exists(_Cancelled))
        Assert.Equal(IO.Path.Combine(_Folder, "q12.jpg"), _Form._ImageFile._Filename)
    End Sub

    <Fact>
    Public Sub ImageDetailsShowsTheSizeAndFormatOfTheOpenFile()
        Dim _Form = NewMainForm()
        _Form.OpenImage(MakePicture("details.jpg", 320, 240))
        Dim _Shown As String() = Nothing
        ' The dialog fields are read inside the answer, before BtnDone closes it.
        Answer(Sub() _Form.ImageDetailsToolStripMenuItem.PerformClick(),
               Sub()
                   Dim _Details = DALNOFEN.My.Forms.FrmAnalysis
                   _Shown = {_Details.iWidth.Text, _Details.iHeight.Text, _Details.iFormat.Text, _Details.iQuality.Visible.ToString}
                   _Details.BtnDone.PerformClick()
               End Sub)
        ' The quality field is expected visible for a JPEG file.
        Assert.Equal({"320", "240", "JPEG (*.jpg, *.jpeg)", "True"}, _Shown)
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindow()
        Dim _Form = NewMainForm()
        _Form.ExitToolStripMenuItem.PerformClick()
        Assert.True(_Form.IsDisposed)
    End Sub
End Class
