' A dialog for choosing a new pixel size for the main window's bitmap and applying it through
' FrmMain._ImageFile.ResizeImg. NewSize always holds the target in pixels, while NWidth/NHeight
' show it in the unit picked in ScaleUnit. Edits flow text → ConvertToPixel → NewSize, and
' RefreshValues flows NewSize → ConvertPixelTo → text. The two suppress flags break the loop
' between the text boxes' TextChanged handlers and RefreshValues. Load must read DPI before
' building presets and must set OriginalSize before the reset, since conversions and aspect-ratio
' math read both.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing

Public Class FrmResize
    Dim _SuppressRefresh As Boolean = False 'Used to keep from refreshing each time the new values change give a performance boost
    Dim _SuppressNUpdate As Boolean = False 'Used to keep NWidth and NHeight from Updating each Other Too Quickly
    ''' <summary>
    ''' Pixel size of the bitmap when the dialog loads; it is the base for Percent and for the
    ''' locked aspect ratio.
    ''' </summary>
    Dim OriginalSize As Size
    ''' <summary>
    ''' Target size, always kept in pixels whatever unit is displayed; BtnOK_Click passes it
    ''' unchanged to ResizeImg.
    ''' </summary>
    Dim NewSize As New Size
    Dim DPI_X As Single 'Dots per Inch of the current monitor
    Dim DPI_Y As Single
    ''' <summary>
    ''' Parallel lists: the name and size at the same index describe one preset, and each sits two
    ''' places lower than its PresetSizes combo entry.
    ''' </summary>
    Private ListOfPresetNames As New List(Of String)
    Private ListOfPresetSizes As New List(Of Size)

    Private Sub FrmResize_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DPI is read first because the photo presets below convert inches to pixels with it.
        Using g As Graphics = CreateGraphics()
            DPI_X = g.DpiX()
            DPI_Y = g.DpiY()
        End Using
        ListOfPresetNames.Clear()
        ListOfPresetSizes.Clear()
        ListOfPresetNames.Add("Email Large")
        ListOfPresetSizes.Add(New Size(640, 480))
        ListOfPresetNames.Add("Email Medium")
        ListOfPresetSizes.Add(New Size(450, 450))
        ListOfPresetNames.Add("Email Small")
        ListOfPresetSizes.Add(New Size(350, 350))
        ListOfPresetNames.Add("Messenger Large")
        ListOfPresetSizes.Add(New Size(450, 450))
        ListOfPresetNames.Add("Messenger Medium")
        ListOfPresetSizes.Add(New Size(350, 350))
        ListOfPresetNames.Add("Messenger Small")
        ListOfPresetSizes.Add(New Size(250, 250))
        ListOfPresetNames.Add("Messenger Icon")
        ListOfPresetSizes.Add(New Size(150, 150))
        ListOfPresetNames.Add("AOL Messenger Icon")
        ListOfPresetSizes.Add(New Size(48, 48))
        ListOfPresetNames.Add("Messenger Background")
        ListOfPresetSizes.Add(New Size(640, 480))
        ListOfPresetNames.Add("Browser Large")
        ListOfPresetSizes.Add(New Size(450, 450))
        ListOfPresetNames.Add("Browser Medium")
        ListOfPresetSizes.Add(New Size(350, 350))
        ListOfPresetNames.Add("Browser Small")
        ListOfPresetSizes.Add(New Size(250, 250))
        ListOfPresetNames.Add("Web (640 x 480)")
        ListOfPresetSizes.Add(New Size(640, 480))
        ListOfPresetNames.Add("Web (320 x 240)")
        ListOfPresetSizes.Add(New Size(320, 240))
        ListOfPresetNames.Add("Web (250 x 250)")
        ListOfPresetSizes.Add(New Size(250, 250))
        ListOfPresetNames.Add("Screenshot (200 x 200)")
        ListOfPresetSizes.Add(New Size(200, 200))
        ListOfPresetNames.Add("Banner (125 x 125)")
        ListOfPresetSizes.Add(New Size(125, 125))
        ListOfPresetNames.Add("Banner (468 x 60)")
        ListOfPresetSizes.Add(New Size(468, 60))
        ListOfPresetNames.Add("Banner (120 x 90)")
        ListOfPresetSizes.Add(New Size(120, 90))
        ListOfPresetNames.Add("Banner (728 x 90)")
        ListOfPresetSizes.Add(New Size(728, 90))
        ListOfPresetNames.Add("Banner (300 x 250)")
        ListOfPresetSizes.Add(New Size(300, 250))
        ListOfPresetNames.Add("Banner (397 x 72)")
        ListOfPresetSizes.Add(New Size(397, 72))
        ListOfPresetNames.Add("Banner (234 x 60)")
        ListOfPresetSizes.Add(New Size(234, 60))
        ListOfPresetNames.Add("Banner (120 x 240)")
        ListOfPresetSizes.Add(New Size(120, 240))
        ListOfPresetNames.Add("Banner (120 x 60)")
        ListOfPresetSizes.Add(New Size(120, 60))
        ListOfPresetNames.Add("Banner (88 x 31)")
        ListOfPresetSizes.Add(New Size(88, 31))
        ListOfPresetNames.Add("Photo (3.5 x 5 in)")
        ' At 96 DPI, for example, 3.5 x 5 in becomes 336 x 480 pixels.
        ListOfPresetSizes.Add(New Size(ConvertToPixel("Inches", 3.5), ConvertToPixel("Inches", 5, False)))
        ListOfPresetNames.Add("Photo (4 x 6 in)")
        ListOfPresetSizes.Add(New Size(ConvertToPixel("Inches", 4), ConvertToPixel("Inches", 6, False)))
        ListOfPresetNames.Add("Photo (5 x 7 in)")
        ListOfPresetSizes.Add(New Size(ConvertToPixel("Inches", 5), ConvertToPixel("Inches", 7, False)))
        ListOfPresetNames.Add("Wallpaper (640 x 480)")
        ListOfPresetSizes.Add(New Size(640, 480))
        ListOfPresetNames.Add("Wallpaper (800 x 600)")
        ListOfPresetSizes.Add(New Size(800, 600))
        ListOfPresetNames.Add("Wallpaper (1024 x 768)")
        ListOfPresetSizes.Add(New Size(1024, 768))
        ListOfPresetNames.Add("Wallpaper (1152 x 864)")
        ListOfPresetSizes.Add(New Size(1152, 864))
        ListOfPresetNames.Add("Wallpaper (1280 x 720)")
        ListOfPresetSizes.Add(New Size(1280, 720))
        ListOfPresetNames.Add("Wallpaper (1280 x 1024)")
        ListOfPresetSizes.Add(New Size(1280, 1024))

        ' "Original" (index 0) and "Custom" (index 1) come first, which is why RefreshValues
        ' subtracts 2 to reach ListOfPresetSizes.
        PresetSizes.Items.Clear()
        PresetSizes.Items.Add("Original")
        PresetSizes.Items.Add("Custom")
        For Each PresetName As String In ListOfPresetNames
            PresetSizes.Items.Add(PresetName)
        Next
        ' Must precede the reset, because its conversions and the aspect-ratio math read
        ' OriginalSize.
        OriginalSize = FrmMain._ImageFile._Bitmap.Size
        BtnReset_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Recomputes NewSize from the selected preset and the lock, then redisplays original and new
    ''' sizes in the current unit; it does nothing while _SuppressRefresh is set.
    ''' </summary>
    Private Sub RefreshValues()
        If Not _SuppressRefresh Then
            OWidth.Text = ConvertPixelTo(ScaleUnit.SelectedItem, OriginalSize.Width).ToString
            OHeight.Text = ConvertPixelTo(ScaleUnit.SelectedItem, OriginalSize.Height, False).ToString

            ' Width is editable only for Custom; height is editable only for Custom with the
            ' aspect ratio unlocked, so a locked height always follows the width.
            NWidth.ReadOnly = Not PresetSizes.SelectedIndex.Equals(1)
            NHeight.ReadOnly = LAR.Checked Or NWidth.ReadOnly

            Select Case PresetSizes.SelectedIndex
                Case 0
                    NewSize = OriginalSize
                Case 1
                    'Only Do Something if Aspect Ratio is Locked, Otherwise do Nothing since all Other Values are already Set
                    If LAR.Checked Then
                        ' Locking again rescales height from the current width, e.g. original 800
                        ' x 600 and width 333 give 249.75, stored as 250 in the Integer field.
                        NewSize.Height = (NewSize.Width * OriginalSize.Height) / OriginalSize.Width
                    End If
                Case Else
                    'Get NewSize.Width from the Preset Values
                    If (PresetSizes.SelectedIndex - 2 >= 0) And (PresetSizes.SelectedIndex - 2 < ListOfPresetSizes.Count) Then
                        NewSize.Width = ListOfPresetSizes(PresetSizes.SelectedIndex - 2).Width
                        If LAR.Checked Then
                            ' With the lock on, only the preset width is used, e.g. original 800 x
                            ' 600 with "Banner (468 x 60)" gives 468 x 351.
                            NewSize.Height = (NewSize.Width * OriginalSize.Height) / OriginalSize.Width 'still calculate the NewSize.Height

                        Else
                            NewSize.Height = ListOfPresetSizes(PresetSizes.SelectedIndex - 2).Height
                        End If
                    End If
            End Select

            ' Keeps NWidth_TextChanged and NHeight_TextChanged from converting the rounded display
            ' text back into NewSize. In Percent or Inches that round trip would shift the size.
            _SuppressNUpdate = True
            NWidth.Text = ConvertPixelTo(ScaleUnit.SelectedItem, NewSize.Width).ToString
            NHeight.Text = ConvertPixelTo(ScaleUnit.SelectedItem, NewSize.Height, False).ToString
            _SuppressNUpdate = False
            EnableDisableBtnOK()
        End If
    End Sub

    ''' <summary>
    ''' Converts a pixel count to the display unit, using the horizontal or vertical DPI and
    ''' original dimension chosen by IsWidth; e.g. 192 px at 96 DPI is 2 in or 50.8 mm, and 400 px
    ''' of an 800-wide original is 50.0 percent.
    ''' </summary>
    Protected Friend Function ConvertPixelTo(ByVal _Unit As String, ByVal _PXValue As Double, Optional ByVal IsWidth As Boolean = True) As Double
        Dim _OriginalDimension As Double
        Dim _DPI As Single
        If IsWidth Then
            _DPI = DPI_X
            _OriginalDimension = OriginalSize.Width

        Else
            _DPI = DPI_Y
            _OriginalDimension = OriginalSize.Height
        End If
        Select Case _Unit
            Case "Pixels"
                Return Math.Round(_PXValue, 0)
            Case "Percent"
                Return Math.Round(_PXValue * 100 / _OriginalDimension, 1)
            Case "Millimeters"
                Return Math.Round(_PXValue * 25.4 / _DPI, 2)
            Case "Centimeters"
                Return Math.Round(_PXValue * 2.54 / _DPI, 2)
            Case "Inches"
                Return Math.Round(_PXValue / _DPI, 2)
            Case Else
                ' An unrecognised unit name yields -1, which EnableDisableBtnOK treats as
                ' non-positive.
                Return -1
        End Select
    End Function

    ''' <summary>
    ''' Inverse of ConvertPixelTo, rounding to whole pixels; e.g. 50 percent of a 600-high original
    ''' is 300, and 2.54 cm at 96 DPI is 96.
    ''' </summary>
    Protected Friend Function ConvertToPixel(ByVal _unit As String, ByVal _Value As Double, Optional ByVal IsWidth As Boolean = True) As Integer
        Dim _OriginalDimension As Double, _DPI As Single
        If IsWidth Then
            _DPI = DPI_X
            _OriginalDimension = OriginalSize.Width
        Else
            _DPI = DPI_Y
            _OriginalDimension = OriginalSize.Height
        End If
        Select Case _unit
            Case "Pixels"
                ' The Double is converted to the Integer return type implicitly, so fractional
                ' pixel input is rounded here too.
                Return _Value
            Case "Percent"
                Return Math.Round(_Value * _OriginalDimension / 100, 0)
            Case "Millimeters"
                Return Math.Round(_Value * _DPI / 25.4, 0)
            Case "Centimeters"
                Return Math.Round(_Value * _DPI / 2.54, 0)
            Case "Inches"
                Return Math.Round(_Value * _DPI, 0)
            Case Else
                Return -1
        End Select
    End Function

    Private Sub EnableDisableBtnOK()
        ' OK is enabled only when both boxes hold positive numbers and at least one differs as
        ' text from the original shown in the same unit, so a change that rounds to the same
        ' displayed value leaves it disabled; AndAlso keeps CDbl from running on non-numeric text.
        BtnOK.Enabled = (IsNumeric(NWidth.Text) And IsNumeric(NHeight.Text)) AndAlso (CDbl(NWidth.Text) > 0) AndAlso (CDbl(NHeight.Text) > 0) AndAlso ((Not NWidth.Text = OWidth.Text) Or (Not NHeight.Text = OHeight.Text))
    End Sub

    ''' <summary>
    ''' Unit, preset and lock changes all funnel into one full refresh.
    ''' </summary>
    Private Sub ScaleUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScaleUnit.SelectedIndexChanged, PresetSizes.SelectedIndexChanged, LAR.CheckedChanged
        RefreshValues()
    End Sub

    Private Sub N_KeyPress(ByVal sender As System.Windows.Forms.Control, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NWidth.KeyPress, NHeight.KeyPress
        ' Typed input is limited to backspace (8), '.' (46) and digits 48 to 57; minus and letters
        ' are swallowed, and text such as "1.2.3" still reaches the TextChanged handlers, where
        ' IsNumeric screens it.
        If Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 46 Then
            'Backspace & Decimal point - Accept
        ElseIf Asc(e.KeyChar) >= 48 Then
            If Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub NWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NWidth.TextChanged
        'Make sure that sudden events don't throw off the calculations
        If Not _SuppressNUpdate And IsNumeric(NWidth.Text) Then
            NewSize.Width = ConvertToPixel(ScaleUnit.SelectedItem, CDbl(NWidth.Text))
            If LAR.Checked Then
                'Only change the Height
                NewSize.Height = (NewSize.Width * OriginalSize.Height) / OriginalSize.Width
                ' Suppression stops NHeight_TextChanged from converting the rounded height text
                ' back and overwriting the exact pixel height just computed.
                _SuppressNUpdate = True
                NHeight.Text = ConvertPixelTo(ScaleUnit.SelectedItem, NewSize.Height, False).ToString
                _SuppressNUpdate = False
            End If
        End If
        EnableDisableBtnOK()
    End Sub
    Private Sub NHeight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NHeight.TextChanged
        'Change only the corresponding value that is related to the height
        If Not _SuppressNUpdate And IsNumeric(NHeight.Text) Then
            ' Height edits never change the width: the height box is read-only while the ratio is
            ' locked.
            NewSize.Height = ConvertToPixel(ScaleUnit.SelectedItem, CDbl(NHeight.Text), False)
        End If
        EnableDisableBtnOK()
    End Sub

    ''' <summary>
    ''' Applies NewSize in pixels to the main image and hides rather than closes the dialog.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        'Resize the Actual Picture
        FrmMain._ImageFile.ResizeImg(NewSize)
        'Close Form
        Hide()
    End Sub

    Private Sub BtnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReset.Click
        ' Refresh is suppressed while each control is set, so the handlers fired by these
        ' assignments do not redraw from half-reset state.
        _SuppressRefresh = True
        ScaleUnit.SelectedIndex = 0
        PresetSizes.SelectedIndex = 1
        ' These assignments fire the TextChanged handlers, which convert the text into NewSize
        ' using the unit now at ScaleUnit index 0.
        NWidth.Text = OriginalSize.Width.ToString
        NHeight.Text = OriginalSize.Height.ToString
        LAR.Checked = True
        _SuppressRefresh = False
        ' One refresh at the end, with Custom selected and the lock on, recomputes the height from
        ' the width and updates every box and the OK button.
        RefreshValues()

    End Sub
End Class
