' Shows a bitmap scaled and positioned inside a canvas and lets the user drag out a crop
' selection, which is mapped back to bitmap pixel coordinates. SetImage must run before
' GetRectangle, because it stores the zoom factor and image offset that the mapping divides out.
' Mouse down, move and up form one drag sequence that shares InitialPoint, IsSelectionInProgress
' and _Rect. On release, four darkening bands are laid around the selection and the main form's
' apply button is enabled. ClearImage hides the overlays and the image and closes the backing
' stream.
Imports System.Windows.Controls
Imports System.Windows.Media.Imaging

''' <summary>
''' Interaction logic for CropPreview.xaml
''' </summary>
Partial Public Class CropPreview
    ''' <summary>
    ''' Holds the encoded bitmap that the BitmapImage reads from; kept as a field so the previous
    ''' stream can be closed by the next SetImage or by ClearImage.
    ''' </summary>
    Dim MemStream As System.IO.MemoryStream
    ''' <summary>
    ''' Displayed pixels per bitmap pixel; set by SetImage and divided out by GetRectangle.
    ''' </summary>
    Dim ZoomFactor As Double
    Dim IsSelectionInProgress As Boolean
    Dim InitialPoint As Windows.Point
    ''' <summary>
    ''' Current selection in ImageCanvas coordinates, kept with its top-left corner and non-negative
    ''' size whatever the drag direction.
    ''' </summary>
    Dim _Rect As Rectangle

    Protected Friend Sub SetImage(ByVal _NewBMP As System.Drawing.Bitmap, ByVal _HostSize As Size, ByVal _Zoom As Double, _
                                  ByVal _CenterX As Integer, ByVal _CenterY As Integer)
        ' Hidden while the source, size and position change, and shown again once they are all
        ' set.
        Me.Visibility = Windows.Visibility.Hidden
        Dim bmp As New BitmapImage()
        MemStream?.Close()

        MemStream = New System.IO.MemoryStream
        _NewBMP.Save(MemStream, Imaging.ImageFormat.Bmp)

        bmp.BeginInit()

        ' Save leaves the stream at its end, so it is rewound before the BitmapImage reads
        ' StreamSource.
        MemStream.Seek(0, IO.SeekOrigin.Begin)

        bmp.StreamSource = MemStream
        bmp.EndInit()
        _ImgPreview.Source = bmp

        ' A zoom of 0 means fit: the axis with the larger bitmap-to-host ratio decides. A
        ' 2000x1000 bitmap in an 800x600 host gives 2.5 > 1.67, so ZoomFactor is 800/2000 = 0.4
        ' and the image shows at 800x400.
        If _Zoom = 0 Then
            If _NewBMP.Width / _HostSize.Width > _NewBMP.Height / _HostSize.Height Then
                ZoomFactor = _HostSize.Width / _NewBMP.Width
            Else
                ZoomFactor = _HostSize.Height / _NewBMP.Height
            End If
        Else
            ZoomFactor = _Zoom
        End If
        _ImgPreview.Width = _NewBMP.Width * ZoomFactor
        _ImgPreview.Height = _NewBMP.Height * ZoomFactor
        ' Places the image so bitmap point (_CenterX, _CenterY) lands at the host's centre; with
        ' host width 800, _CenterX 1000 and zoom 0.4, left is 400 - 400 = 0.
        Me.SetLeft(_HostSize.Width / 2 - _CenterX * ZoomFactor)
        Me.SetTop(_HostSize.Height / 2 - _CenterY * ZoomFactor)
        Me.Visibility = Windows.Visibility.Visible
    End Sub

    Public Sub ClearImage()

        Me.DarkenRectangles_Visibility(False)
        Me.SelectionRectangle.Visibility = Windows.Visibility.Collapsed
        Me._ImgPreview.Source = Nothing
        MemStream.Close()
    End Sub

    ''' <summary>
    ''' The Integer parameter rounds the offset to whole units.
    ''' </summary>
    Private Sub SetLeft(ByVal _Left As Integer)
        Canvas.SetLeft(Me._ImgPreview, _Left)
    End Sub

    Private Sub SetTop(ByVal _Top As Integer)
        Canvas.SetTop(Me._ImgPreview, _Top)
    End Sub

    Private Sub DarkenRectangles_Visibility(ByVal _IsVisible As Boolean)
        If _IsVisible = True Then
            Me.DarkenRectangle_Top.Visibility = Windows.Visibility.Visible
            Me.DarkenRectangle_Bottom.Visibility = Windows.Visibility.Visible
            Me.DarkenRectangle_Left.Visibility = Windows.Visibility.Visible
            Me.DarkenRectangle_Right.Visibility = Windows.Visibility.Visible
        Else
            Me.DarkenRectangle_Top.Visibility = Windows.Visibility.Collapsed
            Me.DarkenRectangle_Bottom.Visibility = Windows.Visibility.Collapsed
            Me.DarkenRectangle_Left.Visibility = Windows.Visibility.Collapsed
            Me.DarkenRectangle_Right.Visibility = Windows.Visibility.Collapsed
        End If

    End Sub

    Protected Friend Function GetRectangle() As Rectangle
        ' Removes the image offset, then the zoom: a selection at X 120 with the image left at 20
        ' and zoom 0.4 maps to bitmap X 250.
        Return New Rectangle((Me._Rect.Location.X - Canvas.GetLeft(_ImgPreview)) / ZoomFactor, (Me._Rect.Location.Y - Canvas.GetTop(_ImgPreview)) / ZoomFactor, Me._Rect.Width / ZoomFactor, Me._Rect.Height / ZoomFactor)
    End Function

    Private Sub MainGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs) Handles ImageCanvas.MouseMove, SelectionCanvas.MouseMove
        If Me.IsSelectionInProgress Then
            Me.SelectionRectangle.Width = Math.Abs(e.GetPosition(ImageCanvas).X - Me.InitialPoint.X)
            Me.SelectionRectangle.Height = Math.Abs(e.GetPosition(ImageCanvas).Y - Me.InitialPoint.Y)
            ' A scale of -1 mirrors the shape around its Canvas position, the initial point, so a
            ' drag up or left still draws toward the pointer.
            Me.SelectionRectangle.RenderTransform = New System.Windows.Media.ScaleTransform(Math.Sign(e.GetPosition(ImageCanvas).X - Me.InitialPoint.X), Math.Sign(e.GetPosition(ImageCanvas).Y - Me.InitialPoint.Y))
            Me._Rect.X = Me.InitialPoint.X
            Me._Rect.Y = Me.InitialPoint.Y
            Me._Rect.Width = Me.SelectionRectangle.Width
            Me._Rect.Height = Me.SelectionRectangle.Height
            ' When dragging left or up, the pointer becomes the top-left corner, keeping _Rect
            ' normalised.
            If e.GetPosition(ImageCanvas).X - Me.InitialPoint.X < 0 Then
                Me._Rect.X = e.GetPosition(ImageCanvas).X
            End If
            If e.GetPosition(ImageCanvas).Y - Me.InitialPoint.Y < 0 Then
                Me._Rect.Y = e.GetPosition(ImageCanvas).Y
            End If
        End If
    End Sub

    Private Sub MainGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles MainGrid.MouseDown
        ' Starts a new selection at the pointer; MouseMove sizes it from here and MouseUp ends it.
        Me.DarkenRectangles_Visibility(False)
        ' Read relative to ImageCanvas so the selection shares the space that GetRectangle
        ' measures the image offset in.
        Me.InitialPoint = e.GetPosition(ImageCanvas)
        Me._Rect = New Rectangle(Me.InitialPoint.X, Me.InitialPoint.Y, 0, 0)
        Canvas.SetLeft(Me.SelectionRectangle, Me.InitialPoint.X)
        Canvas.SetTop(Me.SelectionRectangle, Me.InitialPoint.Y)
        Me.SelectionRectangle.Width = 0
        Me.SelectionRectangle.Height = 0
        Me.SelectionRectangle.Visibility = Windows.Visibility.Visible
        Me.IsSelectionInProgress = True
    End Sub

    Private Sub MainGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles MainGrid.MouseUp
        ' Disabled first, so any release that does not complete a selection leaves the button off.
        My.Forms.FrmMain.ApplyCropBtn.Enabled = False
        ' A click without a drag leaves a zero size, so the selection is hidden and nothing is
        ' enabled.
        If Me._Rect.Width = 0 Or Me._Rect.Height = 0 Then
            Me.DarkenRectangles_Visibility(False)
            Me.SelectionRectangle.Visibility = Windows.Visibility.Collapsed
            Exit Sub
        End If
        If Me.IsSelectionInProgress = True Then
            Me.IsSelectionInProgress = False

            ' Top and bottom bands span the full canvas width; left and right bands only fill the
            ' selection's height. For an 800x600 canvas and a 200x100 selection at (100,50): top
            ' is 800x50, bottom starts at y 150 with height 450, left is 100x100, and right starts
            ' at x 300 with width 500.
            Me.DarkenRectangle_Top.Visibility = Windows.Visibility.Visible
            Canvas.SetLeft(Me.DarkenRectangle_Top, 0)
            Canvas.SetTop(Me.DarkenRectangle_Top, 0)
            Me.DarkenRectangle_Top.Width = Me.ImageCanvas.RenderSize.Width
            Me.DarkenRectangle_Top.Height = Me._Rect.Top

            Me.DarkenRectangle_Bottom.Visibility = Windows.Visibility.Visible
            Canvas.SetLeft(Me.DarkenRectangle_Bottom, 0)
            Canvas.SetTop(Me.DarkenRectangle_Bottom, Me._Rect.Bottom)
            Me.DarkenRectangle_Bottom.Width = Me.ImageCanvas.RenderSize.Width
            Me.DarkenRectangle_Bottom.Height = Me.ImageCanvas.RenderSize.Height - (Me._Rect.Top + Me._Rect.Height)

            Me.DarkenRectangle_Left.Visibility = Windows.Visibility.Visible
            Canvas.SetLeft(Me.DarkenRectangle_Left, 0)
            Canvas.SetTop(Me.DarkenRectangle_Left, Me._Rect.Top)
            Me.DarkenRectangle_Left.Width = Me._Rect.Left
            Me.DarkenRectangle_Left.Height = Me._Rect.Height

            Me.DarkenRectangle_Right.Visibility = Windows.Visibility.Visible
            Canvas.SetLeft(Me.DarkenRectangle_Right, Me._Rect.Right)
            Canvas.SetTop(Me.DarkenRectangle_Right, Me._Rect.Top)
            Me.DarkenRectangle_Right.Width = Me.ImageCanvas.RenderSize.Width - (Me._Rect.Left + Me._Rect.Width)
            Me.DarkenRectangle_Right.Height = Me._Rect.Height


            My.Forms.FrmMain.ApplyCropBtn.Enabled = True
        End If
    End Sub
End Class
