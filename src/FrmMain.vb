' Main window of an image editor. A picture opened from the file dialog or the recent-files menu
' is loaded into _ImageFile, and every later action (zoom, rotate, flip, crop, undo, save) reads
' or changes that one object. After an open, the menu and toolbar items are re-enabled from its
' IsSet, CanUndo and CanRedo. Saving turns a file's extension, or the save dialog's filter
' position, into an index of _IFormat, and JPEG output takes JpegQuality. Resize, adjustments,
' batch work and image details are handed to modal dialog forms.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FitScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BatchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents RedoBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OpenImageDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ZoomInBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ZoomOutBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ZoomDropDown As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImageControlsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The picture being edited. Its bitmap, file name, zoom, crop view and undo state are all
    ''' reached through this field, and each handler below goes through it rather than keeping its
    ''' own copy.
    ''' </summary>
    Friend WithEvents _ImageFile As DALNOFEN.ImageFile
    Friend WithEvents ImageControlsToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents RotateCWBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents RotateCCWBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents CropBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ApplyCropBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents CancelCropBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FlipHorBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents FlipVerBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveImageDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Rotate180Btn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ResizeBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageAdjustmentsBtn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BrightnessContrastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HSLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageAdjustmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrightnessContrastToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HSLToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FiltersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WwwpelrilincomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The formats in the order of FrmAnalysis's iFormat list and of SaveImageDialog's filter.
    ''' </summary>
    Friend ReadOnly _IFormat As Imaging.ImageFormat() = {Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Gif, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Png, Imaging.ImageFormat.Tiff}
    ''' <summary>
    ''' Quality (0 to 100) of a saved JPEG. FrmJPEGOptions sets it; it starts at its "High" preset.
    ''' </summary>
    Friend JpegQuality As Long = 67

    Public Sub New()
        InitializeComponent()

        ' Nothing is open yet, so every control that needs a picture starts disabled.
        UpdateRecentFilesList()
        EnableDisable_ToolBarControls()
        EnableDisable_UndoRedo()
    End Sub

#Region "Functions"
    ''' <summary>
    ''' Index in _IFormat for a file name's extension, or -1 for any other extension.
    ''' </summary>
    Friend Function GetFormatIndex(ByVal _File As String) As Integer
        ' ToLower makes the match case-blind, so "PHOTO.JPG" gives ".jpg" and then index 2.
        Select Case IO.Path.GetExtension(_File).ToLower
            Case ".bmp" : Return 0
            Case ".gif" : Return 1
            Case ".jpg", ".jpeg" : Return 2
            Case ".png" : Return 3
            Case ".tif" : Return 4
        End Select
        ' A name with no extension gives an empty extension here, so it also lands on -1.
        Return -1
    End Function

    Friend Sub UpdateRecentFilesList()
        ' Setting the list marks it changed, which Mono's settings provider needs to save it on exit.
        My.Settings.RecentFiles = My.Settings.RecentFiles
        ' The menu is cleared before it is rebuilt, so calling this again after the list changes
        ' does not duplicate entries.
        RecentToolStripMenuItem.DropDownItems.Clear()
        ' RecentFiles keeps the newest entry last, so it is listed backwards.
        For _Index As Integer = My.Settings.RecentFiles.Count - 1 To 0 Step -1
            ' Each item's text is the stored path itself, and RecentFile_Click opens whatever that
            ' text says, so the text must stay the full path.
            RecentToolStripMenuItem.DropDownItems.Add(My.Settings.RecentFiles(_Index), Nothing, AddressOf RecentFile_Click)
        Next
    End Sub

    Friend Sub EnableDisable_UndoRedo()
        ' The menu item and the toolbar button are set from the same flag, so they always agree.
        UndoToolStripMenuItem.Enabled = _ImageFile.CanUndo
        UndoBtn.Enabled = _ImageFile.CanUndo
        RedoToolStripMenuItem.Enabled = _ImageFile.CanRedo
        RedoBtn.Enabled = _ImageFile.CanRedo
    End Sub

    Friend Sub EnableDisable_ToolBarControls()
        ' ApplyCropBtn and CancelCropBtn are left to the crop view.
        For Each _Item As ToolStripItem In New ToolStripItem() {SaveToolStripMenuItem, SaveAsToolStripMenuItem, SaveBtn, ImageDetailsToolStripMenuItem,
                ZoomInToolStripMenuItem, ZoomOutToolStripMenuItem, FitScreenToolStripMenuItem, ZoomInBtn, ZoomOutBtn, ZoomDropDown,
                CropBtn, ResizeBtn, RotateCCWBtn, RotateCWBtn, Rotate180Btn, FlipHorBtn, FlipVerBtn, ImageAdjustmentsBtn, FiltersBtn,
                ImageAdjustmentsToolStripMenuItem, FiltersToolStripMenuItem}
            ' IsSet is read again for each item; with no picture every listed item is disabled,
            ' and after an open all of them are enabled together.
            _Item.Enabled = _ImageFile.IsSet
        Next
    End Sub

    Friend Sub OpenImage(ByVal _File As String)
        ' The picture is loaded first, because both refresh calls below read state that this load
        ' changes.
        _ImageFile.OpenImage(_File, True)
        EnableDisable_ToolBarControls()
        EnableDisable_UndoRedo()
    End Sub

    ''' <summary>
    ''' Writes _Image to _File in the format of _IFormat(_FormatIndex); a JPEG takes JpegQuality.
    ''' </summary>
    Friend Sub SaveImage(ByVal _Image As Image, ByVal _File As String, ByVal _FormatIndex As Integer)
        ' Only the JPEG branch passes encoder settings; every other format keeps the library's
        ' defaults.
        If _IFormat(_FormatIndex).Equals(Imaging.ImageFormat.Jpeg) Then
            Dim _EncoderParameters As New Imaging.EncoderParameters(1)
            ' The encoder parameter carries JpegQuality as a Long, which is the value type the
            ' GDI+ quality parameter expects.
            _EncoderParameters.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Quality, JpegQuality)
            ' The JPEG encoder is found by matching its FormatID to the JPEG format's Guid; First
            ' throws if no such encoder is installed.
            _Image.Save(_File, Imaging.ImageCodecInfo.GetImageEncoders().First(Function(_Codec) _Codec.FormatID = Imaging.ImageFormat.Jpeg.Guid), _EncoderParameters)
        Else
            _Image.Save(_File, _IFormat(_FormatIndex))
        End If
    End Sub

    ''' <summary>
    ''' Save As after its file dialog. A JPEG asks its quality first, and Cancel there saves
    ''' nothing. The written file is the one that Save and Image Details use from then on.
    ''' </summary>
    Friend Sub SaveImageAs(ByVal _File As String, ByVal _FormatIndex As Integer)
        ' AndAlso short-circuits, so the quality dialog is shown only for JPEG, and any result
        ' other than OK leaves the file unwritten.
        If _IFormat(_FormatIndex).Equals(Imaging.ImageFormat.Jpeg) AndAlso FrmJPEGOptions.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The current bitmap is written before the stored name changes, so if Save throws,
        ' _Filename still names the old file.
        SaveImage(_ImageFile._BMP, _File, _FormatIndex)
        _ImageFile._Filename = _File
    End Sub
#End Region

#Region "GUI functions - File, Edit, View, Help"
    Private Sub Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripBtn.Click
        If OpenImageDialog.ShowDialog() = DialogResult.OK Then OpenImage(OpenImageDialog.FileName)
    End Sub

    Private Sub RecentFile_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is the recent-files item, whose text was set to a path in UpdateRecentFilesList;
        ' it is read late-bound because sender is typed Object.
        OpenImage(sender.Text)
    End Sub

    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click, SaveBtn.Click
        ' Save writes back over the file's current name, in the format that its extension selects
        ' through GetFormatIndex.
        SaveImage(_ImageFile._BMP, _ImageFile._Filename, GetFormatIndex(_ImageFile._Filename))
    End Sub

    Private Sub SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        ' FilterIndex counts from 1 in _IFormat's order.
        If SaveImageDialog.ShowDialog() = DialogResult.OK Then SaveImageAs(SaveImageDialog.FileName, SaveImageDialog.FilterIndex - 1)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Close goes through the form's normal closing path rather than ending the application
        ' directly.
        Close()
    End Sub

    ''' <summary>
    ''' The shortcuts that the menu items show. KeyPreview lets the form see the keys first; an item
    ''' that is disabled ignores its PerformClick.
    ''' </summary>
    Private Sub FrmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.O : OpenToolStripMenuItem.PerformClick()
                Case Keys.S : SaveToolStripMenuItem.PerformClick()
                ' Ctrl+Z goes through the menu item, so while Undo is disabled the key does
                ' nothing.
                Case Keys.Z : UndoToolStripMenuItem.PerformClick()
                Case Keys.Y : RedoToolStripMenuItem.PerformClick()
            End Select
        End If
    End Sub

    Private Sub Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoBtn.Click, UndoToolStripMenuItem.Click
        ' CanUndo is checked again here because the toolbar button calls this directly, not
        ' through PerformClick.
        If _ImageFile.CanUndo Then _ImageFile.UndoLastMove()
    End Sub

    Private Sub Redo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoBtn.Click, RedoToolStripMenuItem.Click
        If _ImageFile.CanRedo Then _ImageFile.RedoLastMove()
    End Sub

    ''' <summary>
    ''' The zoom of an entry of ZoomDropDown's list, such as "7.5%"; "Fit Screen" reads as 0, which fits.
    ''' </summary>
    Private Function ZoomListValue(ByVal _Entry As Object) As Double
        ' TrimEnd removes only trailing percent signs, and Val reads with a fixed "." decimal
        ' point regardless of the system locale, so "7.5%" becomes 7.5 on any machine.
        Return Val(Convert.ToString(_Entry).TrimEnd("%"c))
    End Function

    ''' <summary>
    ''' Applies the zoom list's entry. A resize of the window applies it again, so a fitted picture
    ''' stays fitted. Zoom ignores it while no picture is open.
    ''' </summary>
    Private Sub ZoomDropDown_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomDropDown.SelectedIndexChanged, MainLayoutPanel.Resize
        ' The same handler serves both events, so a window resize re-sends the selected entry even
        ' when the selection itself has not changed.
        _ImageFile.Zoom = ZoomListValue(ZoomDropDown.SelectedItem)
    End Sub

    ''' <summary>
    ''' Selects the first entry of the zoom list above the current zoom; none past the last.
    ''' </summary>
    Private Sub ZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomInBtn.Click, ZoomInToolStripMenuItem.Click
        ' The scan starts at 1 to skip the Fit Screen entry at index 0. With Zoom at 60 and later
        ' entries of 50%, 75% and 100%, the first entry above 60 is 75, so 75% is selected.
        ' Setting SelectedIndex raises SelectedIndexChanged, and that handler applies the zoom.
        For _Index As Integer = 1 To ZoomDropDown.Items.Count - 1
            If ZoomListValue(ZoomDropDown.Items(_Index)) > _ImageFile.Zoom Then
                ZoomDropDown.SelectedIndex = _Index
                Exit For
            End If
        Next
    End Sub

    Private Sub ZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomOutBtn.Click, ZoomOutToolStripMenuItem.Click
        ' The scan goes downward and stops at index 1, so zoom out picks the largest entry below
        ' the current zoom and never falls back to Fit Screen. With Zoom at 60, it selects 50%
        ' from the example above.
        For _Index As Integer = ZoomDropDown.Items.Count - 1 To 1 Step -1
            If ZoomListValue(ZoomDropDown.Items(_Index)) < _ImageFile.Zoom Then
                ZoomDropDown.SelectedIndex = _Index
                Exit For
            End If
        Next
    End Sub

    Private Sub FitScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FitScreenToolStripMenuItem.Click
        ' If Fit Screen is already selected, setting the same index raises no change event, so the
        ' next line sets Zoom to 0 directly to fit again.
        ZoomDropDown.SelectedIndex = 0
        _ImageFile.Zoom = 0
    End Sub

    Private Sub ToolbarItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolbarToolStripMenuItem.Click, ImageControlsToolStripMenuItem.Click
        ' sender is whichever of the two menu items was clicked; its check mark is flipped
        ' late-bound, and then both toolbars are shown or hidden from both check marks.
        sender.Checked = Not sender.Checked
        MainToolBar.Visible = ToolbarToolStripMenuItem.Checked
        ImageControlsToolBar.Visible = ImageControlsToolStripMenuItem.Checked
    End Sub

    Private Sub BatchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BatchToolStripMenuItem.Click
        ' The dialog runs modally, so the main window waits until it closes.
        FrmBatch.ShowDialog()
    End Sub

    Private Sub ImageDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageDetailsToolStripMenuItem.Click
        ' Shown modally, like the other dialogs in this region.
        FrmAnalysis.ShowDialog()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Title and version come from the assembly information.
        MsgBox(My.Application.Info.Title & " " & My.Application.Info.Version.ToString, MsgBoxStyle.Information, "About")
    End Sub
#End Region

#Region "GUI functions - Image controls"
    ''' <summary>
    ''' RotateFlip picks the operation from the button's name.
    ''' </summary>
    Private Sub RotateFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateCWBtn.Click, RotateCCWBtn.Click, Rotate180Btn.Click, FlipHorBtn.Click, FlipVerBtn.Click
        ' The button's Name is passed as a plain string, such as "RotateCWBtn", so renaming one of
        ' these buttons changes which operation RotateFlip receives.
        _ImageFile.RotateFlip(sender.Name)
    End Sub

    Private Sub ResizeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResizeBtn.Click
        FrmResize.ShowDialog()
    End Sub

    Private Sub CropBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CropBtn.Click
        ' The Crop button is swapped for Apply and Cancel before the crop view starts, and they
        ' stay in its place until EndCrop_Click.
        ShowCropButtons(True)
        _ImageFile.StartCrop()
    End Sub

    ''' <summary>
    ''' Apply crops to the selection first; both end the crop view.
    ''' </summary>
    Private Sub EndCrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyCropBtn.Click, CancelCropBtn.Click
        ' The sender is compared by reference, so only the Apply button crops; Cancel falls
        ' straight through to ending the view.
        If sender Is ApplyCropBtn Then _ImageFile.Crop()
        ' The crop view ends on both paths, after the crop when there is one.
        _ImageFile.EndCrop()
        ShowCropButtons(False)
    End Sub

    ''' <summary>
    ''' Apply stays disabled until the crop view has a selection.
    ''' </summary>
    Private Sub ShowCropButtons(ByVal _IsCropping As Boolean)
        CropBtn.Visible = Not _IsCropping
        ' Apply is reset to disabled on every call, so each new crop starts with it off, whatever
        ' the previous crop left.
        ApplyCropBtn.Enabled = False
        ApplyCropBtn.Visible = _IsCropping
        CancelCropBtn.Visible = _IsCropping
    End Sub

    Private Sub BrightnessContrast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrightnessContrastToolStripMenuItem.Click, BrightnessContrastToolStripMenuItem1.Click
        ' Brightness and contrast are reached from both the toolbar drop-down and the menu; both
        ' open the same dialog.
        FrmImageAdjustments.ShowDialog()
    End Sub

    Private Sub HSL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HSLToolStripMenuItem.Click, HSLToolStripMenuItem1.Click
        ' Both HSL items, toolbar and menu, open this one dialog.
        FrmImageAdjustmentsHSL.ShowDialog()
    End Sub

    Private Sub Alpha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlphaToolStripMenuItem.Click, AlphaToolStripMenuItem1.Click
        ' Both Alpha items share this handler and its dialog.
        FrmAlpha.ShowDialog()
    End Sub

    Private Sub Blur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlurToolStripMenuItem.Click, BlurToolStripMenuItem1.Click
        ' Both Blur items share this handler and its dialog.
        FrmBlur.ShowDialog()
    End Sub
#End Region
End Class
