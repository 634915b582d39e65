' Holds one loaded bitmap, shows it in a zoomable, draggable preview and applies edits to it, each
' edit producing a new bitmap. Every edit passes its result to SetImage, which pushes the previous
' bitmap onto a capped undo stack, clears redo and reapplies the current zoom so the layout fits
' the new size. Zoom, DisplayCenter and the drag handlers share ZoomFactor and the panel geometry.
' Zoom sizes the panels and clamps the view, DisplayCenter keeps a bitmap point in the middle of
' the window panel, and dragging moves that point. OpenImage has to run first: until it sets
' _IsSet, Zoom does nothing and the edit methods have no bitmap to work on.
Imports System.Drawing.Drawing2D
Public Class ImageFile
    ''' <summary>
    ''' The bitmap currently shown and edited. Edits replace it rather than change it in place, so
    ''' the old instance can be kept for undo.
    ''' </summary>
    Protected Friend _BMP As Bitmap
    Protected Friend _Filename As String = String.Empty
    Private _IsSet As Boolean = False

#Region "Zoom"
    ''' <summary>
    ''' Scale as a fraction, where 1 means 100%. It stays -1 until Zoom is first set.
    ''' </summary>
    Private ZoomFactor As Double = -1

    Private _ActualDisplayCenter As New Point
    ''' <summary>
    ''' A point in bitmap pixel coordinates that the setter places at the centre of the window
    ''' panel, by offsetting the preview by the centre times the scale. It reads ZoomFactor, so that
    ''' must already hold the new scale.
    ''' </summary>
    Private Property DisplayCenter() As Point
        Get
            Return _ActualDisplayCenter
        End Get
        Set(ByVal value As Point)
            _ActualDisplayCenter = value
            ImagePreview.Location = New Point((WindowPanel.Width / 2) - (value.X * ZoomFactor), (WindowPanel.Height / 2) - (value.Y * ZoomFactor))
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the scale as a percentage, and the getter rounds it to one decimal. Writing
    ''' 0 means fit-to-panel. The setter resizes the window panel and the preview, then re-centres
    ''' and clamps the view.
    ''' </summary>
    Protected Friend Property Zoom() As Double
        Get
            Return Math.Round(ZoomFactor * 100, 1)
        End Get
        Set(ByVal value As Double)
            If _IsSet Then
                WindowPanel.Hide()
                ' Fit mode scales by whichever side overflows the panel more. For example, a
                ' 2000x1000 bitmap in an 800x600 panel gives ratios 2.5 and about 1.67, so the
                ' width wins and the factor is 0.4, for an 800x400 view.
                If value = 0 Then
                    If _BMP.Width / MainPanel.Width > _BMP.Height / MainPanel.Height Then
                        ZoomFactor = MainPanel.Width / _BMP.Width
                    Else
                        ZoomFactor = MainPanel.Height / _BMP.Height
                    End If
                Else
                    ZoomFactor = value / 100
                End If
                ' The window panel takes the scaled size on any side where the image is smaller
                ' than the main panel, and is centred. In the 800x400 example it sits at (0, 100).
                Dim _TSize = MainPanel.Size
                If _BMP.Width * ZoomFactor < MainPanel.Width Then _TSize.Width = _BMP.Width * ZoomFactor
                If _BMP.Height * ZoomFactor < MainPanel.Height Then _TSize.Height = _BMP.Height * ZoomFactor
                WindowPanel.Location = New Point((MainPanel.Width - _TSize.Width) / 2, (MainPanel.Height - _TSize.Height) / 2)
                WindowPanel.Size = _TSize
                ImagePreview.Size = New Size(_BMP.Width * ZoomFactor, _BMP.Height * ZoomFactor)
                ' The hand cursor marks an image larger than the panel. ImagePreview_MouseMove
                ' only pans while this cursor is set.
                If ImagePreview.Width > MainPanel.Width Or ImagePreview.Height > MainPanel.Height Then
                    ImagePreview.Cursor = Cursors.Hand
                Else
                    ImagePreview.Cursor = Cursors.Arrow
                End If

                ' On a side that fits entirely, the centre is reset to the middle of the bitmap,
                ' so nothing remains panned there.
                If ImagePreview.Width <= MainPanel.Width Then DisplayCenter = New Point(_BMP.Width / 2, DisplayCenter.Y)
                If ImagePreview.Height <= MainPanel.Height Then DisplayCenter = New Point(DisplayCenter.X, _BMP.Height / 2)

                ' Works out where the preview should sit to keep DisplayCenter in the middle. It
                ' is then clamped so the preview's edges never move inside the window panel. The
                ' centre is recomputed from the clamped position so it matches what is shown.
                Dim _Location As New Point((0 - DisplayCenter.X) * ZoomFactor + WindowPanel.Width / 2, (0 - DisplayCenter.Y) * ZoomFactor + WindowPanel.Height / 2)
                If _Location.X > 0 Then _Location.X = 0
                If _Location.Y > 0 Then _Location.Y = 0
                If _Location.X < WindowPanel.Width - ImagePreview.Width Then _Location.X = WindowPanel.Width - ImagePreview.Width
                If _Location.Y < WindowPanel.Height - ImagePreview.Height Then _Location.Y = WindowPanel.Height - ImagePreview.Height
                DisplayCenter = New Point((WindowPanel.Width / 2 - _Location.X) / ZoomFactor, (WindowPanel.Height / 2 - _Location.Y) / ZoomFactor)

                WindowPanel.Show()
            End If
        End Set
    End Property
#End Region

#Region "Undo & Redo"
    ''' <summary>
    ''' Each list holds earlier bitmaps whole, not differences, and the newest entry is last.
    ''' </summary>
    Private UndoList As New List(Of ImageTransaction)
    Private RedoList As New List(Of ImageTransaction)
    ''' <summary>
    ''' SetImage trims the undo list back to this count by dropping the oldest entry.
    ''' </summary>
    Private Const MaxUndo As Int32 = 8

    ''' <summary>
    ''' Wraps one stored bitmap in the undo and redo lists.
    ''' </summary>
    Private Class ImageTransaction
        Protected Friend _TImage As Bitmap
        Protected Friend Sub New(ByVal value As Bitmap)
            Me._TImage = value
        End Sub
    End Class
    Protected Friend ReadOnly Property CanRedo() As Boolean
        Get
            Return RedoList.Count > 0
        End Get
    End Property
    Protected Friend ReadOnly Property CanUndo() As Boolean
        Get
            Return UndoList.Count > 0
        End Get
    End Property
