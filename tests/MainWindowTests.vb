''' <summary>
''' Checks how the main window starts: the visible top-level menu items in order, both toolbars
''' shown, and Open enabled. Every control that acts on a picture must start disabled.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Public Sub StartsWithItsMenusAndToolbarsAndNothingThatNeedsAPicture()
        Dim _Form = NewMainForm()
        Assert.Equal({"&File", "&Edit", "&View", "&Batch", "&Help", "www.pelrilin.example"},
                     _Form.MainMenu.Items.Cast(Of ToolStripItem).Where(Function(_Item) _Item.Visible).Select(Function(_Item) _Item.Text))
        Assert.True(_Form.MainToolBar.Visible And _Form.ImageControlsToolBar.Visible)
        Assert.True(_Form.OpenToolStripBtn.Enabled And _Form.OpenToolStripMenuItem.Enabled)
        For Each _Item As ToolStripItem In New ToolStripItem() {_Form.SaveBtn, _Form.SaveToolStripMenuItem, _Form.SaveAsToolStripMenuItem,
                _Form.ImageDetailsToolStripMenuItem, _Form.UndoBtn, _Form.RedoBtn, _Form.UndoToolStripMenuItem, _Form.RedoToolStripMenuItem,
                _Form.ZoomInBtn, _Form.ZoomOutBtn, _Form.ZoomDropDown, _Form.FitScreenToolStripMenuItem, _Form.CropBtn, _Form.ResizeBtn,
                _Form.RotateCWBtn, _Form.RotateCCWBtn, _Form.Rotate180Btn, _Form.FlipHorBtn, _Form.FlipVerBtn, _Form.ImageAdjustmentsBtn, _Form.FiltersBtn}
            ' The item's name is the failure message, so a failing run shows which control was
            ' wrongly enabled.
            Assert.False(_Item.Enabled, _Item.Name)
        Next
    End Sub
End Class
