''' <summary>
''' Drives a fresh main window through its edit and view controls and checks the picture, the
''' preview and the control states that follow. Each test opens a picture from MakePicture, then
''' uses PerformClick on buttons and menu items. Where no public member exists, it calls the
''' protected key and mouse handlers of Control through reflection. The tests cover undo and redo
''' enabling and depth, zoom steps through the drop-down list, fitting after a resize, dragging to
''' pan, and toolbars that follow the checks of their View items.
''' </summary>
Public Class EditViewTests
    <Fact>
    Public Sub UndoAndRedoGoBackAndForthInTheirOwnProportionsAndAreEnabledOnlyWhenTheyCan()
        Dim _Form = NewMainForm()
        _Form.OpenImage(MakePicture("wide.png", 400, 200))
        ' With no history yet, all four undo and redo controls must be off; the Or chain fails if
        ' any single one is enabled.
        Assert.False(_Form.UndoBtn.Enabled Or _Form.UndoToolStripMenuItem.Enabled Or _Form.RedoBtn.Enabled Or _Form.RedoToolStripMenuItem.Enabled)
        _Form._ImageFile.RotateFlip("RotateCWBtn")
        Assert.True(_Form.UndoBtn.Enabled And _Form.UndoToolStripMenuItem.Enabled)

        ' Undoing a clockwise turn of a 400x200 picture must bring back 400x200 in both the bitmap
        ' and the preview, so the preview follows the proportions of each step.
        _Form.UndoBtn.PerformClick()
        Assert.Equal(New Size(400, 200), _Form._ImageFile._BMP.Size)
        Assert.Equal(New Size(400, 200), _Form._ImageFile.ImagePreview.Size)
        Assert.False(_Form.UndoBtn.Enabled Or _Form.UndoToolStripMenuItem.Enabled)
        Assert.True(_Form.RedoBtn.Enabled And _Form.RedoToolStripMenuItem.Enabled)

        ' Redo goes through the menu item rather than the button, so both controls must act on the
        ' same history.
        _Form.RedoToolStripMenuItem.PerformClick()
        Assert.Equal(New Size(200, 400), _Form._ImageFile.ImagePreview.Size)
        Assert.True(_Form.UndoBtn.Enabled)
        Assert.False(_Form.RedoBtn.Enabled)

        ' OnKeyDown is protected on Control, so reflection with NonPublic delivers Ctrl+Z and
        ' Ctrl+Y to the form directly, without focus or a message loop.
        Dim _KeyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        _KeyDown.Invoke(_Form, {New KeyEventArgs(Keys.Control Or Keys.Z)})
        Assert.Equal(New Size(400, 200), _Form._ImageFile._BMP.Size)
        _KeyDown.Invoke(_Form, {New KeyEventArgs(Keys.Control Or Keys.Y)})
        Assert.Equal(New Size(200, 400), _Form._ImageFile._BMP.Size)

        ' Only the last eight steps can be undone.
        For _Step As Integer = 1 To 9
            _Form.FlipHorBtn.PerformClick()
        Next
        ' Nine flips push the earlier rotation out of an eight-step history, so eight undos empty
        ' it and Undo must end disabled; a longer history would leave it enabled.
        For _Step As Integer = 1 To 8
            _Form.UndoToolStripMenuItem.PerformClick()
        Next
        Assert.False(_Form.UndoBtn.Enabled)
    End Sub

    <Fact>
    Public Sub ZoomStepsThroughTheListStopsAtItsEndsFitsAndPans()
        Dim _Form = NewMainForm()
        _Form.OpenImage(MakePicture("big.png", 2400, 1600))
        Dim _Fitted = _Form._ImageFile.Zoom
        ' Index 0 is skipped because it is "Fit Screen". Val reads the number once "%" is trimmed,
        ' and First takes the lowest index among 1 to 17 whose value exceeds the fitted zoom; for
        ' example, a fitted zoom between the entries at indexes 3 and 4 gives 4.
        Dim _Next = Enumerable.Range(1, 17).First(Function(_Index) Val(CStr(_Form.ZoomDropDown.Items(_Index)).TrimEnd("%"c)) > _Fitted)
        ' Two steps in, by button and by menu, then one step out must land one entry above the
        ' fitted zoom, so stepping starts from the fitted value.
        _Form.ZoomInBtn.PerformClick()
        _Form.ZoomInToolStripMenuItem.PerformClick()
        _Form.ZoomOutBtn.PerformClick()
        Assert.Equal(_Next, _Form.ZoomDropDown.SelectedIndex)
        Assert.Equal(Val(CStr(_Form.ZoomDropDown.Items(_Next)).TrimEnd("%"c)), _Form._ImageFile.Zoom)

        ' Index 17 is the last entry; one more zoom-in must stay at 2500.
        _Form.ZoomDropDown.SelectedIndex = 17
        _Form.ZoomInBtn.PerformClick()
        Assert.Equal(2500, _Form._ImageFile.Zoom)
        ' Index 1 is the smallest percentage, 7.5, and a zoom-out from it must stay there.
        _Form.ZoomDropDown.SelectedIndex = 1
        _Form.ZoomOutToolStripMenuItem.PerformClick()
        Assert.Equal(7.5, _Form._ImageFile.Zoom)

        ' Fit Screen must return to index 0 and to exactly the zoom computed when the picture
        ' opened.
        _Form.FitScreenToolStripMenuItem.PerformClick()
        Assert.Equal(0, _Form.ZoomDropDown.SelectedIndex)
        Assert.Equal(_Fitted, _Form._ImageFile.Zoom)

        _Form.ZoomDropDown.SelectedItem = "200%"
        Dim _Preview = _Form._ImageFile.ImagePreview
        Dim _Before = _Preview.Location
        ' A left-button drag from (300,300) to (250,260) is an offset of (-50,-40), and the
        ' preview must move by that same offset.
        RaiseMouse(_Preview, "OnMouseDown", MouseButtons.Left, 300, 300)
        RaiseMouse(_Preview, "OnMouseMove", MouseButtons.Left, 250, 260)
        Assert.Equal(New Point(_Before.X - 50, _Before.Y - 40), _Preview.Location)
    End Sub

    ''' <summary>
    ''' Calls the protected Control mouse handler named by _Method, with a single-click
    ''' MouseEventArgs at (_X,_Y) and no wheel delta.
    ''' </summary>
    Private Sub RaiseMouse(ByVal _Control As Control, ByVal _Method As String, ByVal _Button As MouseButtons, ByVal _X As Integer, ByVal _Y As Integer)
        GetType(Control).GetMethod(_Method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(_Control, {New MouseEventArgs(_Button, 1, _X, _Y, 0)})
    End Sub

    <Fact>
    Public Sub AFittedPictureStaysFittedWhenTheWindowChangesSize()
        Dim _Form = NewMainForm()
        _Form.OpenImage(MakePicture("big.png", 2400, 1600))
        ' Size changes are checked in the Normal state, where setting Size resizes the window
        ' itself.
        _Form.WindowState = FormWindowState.Normal
        For Each _Size In {New Size(900, 700), New Size(1200, 640)}
            _Form.Size = _Size
            ' DoEvents lets the resize and layout messages run before the panel and preview are
            ' measured.
            Application.DoEvents()
            Dim _Panel = _Form._ImageFile.MainPanel.Size
            Dim _Preview = _Form._ImageFile.ImagePreview.Size
            Assert.True(_Preview.Width <= _Panel.Width And _Preview.Height <= _Panel.Height)
            ' Fitted means inside the panel on both axes and within one pixel of it on at least
            ' one, which allows for rounding of the scaled size.
            Assert.True(_Panel.Width - _Preview.Width <= 1 Or _Panel.Height - _Preview.Height <= 1)
        Next
    End Sub

    <Fact>
    Public Sub TheViewItemsHideAndShowTheirToolbarsWithTheirChecks()
        Dim _Form = NewMainForm()
        ' Both View items start checked, so one click each hides their toolbars.
        _Form.ToolbarToolStripMenuItem.PerformClick()
        _Form.ImageControlsToolStripMenuItem.PerformClick()
        Assert.False(_Form.MainToolBar.Visible Or _Form.ToolbarToolStripMenuItem.Checked Or _Form.ImageControlsToolBar.Visible Or _Form.ImageControlsToolStripMenuItem.Checked)
        ' A second click on Toolbar brings back only the main toolbar, so each item governs its
        ' own bar.
        _Form.ToolbarToolStripMenuItem.PerformClick()
        Assert.True(_Form.MainToolBar.Visible And _Form.ToolbarToolStripMenuItem.Checked)
        Assert.False(_Form.ImageControlsToolBar.Visible)
    End Sub
End Class
