' Runs the image filter menu on the main form, where each filter has two menu items that the
' handlers treat as one. Clicking an item passes the committed bitmap `_ImageFile._BMP` to the
' matching shared `Filters` function, and `_ImageFile.SetImage` stores the result. Hovering an
' item applies the same filter to a reduced copy and shows it only in `_ImageFile.ImagePreview`.
' Leaving the item puts `_BMP` back in that box, so a preview lasts only while the pointer is on
' the item. Each handler that does work shows a wait cursor and disables the form while the filter
' runs, then turns both back.
Imports Microsoft.Win32
Imports System.Windows.Forms

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "GUI functions - Frame"


    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to these items. A name and its "1"
    ''' counterpart always land in the same branch of every handler.
    ''' </summary>
    Friend WithEvents NashvilleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LordKalvinToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaltAndPepperToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BigCityToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FlavorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MeridianToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SiestaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AppleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PenSketchToolStripMenuItem As ToolStripMenuItem

#End Region

#Region "GUI functions - MainMenu"


    ''' <summary>
    ''' Picks the filter by comparing `sender` with each item's reference. It then calls
    ''' `_ImageFile`'s own methods, such as `EmbossImg`, rather than the `Filters` functions that
    ''' `FilterItem_Click` uses, and it has no Handles clause of its own.
    ''' </summary>
    Private Sub ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' The filter runs on the UI thread, so the form is disabled and shows a wait cursor to
        ' block further clicks until the call returns.
        Cursor = Cursors.WaitCursor
        Enabled = False

        ' `Or` does not short-circuit, so both `Equals` calls run. This is harmless, since neither
        ' call has side effects.
        If sender.Equals(EmbossToolStripMenuItem) Or sender.Equals(EmbossToolStripMenuItem1) Then
            _ImageFile.EmbossImg()
        ElseIf sender.Equals(SepiaToolStripMenuItem) Or sender.Equals(SepiaToolStripMenuItem1) Then
            _ImageFile.SepiaImg()
        ElseIf sender.Equals(GrayscaleToolStripMenuItem) Or sender.Equals(GrayscaleToolStripMenuItem1) Then
            _ImageFile.GrayScaleImg()
        ElseIf sender.Equals(InvertToolStripMenuItem) Or sender.Equals(InvertToolStripMenuItem1) Then
            _ImageFile.InvertImg()
        ElseIf sender.Equals(SharpenToolStripMenuItem) Or sender.Equals(SharpenToolStripMenuItem1) Then
            _ImageFile.SharpenImg()
        End If

        ' Turns the form back on and sets the cursor to Arrow. This does not restore whatever
        ' cursor was shown before.
        Enabled = True
        Cursor = Cursors.Arrow

    End Sub


#End Region

#Region "GUI functions - The filters!"

    Private Sub FiltersBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltersBtn.Click

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Commits a filter to the image. Only the first matching ElseIf branch runs. A sender that
    ''' matches no branch leaves the image and preview unchanged, but still toggles the cursor and
    ''' the enabled state.
    ''' </summary>
    Private Sub FilterItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InvertToolStripMenuItem1.Click, GrayscaleToolStripMenuItem1.Click, SepiaToolStripMenuItem1.Click, InvertToolStripMenuItem.Click, GrayscaleToolStripMenuItem.Click, SepiaToolStripMenuItem.Click, EmbossToolStripMenuItem.Click, EmbossToolStripMenuItem1.Click, SharpenToolStripMenuItem.Click, SharpenToolStripMenuItem1.Click, TwoToneToolStripMenuItem1.Click, GothamReturnsToolStripMenuItem1.Click, ToastyToolStripMenuItem1.Click, _
        SiestaToolStripMenuItem1.Click, AppleToolStripMenuItem1.Click, PenSketchToolStripMenuItem1.Click, MeridianToolStripMenuItem1.Click, FlavorToolStripMenuItem1.Click, BigCityToolStripMenuItem1.Click, SaltAndPepperToolStripMenuItem1.Click, LordKalvinToolStripMenuItem1.Click, NashvilleToolStripMenuItem1.Click, TwoToneToolStripMenuItem.Click, GothamReturnsToolStripMenuItem.Click, ToastyToolStripMenuItem.Click


        ' Some filters, like the sharpen and emboss kernels, may take a while on a full-size
        ' bitmap. The form stays disabled until the chosen call returns.
        Cursor = Cursors.WaitCursor
        Enabled = False


        If sender.Equals(GrayscaleToolStripMenuItem) Or sender.Equals(GrayscaleToolStripMenuItem1) Then
            ' Every branch has the same shape. The `Filters` function reads the full-size `_BMP`,
            ' and `SetImage` receives the returned bitmap. Later hover previews and
            ' `Filter_MouseLeave` then work from whatever `SetImage` leaves in `_BMP`.
            _ImageFile.SetImage(Filters.Grayscale(_ImageFile._BMP))
        ElseIf sender.Equals(SepiaToolStripMenuItem) Or sender.Equals(SepiaToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.Sepia(_ImageFile._BMP))
        ElseIf sender.Equals(InvertToolStripMenuItem) Or sender.Equals(InvertToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.Invert(_ImageFile._BMP))
        ElseIf sender.Equals(EmbossToolStripMenuItem) Or sender.Equals(EmbossToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.Emboss(_ImageFile._BMP))
        ElseIf sender.Equals(SharpenToolStripMenuItem) Or sender.Equals(SharpenToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.Sharpen(_ImageFile._BMP))

        ElseIf sender.Equals(TwoToneToolStripMenuItem) Or sender.Equals(TwoToneToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.TwoTone(_ImageFile._BMP))
        ElseIf sender.Equals(GothamReturnsToolStripMenuItem) Or sender.Equals(GothamReturnsToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.GothamReturns(_ImageFile._BMP))
        ElseIf sender.Equals(ToastyToolStripMenuItem) Or sender.Equals(ToastyToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.Toasty(_ImageFile._BMP))

        ElseIf sender.Equals(NashvilleToolStripMenuItem) Or sender.Equals(NashvilleToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.Nashville(_ImageFile._BMP))
        ElseIf sender.Equals(LordKalvinToolStripMenuItem) Or sender.Equals(LordKalvinToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.LordKalvin(_ImageFile._BMP))
        ElseIf sender.Equals(SaltAndPepperToolStripMenuItem) Or sender.Equals(SaltAndPepperToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.SaltAndPepper(_ImageFile._BMP))

        ElseIf sender.Equals(BigCityToolStripMenuItem) Or sender.Equals(BigCityToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.BigCity(_ImageFile._BMP))
        ElseIf sender.Equals(FlavorToolStripMenuItem) Or sender.Equals(FlavorToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.Flavor(_ImageFile._BMP))
        ElseIf sender.Equals(MeridianToolStripMenuItem) Or sender.Equals(MeridianToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.Meridian(_ImageFile._BMP))

        ElseIf sender.Equals(SiestaToolStripMenuItem) Or sender.Equals(SiestaToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.Siesta(_ImageFile._BMP))
        ElseIf sender.Equals(AppleToolStripMenuItem) Or sender.Equals(AppleToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.Apple(_ImageFile._BMP))
        ElseIf sender.Equals(PenSketchToolStripMenuItem) Or sender.Equals(PenSketchToolStripMenuItem1) Then
            _ImageFile.SetImage(Filters.PenSketch(_ImageFile._BMP))

        End If

        ' Restoring the form and the cursor comes after `SetImage`, so the user cannot start a
        ' second filter while the first is still being committed.
        Enabled = True
        Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Shows a preview of the filter for the hovered item, without changing `_BMP`. It is wired to
    ''' the same 25 items as `FilterItem_Click` and `Filter_MouseLeave`, so every preview shown here
    ''' is removed when the pointer leaves.
    ''' </summary>
    Private Sub Filter_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles InvertToolStripMenuItem1.MouseEnter, GrayscaleToolStripMenuItem1.MouseEnter, SepiaToolStripMenuItem1.MouseEnter, InvertToolStripMenuItem.MouseEnter, GrayscaleToolStripMenuItem.MouseEnter, SepiaToolStripMenuItem.MouseEnter, EmbossToolStripMenuItem.MouseEnter, EmbossToolStripMenuItem1.MouseEnter, SharpenToolStripMenuItem.MouseEnter, SharpenToolStripMenuItem1.MouseEnter, TwoToneToolStripMenuItem1.MouseEnter, GothamReturnsToolStripMenuItem1.MouseEnter, ToastyToolStripMenuItem1.MouseEnter, _
        SiestaToolStripMenuItem1.MouseEnter, AppleToolStripMenuItem1.MouseEnter, PenSketchToolStripMenuItem1.MouseEnter, MeridianToolStripMenuItem1.MouseEnter, FlavorToolStripMenuItem1.MouseEnter, BigCityToolStripMenuItem1.MouseEnter, SaltAndPepperToolStripMenuItem1.MouseEnter, LordKalvinToolStripMenuItem1.MouseEnter, NashvilleToolStripMenuItem1.MouseEnter, TwoToneToolStripMenuItem.MouseEnter, GothamReturnsToolStripMenuItem.MouseEnter, ToastyToolStripMenuItem.MouseEnter


        ' Building the preview can still take time, so the form is disabled here as it is for a
        ' click.
        Cursor = Cursors.WaitCursor
        Enabled = False

        ' ResizeIfLarge always returns a separate bitmap, a reduced copy or a clone. That lets it
        ' be disposed below without disposing _BMP.
        Dim resizedBmp As Bitmap = Filters.ResizeIfLarge(_ImageFile._BMP)

        ' Each branch assigns the filter output straight to `ImagePreview.Image`. Nothing is
        ' passed to `SetImage`, so `_BMP` keeps its committed content.
        If sender.Equals(GrayscaleToolStripMenuItem) Or sender.Equals(GrayscaleToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.Grayscale(resizedBmp)
        ElseIf sender.Equals(SepiaToolStripMenuItem) Or sender.Equals(SepiaToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.Sepia(resizedBmp)
        ElseIf sender.Equals(InvertToolStripMenuItem) Or sender.Equals(InvertToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.Invert(resizedBmp)
        ElseIf sender.Equals(EmbossToolStripMenuItem) Or sender.Equals(EmbossToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.Emboss(resizedBmp)
        ElseIf sender.Equals(SharpenToolStripMenuItem) Or sender.Equals(SharpenToolStripMenuItem1) Then
            ' This branch filters `_ImageFile._BMP` directly rather than `resizedBmp`. The preview
            ' is therefore built at full size for this item.
            _ImageFile.ImagePreview.Image = Filters.Sharpen(_ImageFile._BMP)

        ElseIf sender.Equals(TwoToneToolStripMenuItem) Or sender.Equals(TwoToneToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.TwoTone(resizedBmp)
        ElseIf sender.Equals(GothamReturnsToolStripMenuItem) Or sender.Equals(GothamReturnsToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.GothamReturns(resizedBmp)
        ElseIf sender.Equals(ToastyToolStripMenuItem) Or sender.Equals(ToastyToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.Toasty(resizedBmp)

        ElseIf sender.Equals(NashvilleToolStripMenuItem) Or sender.Equals(NashvilleToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.Nashville(resizedBmp)
        ElseIf sender.Equals(LordKalvinToolStripMenuItem) Or sender.Equals(LordKalvinToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.LordKalvin(resizedBmp)
        ElseIf sender.Equals(SaltAndPepperToolStripMenuItem) Or sender.Equals(SaltAndPepperToolStripMenuItem1) Then
            ' SaltAndPepper also previews from the full-size _BMP.
            _ImageFile.ImagePreview.Image = Filters.SaltAndPepper(_ImageFile._BMP)

        ElseIf sender.Equals(BigCityToolStripMenuItem) Or sender.Equals(BigCityToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.BigCity(resizedBmp)
        ElseIf sender.Equals(FlavorToolStripMenuItem) Or sender.Equals(FlavorToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.Flavor(resizedBmp)
        ElseIf sender.Equals(MeridianToolStripMenuItem) Or sender.Equals(MeridianToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.Meridian(resizedBmp)

        ElseIf sender.Equals(SiestaToolStripMenuItem) Or sender.Equals(SiestaToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.Siesta(resizedBmp)
        ElseIf sender.Equals(AppleToolStripMenuItem) Or sender.Equals(AppleToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.Apple(resizedBmp)
        ElseIf sender.Equals(PenSketchToolStripMenuItem) Or sender.Equals(PenSketchToolStripMenuItem1) Then
            _ImageFile.ImagePreview.Image = Filters.PenSketch(resizedBmp)

        End If

        Enabled = True
        Cursor = Cursors.Arrow

        ' Disposal happens only after the `If` block, once the chosen filter has finished reading
        ' `resizedBmp`.
        resizedBmp.Dispose()

    End Sub

    ''' <summary>
    ''' Handles the MouseLeave event for the same set of filter items.
    ''' </summary>
    Private Sub Filter_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles InvertToolStripMenuItem1.MouseLeave, GrayscaleToolStripMenuItem1.MouseLeave, SepiaToolStripMenuItem1.MouseLeave, InvertToolStripMenuItem.MouseLeave, GrayscaleToolStripMenuItem.MouseLeave, SepiaToolStripMenuItem.MouseLeave, EmbossToolStripMenuItem.MouseLeave, EmbossToolStripMenuItem1.MouseLeave, SharpenToolStripMenuItem.MouseLeave, SharpenToolStripMenuItem1.MouseLeave, TwoToneToolStripMenuItem1.MouseLeave, GothamReturnsToolStripMenuItem1.MouseLeave, ToastyToolStripMenuItem1.MouseLeave, _
        SiestaToolStripMenuItem1.MouseLeave, AppleToolStripMenuItem1.MouseLeave, PenSketchToolStripMenuItem1.MouseLeave, MeridianToolStripMenuItem1.MouseLeave, FlavorToolStripMenuItem1.MouseLeave, BigCityToolStripMenuItem1.MouseLeave, SaltAndPepperToolStripMenuItem1.MouseLeave, LordKalvinToolStripMenuItem1.MouseLeave, NashvilleToolStripMenuItem1.MouseLeave, TwoToneToolStripMenuItem.MouseLeave, GothamReturnsToolStripMenuItem.MouseLeave, ToastyToolStripMenuItem.MouseLeave

        ' Leaving an item puts the committed _BMP back in the preview box, so an uncommitted hover
        ' result stops showing.
        _ImageFile.ImagePreview.Image = _ImageFile._BMP


    End Sub

#End Region


    ''' <summary>
    ''' `Process.Start` with a web address asks the operating system shell to open it in the default
    ''' handler, usually a browser. The call returns without waiting for that program.
    ''' </summary>
    Private Sub WwwpelrilincomToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WwwpelrilincomToolStripMenuItem.Click
        Process.Start("http://www.vendor-site.example")
    End Sub

End Class