#End Region
#Region "Function"
    Protected Friend ReadOnly Property IsSet() As Boolean
        Get
            Return _IsSet
        End Get
    End Property
    Protected Friend ReadOnly Property _Bitmap() As Bitmap
        Get
            Return _BMP
        End Get
    End Property
    ''' <summary>
    ''' Loads a file as the current image and moves it to the end of the recent-files list, which
    ''' keeps at most 10 entries and drops the oldest first. With _FirstTime set, the history is
    ''' cleared and a starting zoom is chosen. Otherwise the undo history is kept.
    ''' </summary>
    Protected Friend Sub OpenImage(ByVal _File As String, ByVal _FirstTime As Boolean)
        If _FirstTime Then
            UndoList.Clear()
            RedoList.Clear()
        End If
        ' Any failure while updating the recent-files setting is ignored, so the image still
        ' loads.
        Try
            If My.Settings.RecentFiles.Contains(_File) Then My.Settings.RecentFiles.Remove(_File)
            My.Settings.RecentFiles.Add(_File)
            If My.Settings.RecentFiles.Count > 10 Then My.Settings.RecentFiles.RemoveAt(0)
        Catch
        End Try
        FrmMain.UpdateRecentFilesList()

        Dim TEMP_BMP As Bitmap
        ' The bytes are read fully into memory, and the decoded image is redrawn onto a new
        ' bitmap. The result therefore depends on neither the file nor the stream once these
        ' blocks dispose them.
        Using _TStream As New IO.MemoryStream(IO.File.ReadAllBytes(_File))
            Using _TImage As Bitmap = Bitmap.FromStream(_TStream)
                TEMP_BMP = New Bitmap(_TImage.Width, _TImage.Height)
                Using _TGraphics As Graphics = Graphics.FromImage(TEMP_BMP)
                    _TGraphics.DrawImage(_TImage, New Rectangle(0, 0, _TImage.Width, _TImage.Height))
                End Using
            End Using
        End Using
        _Filename = _File
        _IsSet = True
        _BMP = TEMP_BMP
        ImagePreview.Image = _BMP
        ' An image larger than the panel opens in fit mode (dropdown entry 0, Zoom 0). Otherwise
        ' it opens at 100%.
        If _FirstTime Then
            If TEMP_BMP.Width > MainPanel.Width Or TEMP_BMP.Height > MainPanel.Height Then
                FrmMain.ZoomDropDown.SelectedIndex = 0
                Me.Zoom = 0
            Else
                FrmMain.ZoomDropDown.SelectedItem = "100%"
                Me.Zoom = 100
            End If
            WindowPanel.Show()
        End If
    End Sub
    ''' <summary>
    ''' The single path by which edits take effect. The replaced bitmap goes onto the undo list, any
    ''' redo history is dropped, and the zoom is reapplied at the same scale so the panels match the
    ''' new dimensions.
    ''' </summary>
    Protected Friend Sub SetImage(ByVal value As Bitmap)
        UndoList.Add(New ImageTransaction(_BMP))
        ' After adding the ninth entry, the oldest one is removed, so at most 8 undo steps remain.
        If UndoList.Count = MaxUndo + 1 Then UndoList.RemoveAt(0)
        RedoList.Clear()

        _BMP = value
        ImagePreview.Image = _BMP
        Me.Zoom = ZoomFactor * 100

        FrmMain.EnableDisable_UndoRedo()
    End Sub
    ''' <summary>
    ''' Swaps the current bitmap with the newest undo entry, keeping the current one for redo. Last
    ''' fails on an empty list, so callers should check CanUndo first.
    ''' </summary>
    Protected Friend Sub UndoLastMove()
        RedoList.Add(New ImageTransaction(_BMP))
        _BMP = UndoList.Last._TImage
        UndoList.RemoveAt(UndoList.Count - 1)
        ImagePreview.Image = _BMP
        Me.Zoom = ZoomFactor * 100

        FrmMain.EnableDisable_UndoRedo()
        FrmMain.EnableDisable_ToolBarControls()
    End Sub
    ''' <summary>
    ''' The mirror of UndoLastMove: the current bitmap goes to the undo list and the newest redo
    ''' entry becomes current. Check CanRedo before calling.
    ''' </summary>
    Protected Friend Sub RedoLastMove()
        UndoList.Add(New ImageTransaction(_BMP))
        _BMP = RedoList.Last._TImage
        RedoList.RemoveAt(RedoList.Count - 1)
        ImagePreview.Image = _BMP
        Me.Zoom = ZoomFactor * 100

        FrmMain.EnableDisable_UndoRedo()
        FrmMain.EnableDisable_ToolBarControls()
    End Sub
