''' <summary>
''' Checks the image controls on the four-coloured picture from MakePicture, where the colour at the
''' top left shows which quarter has moved there. Rotations and flips are clicked directly. The
''' resize, HSL and alpha dialogs are answered through Answer, and toolbar filters are hovered
''' through protected ToolStripItem handlers. Each change is expected to count as exactly one undo
''' step, and each undo must bring back the earlier colour or the very same bitmap.
''' </summary>
Public Class ImageControlsTests
    ''' <summary>
    ''' The colour at the top left corner of the main picture; MakePicture puts red there.
    ''' </summary>
    Private Function TopLeft(ByVal _Form As DALNOFEN.FrmMain) As Color
        ' Reads the bitmap itself, not the preview, at a point inside the red top-left quarter.
        Return _Form._ImageFile._BMP.GetPixel(1, 1)
    End Function

    <Fact>
    Public Sub EachRotationAndFlipIsOneStepOfUndo()
        Dim _Form = NewMainForm()
        _Form.OpenImage(MakePicture("quarters.png"))
        ' Each case holds a control, the colour expected at the top left, and the width expected
        ' from 300x200. Clockwise brings blue up from the bottom left, at width 200; anticlockwise
        ' brings lime; 180 degrees brings yellow; a horizontal flip brings lime; a vertical flip
        ' brings blue.
        For Each _Case In {Tuple.Create(_Form.RotateCWBtn, Color.Blue, 200), Tuple.Create(_Form.RotateCCWBtn, Color.Lime, 200),
                           Tuple.Create(_Form.Rotate180Btn, Color.Yellow, 300), Tuple.Create(_Form.FlipHorBtn, Color.Lime, 300),
                           Tuple.Create(_Form.FlipVerBtn, Color.Blue, 300)}
            _Case.Item1.PerformClick()
            Assert.Equal(_Case.Item3, _Form._ImageFile._BMP.Width)
            Assert.Equal(_Case.Item2.ToArgb(), TopLeft(_Form).ToArgb())
            ' One undo after each change must restore red, which proves each change is a single
            ' step.
            _Form.UndoBtn.PerformClick()
            Assert.Equal(Color.Red.ToArgb(), TopLeft(_Form).ToArgb())
        Next
    End Sub

    <Fact>
    Public Sub ResizeTakesANewSizeEachTimeItOpensAndNoWidthThatIsNoNumber()
        Dim _Form = NewMainForm()
        _Form.OpenImage(MakePicture("quarters.png"))
        For Each _Expected In {New Size(150, 100), New Size(75, 50)}
            ' The dialog opens twice, and 50 percent applies to the current size each time:
            ' 300x200 becomes 150x100, then 75x50.
            Answer(Sub() _Form.ResizeBtn.PerformClick(),
                   Sub()
                       Dim _Dialog = DALNOFEN.My.Forms.FrmResize
                       _Dialog.PresetSizes.SelectedIndex = 1
                       _Dialog.NWidth.Text = "abc"
                       ' A width that is not a number must disable OK.
                       Assert.False(_Dialog.BtnOK.Enabled)
                       ' A long number typed into the box, one WM_CHAR a key as the keyboard sends it.
                       Dim _WndProc = GetType(TextBox).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                       _Dialog.NWidth.Text = ""
                       For Each _Key In "99999999999"
                           ' Each character goes to WndProc as its own key message. Eleven nines
                           ' are typed, but only six must remain in the box.
                           _WndProc.Invoke(_Dialog.NWidth, {Message.Create(_Dialog.NWidth.Handle, &H102, New IntPtr(AscW(_Key)), IntPtr.Zero)})
                       Next
                       Assert.Equal("999999", _Dialog.NWidth.Text)
                       _Dialog.ScaleUnit.SelectedItem = "Percent"
                       _Dialog.NWidth.Text = "50"
                       _Dialog.BtnOK.PerformClick()
                   End Sub)
            Assert.Equal(_Expected, _Form._ImageFile._BMP.Size)
        Next
    End Sub

    <Fact>
    Public Sub HslAndAlphaChangeThePictureOnOkAndPutItBackOnCancel()
        Dim _Form = NewMainForm()
        _Form.OpenImage(MakePicture("quarters.png"))
        ' HSL previews live: a hue of 120 turns red into lime in _BMP while the dialog is still
        ' open. Cancel must restore red and leave nothing to undo.
        Answer(Sub() _Form.HSLToolStripMenuItem.PerformClick(),
               Sub()
                   DALNOFEN.My.Forms.FrmImageAdjustmentsHSL.HueTrackBar.Value = 120
                   Assert.Equal(Color.Lime.ToArgb(), _Form._ImageFile._BMP.GetPixel(1, 1).ToArgb())
                   DALNOFEN.My.Forms.FrmImageAdjustmentsHSL.BtnCancel.PerformClick()
               End Sub)
        Assert.Equal(Color.Red.ToArgb(), TopLeft(_Form).ToArgb())
        Assert.False(_Form.UndoBtn.Enabled)

        ' The second HSL menu item opens the same dialog, and OK keeps the lime.
        Answer(Sub() _Form.HSLToolStripMenuItem1.PerformClick(),
               Sub()
                   DALNOFEN.My.Forms.FrmImageAdjustmentsHSL.HueTrackBar.Value = 120
                   DALNOFEN.My.Forms.FrmImageAdjustmentsHSL.BtnOK.PerformClick()
               End Sub)
        Assert.Equal(Color.Lime.ToArgb(), TopLeft(_Form).ToArgb())

        Answer(Sub() _Form.AlphaToolStripMenuItem.PerformClick(),
               Sub()
                   DALNOFEN.My.Forms.FrmAlpha.AlphaTrackBar.Value = 40
                   DALNOFEN.My.Forms.FrmAlpha.BtnOK.PerformClick()
               End Sub)
        ' An alpha of 40 percent of 255 is 102, and the range 100 to 104 allows for rounding.
        Assert.InRange(TopLeft(_Form).A, 100, 104)

        ' Two undos remove the alpha step and then the HSL step; the cancelled HSL added none.
        _Form.UndoBtn.PerformClick()
        Assert.Equal(Color.Lime.ToArgb(), TopLeft(_Form).ToArgb())
        _Form.UndoBtn.PerformClick()
        Assert.Equal(Color.Red.ToArgb(), TopLeft(_Form).ToArgb())
    End Sub

    <Fact>
    Public Sub EachFilterOfTheToolbarPreviewsOnHoverCommitsOnClickAndUndoes()
        Dim _Form = NewMainForm()
        _Form.OpenImage(MakePicture("quarters.png"))
        ' The mouse enter and leave handlers are protected on ToolStripItem, so reflection
        ' simulates hovering.
        Dim _EnterMethod = GetType(ToolStripItem).GetMethod("OnMouseEnter", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim _LeaveMethod = GetType(ToolStripItem).GetMethod("OnMouseLeave", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' Skip(2) drops the first two available and enabled entries of the drop-down, leaving the
        ' 17 filters.
        Dim _Filters = _Form.FiltersBtn.DropDownItems.Cast(Of ToolStripItem).Where(Function(_Item) _Item.Available And _Item.Enabled).Skip(2).ToList()
        Assert.Equal(17, _Filters.Count)
        For Each _Item In _Filters
            Dim _Original = _Form._ImageFile._BMP
            _EnterMethod.Invoke(_Item, {EventArgs.Empty})
            ' Hovering shows the filtered result in the preview only, while _BMP stays the same
            ' object.
            Assert.NotSame(_Original, _Form._ImageFile.ImagePreview.Image)
            Assert.Same(_Original, _Form._ImageFile._BMP)
            ' A click after the pointer has left the item, as a choice with the keyboard, still
            ' runs the filter.
            _LeaveMethod.Invoke(_Item, {EventArgs.Empty})
            _Item.PerformClick()
            Assert.NotSame(_Original, _Form._ImageFile._BMP)
            _Form.UndoBtn.PerformClick()
            ' Undo must restore the very same bitmap object, not a copy of it.
            Assert.Same(_Original, _Form._ImageFile._BMP)
        Next
    End Sub
End Class