#Region "Effects"
#Region "Adjustment"
    ''' <summary>
    ''' Copies the rectangle reported by the crop preview, in bitmap pixels, into a new bitmap of
    ''' exactly that size, with its top-left corner at (0, 0).
    ''' </summary>
    Protected Friend Sub Crop()
        Dim TEMP_BMP As New Bitmap(_CropPreview.GetRectangle().Width, _CropPreview.GetRectangle().Height)
        Dim TEMP_GRAPHIC As Graphics = Graphics.FromImage(TEMP_BMP)
        TEMP_GRAPHIC.InterpolationMode = InterpolationMode.HighQualityBicubic
        TEMP_GRAPHIC.Clear(Color.Transparent)
        TEMP_GRAPHIC.DrawImage(_BMP, New Rectangle(0, 0, _CropPreview.GetRectangle().Width, _CropPreview.GetRectangle().Height), _CropPreview.GetRectangle(), GraphicsUnit.Pixel)
        SetImage(TEMP_BMP)
        TEMP_GRAPHIC.Dispose()
    End Sub
    ''' <summary>
    ''' The operation is matched by substring, and only the first matching branch runs. A string
    ''' that matches no branch still passes an unchanged clone to SetImage, which adds an undo step.
    ''' </summary>
    Protected Friend Sub RotateFlip(ByVal _Operation As String)
        Dim TEMP_BMP As Bitmap = _BMP.Clone
        If _Operation.Contains("RotateCW") Then
            TEMP_BMP.RotateFlip(RotateFlipType.Rotate90FlipNone)
        ElseIf _Operation.Contains("RotateCCW") Then
            TEMP_BMP.RotateFlip(RotateFlipType.Rotate270FlipNone)
        ElseIf _Operation.Contains("Rotate180") Then
            TEMP_BMP.RotateFlip(RotateFlipType.Rotate180FlipNone)
        ElseIf _Operation.Contains("FlipHor") Then
            TEMP_BMP.RotateFlip(RotateFlipType.RotateNoneFlipX)
        ElseIf _Operation.Contains("FlipVer") Then
            ' Rotating 180 degrees and then flipping horizontally gives a vertical flip.
            TEMP_BMP.RotateFlip(RotateFlipType.Rotate180FlipX)
        End If
        SetImage(TEMP_BMP)
    End Sub
    ''' <summary>
    ''' Produces a scaled copy of the image at the given size. The aspect ratio is not preserved.
    ''' </summary>
    Protected Friend Sub ResizeImg(ByVal _Size As Size)
        SetImage(New Bitmap(_BMP, _Size))
    End Sub
    ''' <summary>
    ''' Pans by moving the preview with the mouse. The new left edge is the current left plus the
    ''' movement since the grab point. For example, a left of -100, a grab point at x 50 and a mouse
    ''' at x 60 give -90, which is then clamped like in Zoom.
    ''' </summary>
    Private Sub ImagePreview_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImagePreview.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left And ImagePreview.Cursor.Equals(Cursors.Hand) Then
            Dim _Location As New Point(ImagePreview.Left - MouseLoc.X + e.X, ImagePreview.Top - MouseLoc.Y + e.Y)
            If _Location.X > 0 Then _Location.X = 0
            If _Location.Y > 0 Then _Location.Y = 0
            If _Location.X < WindowPanel.Width - ImagePreview.Width Then _Location.X = WindowPanel.Width - ImagePreview.Width
            If _Location.Y < WindowPanel.Height - ImagePreview.Height Then _Location.Y = WindowPanel.Height - ImagePreview.Height
            ' If an axis was clamped, the grab point on that axis moves to the cursor, so dragging
            ' back moves the image at once.
            If _Location.X <> ImagePreview.Left - MouseLoc.X + e.X Then MouseLoc.X = e.X
            If _Location.Y <> ImagePreview.Top - MouseLoc.Y + e.Y Then MouseLoc.Y = e.Y
            DisplayCenter = New Point((WindowPanel.Width / 2 - _Location.X) / ZoomFactor, (WindowPanel.Height / 2 - _Location.Y) / ZoomFactor)
            WindowPanel.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Grab position in preview coordinates, recorded on mouse down and adjusted while dragging.
    ''' </summary>
    Private MouseLoc As Point
    Private Sub ImagePreview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImagePreview.MouseDown
        MouseLoc = New Point(e.X, e.Y)
    End Sub
#End Region
#Region "Crop Preview"
    ''' <summary>
    ''' Swaps the preview for the crop host, giving the crop view the same bitmap, window size,
    ''' scale and centre so it matches the current view. EndCrop reverses the swap.
    ''' </summary>
    Protected Friend Sub StartCrop()
        ImagePreview.Hide()
        _CropPreviewHost.Show()
        _CropPreviewHost.Size = ImagePreview.Size
        _CropPreview.SetImage(_BMP, WindowPanel.Size, ZoomFactor, DisplayCenter.X, DisplayCenter.Y)
    End Sub
    Protected Friend Sub EndCrop()
        _CropPreviewHost.Hide()
        _CropPreview.ClearImage()
        ImagePreview.Show()
    End Sub
#End Region
#End Region
#Region "Advanced"
    ''' <summary>
    ''' Redraws the whole bitmap through a 5x5 GDI+ colour matrix. Rows stand for the input red,
    ''' green, blue, alpha and offset, and columns for the output channels.
    ''' </summary>
    Private Sub ColorMatrixFilter(ByVal _MatrixArray As Single()())
        Dim TEMP_BMP As New Bitmap(_BMP.Width, _BMP.Height)
        Dim TEMP_GRAPHIC As Graphics = Graphics.FromImage(TEMP_BMP)
        TEMP_GRAPHIC.Clear(Color.Transparent)
        Dim MATRIX As New Imaging.ColorMatrix(_MatrixArray)
        Dim ATTRIBUTE As New Imaging.ImageAttributes()
        ATTRIBUTE.SetColorMatrix(MATRIX, Imaging.ColorMatrixFlag.Default, Imaging.ColorAdjustType.Bitmap)
        TEMP_GRAPHIC.DrawImage(_BMP, New Rectangle(0, 0, _BMP.Width, _BMP.Height), 0, 0, _BMP.Width, _BMP.Height, GraphicsUnit.Pixel, ATTRIBUTE)
        SetImage(TEMP_BMP)
        TEMP_GRAPHIC.Dispose()
        ATTRIBUTE.Dispose()
    End Sub
#Region "Colors"
    ''' <summary>
    ''' Each output channel becomes 0.299R + 0.587G + 0.114B. For example, R=200, G=100, B=50 gives
    ''' about 124 in all three channels.
    ''' </summary>
    Protected Friend Sub GrayScaleImg()
        ColorMatrixFilter(New Single()() {
            New Single() {0.299, 0.299, 0.299, 0, 0},
            New Single() {0.587, 0.587, 0.587, 0, 0},
            New Single() {0.114, 0.114, 0.114, 0, 0},
            New Single() {0, 0, 0, 1, 0},
            New Single() {0, 0, 0, 0, 1}})
    End Sub
    ''' <summary>
    ''' The sepia weights can add up to more than 1, so results are clamped at 255. White becomes
    ''' 255, 255 and about 239.
    ''' </summary>
    Protected Friend Sub SepiaImg()
        ColorMatrixFilter(New Single()() {
            New Single() {0.393, 0.349, 0.272, 0, 0},
            New Single() {0.769, 0.686, 0.534, 0, 0},
            New Single() {0.189, 0.168, 0.131, 0, 0},
            New Single() {0, 0, 0, 1, 0},
            New Single() {0, 0, 0, 0, 1}})
    End Sub
#End Region
    ''' <summary>
    ''' Steps through the locked pixel bytes 4 at a time and inverts the first three bytes of each
    ''' group. For a 32-bit pixel those are the colour channels, so the fourth byte, alpha, stays as
    ''' it was.
    ''' </summary>
    Protected Friend Sub InvertImg()
        Dim _TEMPBMP As New Bitmap(_BMP)
        Dim _TBMPData As Imaging.BitmapData = _TEMPBMP.LockBits(New Rectangle(0, 0, _TEMPBMP.Width, _TEMPBMP.Height), Imaging.ImageLockMode.ReadWrite, _TEMPBMP.PixelFormat)
        Dim _TPoint As IntPtr = _TBMPData.Scan0
        Dim _TValue(_TBMPData.Stride * _TBMPData.Height - 1) As Byte
        System.Runtime.InteropServices.Marshal.Copy(_TPoint, _TValue, 0, _TValue.Length)
        For i As Int32 = LBound(_TValue) To UBound(_TValue) Step 4
            _TValue(i) = 255 - _TValue(i)
            _TValue(i + 1) = 255 - _TValue(i + 1)
            _TValue(i + 2) = 255 - _TValue(i + 2)
        Next
        System.Runtime.InteropServices.Marshal.Copy(_TValue, 0, _TPoint, _TValue.Length)
        _TEMPBMP.UnlockBits(_TBMPData)
        SetImage(_TEMPBMP)
    End Sub
    ''' <summary>
    ''' Each pixel's colour bytes become the absolute difference from the pixel one step down and
    ''' one step right, plus 128, capped at 255. Flat areas turn mid-grey. The loop assumes rows are
    ''' exactly Width*4 bytes long.
    ''' </summary>
    Protected Friend Sub EmbossImg()
        Dim _TEMPBMP As New Bitmap(_BMP)
        Dim _TBMPData As Imaging.BitmapData = _TEMPBMP.LockBits(New Rectangle(0, 0, _TEMPBMP.Width, _TEMPBMP.Height), Imaging.ImageLockMode.ReadWrite, _TEMPBMP.PixelFormat)
        Dim _TPoint As IntPtr = _TBMPData.Scan0
        Dim _TValue(_TBMPData.Stride * _TBMPData.Height - 1) As Byte
        System.Runtime.InteropServices.Marshal.Copy(_TPoint, _TValue, 0, _TBMPData.Stride * _TBMPData.Height)
        For _Index As Int32 = 0 To _TBMPData.Stride * _TBMPData.Height - 2 Step 4
            ' The last pixel in each row and every pixel in the last row have no down-right
            ' neighbour, so they are set to plain grey 128.
            If (_Index + 4) Mod (_TEMPBMP.Width * 4) = 0 Then
                _TValue(_Index) = 128
                _TValue(_Index + 1) = 128
                _TValue(_Index + 2) = 128
            ElseIf Int(_Index / (_TEMPBMP.Width * 4)) = _TEMPBMP.Height - 1 Then
                _TValue(_Index) = 128
                _TValue(_Index + 1) = 128
                _TValue(_Index + 2) = 128
            Else
                Dim _Temp As Int32 = _Index + (_TEMPBMP.Width + 1) * 4
                _TValue(_Index) = Math.Min(Math.Abs(CInt(_TValue(_Index)) - _TValue(_Temp)) + 128, 255)
                _TValue(_Index + 1) = Math.Min(Math.Abs(CInt(_TValue(_Index + 1)) - _TValue(_Temp + 1)) + 128, 255)
                _TValue(_Index + 2) = Math.Min(Math.Abs(CInt(_TValue(_Index + 2)) - _TValue(_Temp + 2)) + 128, 255)
            End If
        Next
        System.Runtime.InteropServices.Marshal.Copy(_TValue, 0, _TPoint, _TBMPData.Stride * _TBMPData.Height)
        _TEMPBMP.UnlockBits(_TBMPData)
        SetImage(_TEMPBMP)
    End Sub
    ''' <summary>
    ''' Applies a 3x3 kernel whose centre weight is 10 and whose four edge neighbours weigh -2 each,
    ''' to the first three bytes of every inner pixel. The outermost ring of pixels is left
    ''' unchanged.
    ''' </summary>
    Protected Friend Sub SharpenImg()
        Dim strength As Single = 10
        Dim sharpen As Single()() = {New Single() {0, -2, 0}, _
                                     New Single() {-2, strength, -2}, _
                                     New Single() {0, -2, 0}}
        ' The kernel weights add up to 2, so dividing by this keeps flat areas unchanged. For
        ' example, all values at 100 give 1000 - 800 = 200, and 200 / 2 = 100.
        Dim factor As Single = strength - 8

        Dim _TEMPBMP As New Bitmap(_BMP)
        Dim _TBMPData As Imaging.BitmapData = _TEMPBMP.LockBits(New Rectangle(0, 0, _TEMPBMP.Width, _TEMPBMP.Height), Imaging.ImageLockMode.ReadWrite, _TEMPBMP.PixelFormat)
        Dim _TPoint As IntPtr = _TBMPData.Scan0
        Dim _TValue(_TBMPData.Stride * _TBMPData.Height - 1) As Byte
        System.Runtime.InteropServices.Marshal.Copy(_TPoint, _TValue, 0, _TValue.Length)

        ' The row length in 4-byte pixels, taken from the stride, so each row step lands on the
        ' start of a row.
        Dim _Width As Int32 = _TBMPData.Stride / 4
        Dim _Height As Int32 = _TBMPData.Height
        ' Reads come from this unchanged copy, so pixels already sharpened do not feed into their
        ' neighbours' sums.
        Dim _TempValue(_TBMPData.Stride * _Height - 1) As Byte
        For col As Int32 = 0 To _TValue.Length - 1
            _TempValue(col) = _TValue(col)
        Next
        Dim _Temp As Int32 = 0
        ' Row starts run from the second row to the second-to-last row, and columns skip the first
        ' and last pixel, so every kernel tap stays inside the buffer.
        For row As Int32 = _Width To (_Height - 2) * _Width Step _Width
            For col As Int32 = row + 1 To row + _Width - 2
                _Temp = (CInt(sharpen(0)(0) * _TempValue(((col - _Width) - 1) * 4) + _
                          sharpen(0)(1) * _TempValue(((col - _Width)) * 4) + _
                          sharpen(0)(2) * _TempValue(((col - _Width) + 1) * 4) + _
                          sharpen(1)(0) * _TempValue(((col) - 1) * 4) + _
                          sharpen(1)(1) * _TempValue(((col)) * 4) + _
                          sharpen(1)(2) * _TempValue(((col) + 1) * 4) + _
                          sharpen(2)(0) * _TempValue(((col + _Width) - 1) * 4) + _
                          sharpen(2)(1) * _TempValue(((col + _Width)) * 4) + _
                          sharpen(2)(2) * _TempValue(((col + _Width) + 1) * 4)))
                ' The scaled sum is converted back to an integer and clamped to 0 to 255 before
                ' being stored as a byte.
                _Temp = _Temp / factor
                If _Temp < 0 Then _Temp = 0
                If _Temp > 255 Then _Temp = 255
                _TValue(col * 4) = CByte(_Temp)

                _Temp = (CInt(sharpen(0)(0) * _TempValue(((col - _Width) - 1) * 4 + 1) + _
                          sharpen(0)(1) * _TempValue(((col - _Width)) * 4 + 1) + _
                          sharpen(0)(2) * _TempValue(((col - _Width) + 1) * 4 + 1) + _
                          sharpen(1)(0) * _TempValue(((col) - 1) * 4 + 1) + _
                          sharpen(1)(1) * _TempValue(((col)) * 4 + 1) + _
                          sharpen(1)(2) * _TempValue(((col) + 1) * 4 + 1) + _
                          sharpen(2)(0) * _TempValue(((col + _Width) - 1) * 4 + 1) + _
                          sharpen(2)(1) * _TempValue(((col + _Width)) * 4 + 1) + _
                          sharpen(2)(2) * _TempValue(((col + _Width) + 1) * 4 + 1)))
                _Temp = _Temp / factor
                If _Temp < 0 Then _Temp = 0
                If _Temp > 255 Then _Temp = 255
                _TValue(col * 4 + 1) = CByte(_Temp)

                _Temp = (CInt(sharpen(0)(0) * _TempValue(((col - _Width) - 1) * 4 + 2) + _
                          sharpen(0)(1) * _TempValue(((col - _Width)) * 4 + 2) + _
                          sharpen(0)(2) * _TempValue(((col - _Width) + 1) * 4 + 2) + _
                          sharpen(1)(0) * _TempValue(((col) - 1) * 4 + 2) + _
                          sharpen(1)(1) * _TempValue(((col)) * 4 + 2) + _
                          sharpen(1)(2) * _TempValue(((col) + 1) * 4 + 2) + _
                          sharpen(2)(0) * _TempValue(((col + _Width) - 1) * 4 + 2) + _
                          sharpen(2)(1) * _TempValue(((col + _Width)) * 4 + 2) + _
                          sharpen(2)(2) * _TempValue(((col + _Width) + 1) * 4 + 2)))
                _Temp = _Temp / factor
                If _Temp < 0 Then _Temp = 0
                If _Temp > 255 Then _Temp = 255
                _TValue(col * 4 + 2) = CByte(_Temp)
            Next
        Next
        System.Runtime.InteropServices.Marshal.Copy(_TValue, 0, _TPoint, _TValue.Length)
        _TEMPBMP.UnlockBits(_TBMPData)

        SetImage(_TEMPBMP)
    End Sub
#End Region
#End Region
End Class
