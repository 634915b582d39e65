''' <summary>
''' Applies photo-style filters to images; each public Shared function takes an Image and returns a
''' new one. Most of them convert the input with ToQuadary into a Quadary, which holds separate B,
''' G, R and A byte planes. They then pass it through a fixed chain of Primitives calls, each
''' building a new Quadary from the previous one, and rebuild a 32-bit bitmap with ToBMP. Sepia
''' instead draws through a GDI+ colour matrix, while Emboss and Sharpen edit the locked pixel bytes
''' of a bitmap built from the input. The HSL helpers serve SaturationF, and ResizeIfLarge scales
''' big images down so their longer side is MaxDim.
''' </summary>
Friend Class Filters
    ''' <summary>
    ''' Target length in pixels of the longer side when ResizeIfLarge shrinks an image; 400 squared
    ''' is the 160000-pixel area threshold used there.
    ''' </summary>
    Const MaxDim As Integer = 400

    'Проекции Алгоритмов на интерфейс DALNOFEN
    Public Shared Function Invert(ByVal BMP As Image) As Image 'Инверсия изображения
        ' ToQuadary unpacks the image into four planes. The primitive returns a new Quadary with
        ' every colour byte replaced by 255 minus itself and alpha kept, and ToBMP repacks it into
        ' a fresh 32-bit bitmap.
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        Quad = FilterLibrary.Primitives.Invert(Quad) 'Собственно говоря применение фильтра
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function Sepia(ByVal BMP As Image) As Image
        Dim ResBMP As New Bitmap(BMP.Width, BMP.Height)
        Dim GrG As Graphics = Graphics.FromImage(ResBMP)
        GrG.Clear(Color.Transparent)
        ' GDI+ multiplies each pixel as a row vector (R, G, B, A, 1) by this matrix, so each
        ' column gives one output channel: new R = 0.393R + 0.769G + 0.189B, new G = 0.349R +
        ' 0.686G + 0.168B, new B = 0.272R + 0.534G + 0.131B, and alpha passes through. For white,
        ' the red and green sums exceed 1 and are clamped to full intensity, while blue gives
        ' 0.937, about 239.
        Dim SepiaMatrix = New Imaging.ColorMatrix(New Single()() _
                                          {New Single() {0.393F, 0.349F, 0.272F, 0, 0},
                                           New Single() {0.769F, 0.686F, 0.534F, 0, 0},
                                           New Single() {0.189F, 0.168F, 0.131F, 0, 0},
                                           New Single() {0, 0, 0, 1, 0},
                                           New Single() {0, 0, 0, 0, 1}})
        Dim ImA As New System.Drawing.Imaging.ImageAttributes
        ImA.SetColorMatrix(SepiaMatrix, Imaging.ColorMatrixFlag.Default, Imaging.ColorAdjustType.Bitmap)
        ' Drawing the whole source rectangle onto the same-size destination applies the matrix to
        ' every pixel with no scaling. The Graphics and ImageAttributes are disposed afterwards,
        ' while ResBMP passes to the caller.
        GrG.DrawImage(BMP, New Rectangle(0, 0, BMP.Width, BMP.Height), 0, 0, BMP.Width, BMP.Height, GraphicsUnit.Pixel, ImA)
        GrG.Dispose()
        ImA.Dispose()
        Return ResBMP
    End Function

    Public Shared Function Grayscale(ByVal BMP As Image) As Image
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        ' The 0.299, 0.587 and 0.114 weights sum to 1, so the weighted average keeps the overall
        ' scale; pure red 255, for example, becomes 76 in all three channels.
        Quad = FilterLibrary.Primitives.GrayScale(Quad, FilterLibrary.Primitives.GrayScaleMode.Arithmetic, FilterLibrary.Primitives.Channel.All, 0.299, 0.587, 0.114)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    ''' <summary>
    ''' Produces a relief effect by comparing each pixel with its neighbour one row down and one
    ''' column right. The work happens in place, in the locked byte buffer of a new bitmap built
    ''' from the input, so the caller's image is not changed. Indexing treats every pixel as four
    ''' bytes in B, G, R, A order and every row as exactly Width*4 bytes; alpha bytes are never
    ''' written.
    ''' </summary>
    Public Shared Function Emboss(ByVal BMP As Image) As Image 'Изображение-рельеф
        '1. Узнаeем прямоугольник, где расположено изображение
        Dim srcBmp As Bitmap = New Bitmap(BMP)
        '2. Заносим видимые пиксели в одномерный массив
        Dim srcBV As System.Drawing.Imaging.BitmapData = srcBmp.LockBits((New Rectangle(0, 0, srcBmp.Width, srcBmp.Height)), System.Drawing.Imaging.ImageLockMode.ReadWrite, srcBmp.PixelFormat)
        ' Scan0 is kept because the same address is the target when the edited bytes are copied
        ' back before UnlockBits.
        Dim sourceScan0 As System.IntPtr = srcBV.Scan0
        ' The buffer covers Stride*Height bytes, the full locked block including any row padding.
        Dim PixelBytes(((srcBV.Stride * srcBV.Height) - 1)) As Byte
        System.Runtime.InteropServices.Marshal.Copy(sourceScan0, PixelBytes, 0, (srcBV.Stride * srcBV.Height))
        '3. Проходимся по массиву
        For K1 As Integer = 0 To (srcBV.Stride * srcBV.Height) - 2 Step 4 '100% работает, достаточно быстро
            ' The right-hand column and the bottom row have no down-right neighbour, so they are
            ' filled with flat grey 128. (K1 + 4) Mod (Width*4) = 0 picks the last pixel of a row:
            ' with Width 10, K1 = 36 gives 40 Mod 40 = 0. Int(K1 / (Width*4)) is the row number,
            ' compared against the last row.
            If ((K1 + 4) Mod (srcBmp.Width * 4)) = 0 Or (Int(K1 / (srcBmp.Width * 4)) = srcBmp.Height - 1) Then
                PixelBytes(K1) = 128
                PixelBytes(K1 + 1) = 128
                PixelBytes(K1 + 2) = 128
            Else
                Dim K0 As Integer
                ' Byte offset of the pixel one row down and one column right. K0 is always ahead
                ' of K1 and the loop walks forward, so that neighbour has not been overwritten yet
                ' and in-place editing still reads original values.
                K0 = K1 + (srcBmp.Width + 1) * 4
                ' Absolute difference plus 128, capped at 255: equal pixels give mid-grey 128, and
                ' a difference of 40 gives 168. CInt widens the byte first so the subtraction can
                ' go negative before Abs.
                PixelBytes(K1) = Math.Min((Math.Abs(CInt(PixelBytes(K1)) - PixelBytes(K0)) + 128), 255)
                PixelBytes(K1 + 1) = Math.Min((Math.Abs(CInt(PixelBytes(K1 + 1)) - PixelBytes(K0 + 1)) + 128), 255)
                PixelBytes(K1 + 2) = Math.Min((Math.Abs(CInt(PixelBytes(K1 + 2)) - PixelBytes(K0 + 2)) + 128), 255)
            End If
        Next
        '4. Восстанавливаем изображение
        System.Runtime.InteropServices.Marshal.Copy(PixelBytes, 0, sourceScan0, srcBV.Stride * srcBV.Height)
        ' UnlockBits after the copy back commits the edited bytes to srcBmp before it is returned.
        srcBmp.UnlockBits(srcBV)
        Return srcBmp
    End Function

    ''' <summary>
    ''' Sharpens with a 3x3 cross kernel that reads from an untouched copy of the pixel bytes and
    ''' writes into a working buffer. That buffer is then copied back into a new bitmap built from
    ''' the input. Only the blue, green and red bytes of interior pixels are rewritten; the
    ''' outermost rows and columns and all alpha bytes keep their original values.
    ''' </summary>
    Public Shared Function Sharpen(ByVal BMP As Image) As Image 'Резкость Изображения
        Dim CKernelArray(2)() As Single
        ' Centre weight. The four cross weights are -2 each and the corners are 0, so the weights
        ' total CKernel - 8.
        Dim CKernel As Single = 10
        CKernelArray(0) = New Single() {0, -2, 0}
        CKernelArray(1) = New Single() {-2, CKernel, -2}
        CKernelArray(2) = New Single() {0, -2, 0}
        ' Dividing by the weight total (10 - 8 = 2) keeps flat areas unchanged: a uniform 100
        ' gives (10*100 - 8*100) / 2 = 100. A centre of 120 among neighbours of 100 gives (1200 -
        ' 800) / 2 = 200, which is how edges are boosted.
        Dim CDivisor As Single = CKernel - 8
        Dim srcBmp As New Bitmap(BMP) '1. Преобразуем 
        Dim srcBV As Imaging.BitmapData = srcBmp.LockBits(New Rectangle(0, 0, srcBmp.Width, srcBmp.Height), Imaging.ImageLockMode.ReadWrite, srcBmp.PixelFormat)
        Dim sourceScan0 As IntPtr = srcBV.Scan0
        Dim PixelBytes((srcBV.Stride * srcBV.Height) - 1) As Byte
        ' Untouched copy of the source bytes; every kernel read comes from SourceBytes, so
        ' already sharpened pixels never feed into their neighbours.
        Dim SourceBytes((srcBV.Stride * srcBV.Height) - 1) As Byte
        System.Runtime.InteropServices.Marshal.Copy(sourceScan0, PixelBytes, 0, PixelBytes.Length)
        ' Row width in pixels, derived from the stride. Pixel index K3 maps to byte offset K3*4,
        ' so the loops assume four bytes per pixel.
        Dim ssWidth As Integer = CInt(srcBV.Stride / 4)
        Dim ssHeight As Integer = srcBV.Height
        Dim sC As Integer
        For K0 = 0 To PixelBytes.Length - 1
            SourceBytes(K0) = PixelBytes(K0)
        Next
        sC = 0
        ' K2 is the pixel index of the start of each row, from the second row to the
        ' second-to-last, so every kernel read one row up or down stays inside the buffer.
        For K2 = ssWidth To (ssHeight - 2) * ssWidth Step ssWidth
            ' K3 runs from the second to the second-to-last pixel in the row, which keeps the left
            ' and right neighbours on the same row.
            For K3 = K2 + 1 To K2 + (ssWidth - 2)

                ' Blue channel, byte offset 0 of each pixel: a weighted sum of the nine neighbours
                ' taken from SourceBytes, in which the corner terms multiply by 0 and add nothing.
                sC = CInt((CKernelArray(0)(0) * SourceBytes(((K3 - ssWidth) - 1) * 4)) + (CKernelArray(0)(1) * SourceBytes(((K3 - ssWidth - 0) * 4))) +
                              (CKernelArray(0)(2) * SourceBytes(((K3 - ssWidth + 1) * 4))) + (CKernelArray(1)(0) * SourceBytes(((K3 - 1) * 4))) +
                              (CKernelArray(1)(1) * SourceBytes(((K3 + 0) * 4))) + (CKernelArray(1)(2) * SourceBytes(((K3 + 1) * 4))) +
                              (CKernelArray(2)(0) * SourceBytes(((K3 + ssWidth - 1) * 4))) + (CKernelArray(2)(1) * SourceBytes(((K3 + ssWidth) * 4))) +
                              (CKernelArray(2)(2) * SourceBytes(((K3 + ssWidth + 1) * 4))))
                ' CInt rounds the quotient, and the two checks clamp it to 0..255 before it is
                ' stored as a byte; the same steps follow for green and red.
                sC = CInt(sC / CDivisor)
                If sC < 0 Then
                    sC = 0
                End If
                If sC > 255 Then
                    sC = 255
                End If
                PixelBytes(K3 * 4) = sC

                ' Green channel, byte offset 1 of each pixel, with the same kernel and clamping.
                sC = CInt((CKernelArray(0)(0) * SourceBytes(((K3 - ssWidth - 1) * 4) + 1)) + (CKernelArray(0)(1) * SourceBytes(((K3 - ssWidth) * 4) + 1)) +
                               (CKernelArray(0)(2) * SourceBytes(((K3 - ssWidth + 1) * 4) + 1)) + (CKernelArray(1)(0) * SourceBytes(((K3 - 1) * 4) + 1)) +
                               (CKernelArray(1)(1) * SourceBytes(((K3 + 0) * 4) + 1)) + (CKernelArray(1)(2) * SourceBytes(((K3 + 1) * 4) + 1)) +
                               (CKernelArray(2)(0) * SourceBytes(((K3 + ssWidth - 1) * 4) + 1)) + (CKernelArray(2)(1) * SourceBytes(((K3 + ssWidth) * 4) + 1)) +
                               (CKernelArray(2)(2) * SourceBytes(((K3 + ssWidth + 1) * 4) + 1)))
                sC = CInt(sC / CDivisor)
                If sC < 0 Then
                    sC = 0
                End If
                If sC > 255 Then
                    sC = 255
                End If
                PixelBytes((K3 * 4) + 1) = sC

                ' Red channel, byte offset 2; byte 3 (alpha) is never recomputed.
                sC = CInt((CKernelArray(0)(0) * SourceBytes(((K3 - ssWidth - 1) * 4) + 2)) + (CKernelArray(0)(1) * SourceBytes(((K3 - ssWidth) * 4) + 2)) +
                               (CKernelArray(0)(2) * SourceBytes(((K3 - ssWidth + 1) * 4) + 2)) + (CKernelArray(1)(0) * SourceBytes(((K3 - 1) * 4) + 2)) +
                               (CKernelArray(1)(1) * SourceBytes(((K3 + 0) * 4) + 2)) + (CKernelArray(1)(2) * SourceBytes(((K3 + 1) * 4) + 2)) +
                               (CKernelArray(2)(0) * SourceBytes(((K3 + ssWidth - 1) * 4) + 2)) + (CKernelArray(2)(1) * SourceBytes(((K3 + ssWidth) * 4) + 2)) +
                               (CKernelArray(2)(2) * SourceBytes(((K3 + ssWidth + 1) * 4) + 2)))
                sC = CInt(sC / CDivisor)
                If sC < 0 Then
                    sC = 0
                End If
                If sC > 255 Then
                    sC = 255
                End If
                PixelBytes((K3 * 4) + 2) = sC
            Next
        Next
        ' Copies the whole working buffer, including the unchanged border pixels, back to the
        ' locked memory before UnlockBits commits it.
        System.Runtime.InteropServices.Marshal.Copy(PixelBytes, 0, sourceScan0, PixelBytes.Length)
        srcBmp.UnlockBits(srcBV)
        Return srcBmp
    End Function


    'Подборки Фильтров
    Public Shared Function TwoTone(ByVal BMP As Image) As Image
        ' Brightens by 25, then thresholds. BlackAndWhite with Factor 20 compares R+G+B against
        ' CInt(275 * 3 / 2), and CInt rounds 412.5 to the even 412. Pixels summing above 412
        ' become grey 248 and the rest become 8. BorderP 5 then adds a black frame 2.5% of the
        ' width thick, 10 pixels on a 400-wide image.
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        Quad = FilterLibrary.Primitives.Brightness(Quad, 25, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.BlackAndWhite(Quad, 20, 248, 8)
        Quad = FilterLibrary.Primitives.BorderP(Quad, Color.Black, 5)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function GothamReturns(ByVal BMP As Image) As Image
        ' Brightens by 25 and converts to grey. ChangeColor from black with tolerance 255 then
        ' matches every pixel, since any byte is within 0 plus or minus 255, so it simply adds 10,
        ' 12 and 25 to red, green and blue with clamping.
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        Quad = FilterLibrary.Primitives.Brightness(Quad, 25, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.GrayScale(Quad, FilterLibrary.Primitives.GrayScaleMode.Arithmetic, FilterLibrary.Primitives.Channel.All, 0.299, 0.587, 0.114)
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.Black, Color.FromArgb(10, 12, 25), 255)
        ' Gamma 3.2 darkens midtones strongly: 128 becomes (128/255)^3.2 * 255, about 28, while 0
        ' and 255 stay fixed.
        Quad = FilterLibrary.Primitives.Gamma(Quad, 3.2, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.BorderP(Quad, Color.Black, 5)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function Toasty(ByVal BMP As Image) As Image
        ' The steps run in order: brighten by 10%, halve saturation, add 55, 7, 7 to every pixel
        ' through a tolerance-255 ChangeColor from black, darken midtones with gamma 2.4, then
        ' reduce saturation to 80%. Each step clamps, so reordering changes the result.
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        Quad = FilterLibrary.Primitives.BrightnessF(Quad, 1.1, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.SaturationF(Quad, 0.5)
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.Black, Color.FromArgb(55, 7, 7), 255)
        Quad = FilterLibrary.Primitives.Gamma(Quad, 2.4, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.SaturationF(Quad, 0.8)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function Nashville(ByVal BMP As Image) As Image
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        ' With tolerance 255 every pixel matches white, so this shifts all pixels by the target
        ' minus white: red -8, green -37, blue -81, clamped at 0. The next line shifts up from
        ' black by 48, 52 and 118. For pixels that hit no clamp, the net shift is +40, +15, +37
        ' before the saturation, contrast and brightness steps.
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.White, Color.FromArgb(247, 218, 174), 255)
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.Black, Color.FromArgb(48, 52, 118), 255)
        Quad = FilterLibrary.Primitives.SaturationF(Quad, 0.6)
        Quad = FilterLibrary.Primitives.Contrast(Quad, 1.2)
        Quad = FilterLibrary.Primitives.BrightnessF(Quad, 0.9, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.BorderP(Quad, Color.Black, 5)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function LordKalvin(ByVal BMP As Image) As Image
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        Quad = FilterLibrary.Primitives.BrightnessF(Quad, 1.3, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.SaturationF(Quad, 0.2)
        ' Blends a colour with alpha 135 (R 196, G 143, B 67) over every pixel. For an opaque
        ' pixel the result alpha is 135 + 255 * (1 - 135/255) = 255, and a blue of 0 becomes
        ' (67*135) / 255, about 35. Saturation is then raised by 1.8, clamped at 1 inside
        ' HSLColor.
        Quad = FilterLibrary.Primitives.OverlayColorNormal(Quad, Color.FromArgb(135, 196, 143, 67))
        Quad = FilterLibrary.Primitives.SaturationF(Quad, 1.8)
        Quad = FilterLibrary.Primitives.BorderP(Quad, Color.White, 5)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function SaltAndPepper(ByVal BMP As Image) As Image
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        ' PixCount / 10 and PixCount / 20 are Doubles rounded to Integer on the call; a 400 x 300
        ' image gives 12000 salt and 6000 pepper requests.
        Dim PixCount As Integer = Quad._Width * Quad._Height
        Quad = FilterLibrary.Primitives.SaltNPepper(Quad, PixCount / 10, PixCount / 20)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function BigCity(ByVal BMP As Image) As Image
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        ' Brightens by 30%, cuts saturation to 30%, then stretches contrast by 1.3 about mid-grey.
        Quad = FilterLibrary.Primitives.BrightnessF(Quad, 1.3, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.SaturationF(Quad, 0.3)
        Quad = FilterLibrary.Primitives.Contrast(Quad, 1.3)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function Flavor(ByVal BMP As Image) As Image
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        ' Brightens by 40% and raises saturation by 30%. It then adds 20, 40, 60 to every pixel
        ' through a tolerance-255 shift from black and raises contrast by 1.3.
        Quad = FilterLibrary.Primitives.BrightnessF(Quad, 1.4, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.SaturationF(Quad, 1.3)
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.Black, Color.FromArgb(20, 40, 60), 255)
        Quad = FilterLibrary.Primitives.Contrast(Quad, 1.3)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function Meridian(ByVal BMP As Image) As Image
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        Quad = FilterLibrary.Primitives.BrightnessF(Quad, 1.1, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.SaturationF(Quad, 1.1)
        ' Tolerance 255 makes this a global shift by the target minus white: red -35, green 0,
        ' blue -20.
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.White, Color.FromArgb(220, 255, 235), 255)
        Quad = FilterLibrary.Primitives.Contrast(Quad, 1.2)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function Siesta(ByVal BMP As Image) As Image
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        Quad = FilterLibrary.Primitives.BrightnessF(Quad, 1.1, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.SaturationF(Quad, 1.2)
        ' Shifts every pixel by red 0, green -29, blue -74 from white, then by +55, +33, +0 from
        ' black. For pixels that hit no clamp, the net shift is +55, +4, -74.
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.White, Color.FromArgb(255, 226, 181), 255)
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.Black, Color.FromArgb(55, 33, 0), 255)
        Quad = FilterLibrary.Primitives.Gamma(Quad, 1.1, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.BorderP(Quad, Color.FromArgb(20, 12, 0), 5)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function Apple(ByVal BMP As Image) As Image
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(BMP)
        Quad = FilterLibrary.Primitives.BrightnessF(Quad, 1.1, FilterLibrary.Primitives.Channel.All)
        Quad = FilterLibrary.Primitives.SaturationF(Quad, 0.4)
        ' Shifts by red -63, green 0, blue -73 from white, then by +6, +47, +0 from black. For
        ' pixels that hit no clamp, the net shift is -57, +47, -73.
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.White, Color.FromArgb(192, 255, 182), 255)
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.Black, Color.FromArgb(6, 47, 0), 255)
        Quad = FilterLibrary.Primitives.BorderP(Quad, Color.FromArgb(3, 23, 0), 5)
        Return FilterLibrary.ToBMP(Quad)
    End Function

    Public Shared Function PenSketch(ByVal BMP As Image) As Image
        ' Sharpen runs first on the original so edges are emphasised before thresholding; its
        ' result is then converted into the plane form.
        Dim Quad As FilterLibrary.Quadary = FilterLibrary.ToQuadary(Sharpen(BMP))
        Quad = FilterLibrary.Primitives.Brightness(Quad, 25, FilterLibrary.Primitives.Channel.All)
        ' Factor 10 gives a threshold on R+G+B of CInt(397.5) = 398, rounded to even. After this
        ' every pixel is exactly 248 or 8 in all channels.
        Quad = FilterLibrary.Primitives.BlackAndWhite(Quad, 10, 248, 8)
        ' Every pixel is now 8 or 248, so tolerance 20 separates them cleanly. The offset from the
        ' old colour is zero, so dark pixels become exactly 0, 4, 153 and, on the next line, light
        ' ones become 221, 221, 245.
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.FromArgb(8, 8, 8), Color.FromArgb(0, 4, 153), 20)
        Quad = FilterLibrary.Primitives.ChangeColor(Quad, Color.FromArgb(248, 248, 248), Color.FromArgb(221, 221, 245), 20)
        ' The border uses the same colour as the light pixels, so the frame blends into the
        ' background.
        Quad = FilterLibrary.Primitives.BorderP(Quad, Color.FromArgb(221, 221, 245), 5)
        Return FilterLibrary.ToBMP(Quad)
    End Function


    Public Shared Function ResizeIfLarge(ByVal BMP As Image) As Image
        ' 160000 is MaxDim squared, and only images whose area exceeds it are scaled. The longer
        ' side becomes MaxDim and the other side keeps the aspect ratio, so 800 x 600 gives 400 x
        ' 300. The / division yields a Double that is rounded to Integer for Size.
        If (BMP.Width * BMP.Height > 160000) Then
            If (BMP.Width > BMP.Height) Then
                Return New Bitmap(BMP, New Size(MaxDim, MaxDim * BMP.Height / BMP.Width))
            Else
                Return New Bitmap(BMP, New Size(MaxDim * BMP.Width / BMP.Height, MaxDim))
            End If
        Else
            ' Small images are returned as a clone, so the caller always gets a separate image
            ' object.
            Return BMP.Clone
        End If
    End Function

    Private Class FilterLibrary
        '//-----------------------------------------------Функции конвертации-----------------------\\
        Public Class Quadary 'Конвертированное изображение
            ''' <summary>
            ''' Holds one channel per plane, indexed (X, Y), with X across the width and Y down the
            ''' height; every primitive loops over _Width and _Height, so the planes must keep those
            ''' dimensions.
            ''' </summary>
            Public _B(,) As Byte
            Public _G(,) As Byte
            Public _R(,) As Byte
            Public _A(,) As Byte
            Public _Width As Integer
            Public _Height As Integer
            ''' <summary>
            ''' Allocates all four planes zero-filled; ReDim with Width - 1 and Height - 1 gives
            ''' Width x Height elements per plane.
            ''' </summary>
            Public Sub New(ByVal Width As Integer, ByVal Height As Integer)
                _Width = Width
                _Height = Height
                ReDim _B(_Width - 1, _Height - 1)
                ReDim _G(_Width - 1, _Height - 1)
                ReDim _R(_Width - 1, _Height - 1)
                ReDim _A(_Width - 1, _Height - 1)
            End Sub
            ''' <summary>
            ''' Copies element by element into a new Quadary, so writes to the clone never reach the
            ''' original; SaltNPepper relies on this.
            ''' </summary>
            Public Function Clone() As Quadary
                Dim OutQ As New Quadary(_Width, _Height)
                For Y As Integer = 0 To _Height - 1
                    For X As Integer = 0 To _Width - 1
                        OutQ._B(X, Y) = _B(X, Y)
                        OutQ._G(X, Y) = _G(X, Y)
                        OutQ._R(X, Y) = _R(X, Y)
                        OutQ._A(X, Y) = _A(X, Y)
                    Next
                Next
                Return OutQ
            End Function
        End Class

        ''' <summary>
        ''' Loads the file into a Bitmap and forwards it to the Bitmap overload.
        ''' </summary>
        Public Shared Function ToQuadary(ByVal ImagePath As String) As Quadary
            Return ToQuadary(New Bitmap(ImagePath))
        End Function 'Конвертирование из Файла

        Public Shared Function ToQuadary(ByVal RawBMP As Bitmap) As Quadary
            ' The Using blocks dispose both temporary bitmaps when the function returns, after
            ' their pixels have been copied into the Quadary.
            Using RealBMP As New Bitmap(RawBMP)
                ' Cloning to Format32bppArgb fixes the in-memory layout to four bytes per pixel in
                ' B, G, R, A order, whatever the input format. The stride then equals Width*4, so
                ' the index arithmetic below holds.
                Using TempBMP As Bitmap = RealBMP.Clone(New Rectangle(0, 0, RealBMP.Width, RealBMP.Height), Imaging.PixelFormat.Format32bppArgb) '//Устранение Багов
                    Dim BMPData As Imaging.BitmapData = TempBMP.LockBits(New Rectangle(0, 0, TempBMP.Width, TempBMP.Height), Imaging.ImageLockMode.ReadWrite, TempBMP.PixelFormat) 'Блокировка памяти и Сохранение Графики
                    Dim Values(BMPData.Stride * BMPData.Height - 1) As Byte 'Сохранение объема данных под Значения
                    System.Runtime.InteropServices.Marshal.Copy(BMPData.Scan0, Values, 0, Values.Length) '//Копирование информации в Массив
                    Dim WorkQ As New Quadary(TempBMP.Width, TempBMP.Height)
                    For Y As Integer = 0 To WorkQ._Height - 1 '//Копирование информации в массив Quadary
                        For X As Integer = 0 To WorkQ._Width - 1
                            ' The byte offset of pixel (X, Y) is 4 * (Width*Y + X); pixel (2, 1)
                            ' of a 10-wide image, for example, starts at 4 * 12 = 48.
                            WorkQ._B(X, Y) = Values(4 * (WorkQ._Width * Y + X))
                            WorkQ._G(X, Y) = Values(4 * (WorkQ._Width * Y + X) + 1)
                            WorkQ._R(X, Y) = Values(4 * (WorkQ._Width * Y + X) + 2)
                            WorkQ._A(X, Y) = Values(4 * (WorkQ._Width * Y + X) + 3)
                        Next
                    Next
                    ' The bits are unlocked before returning, and the Using blocks then dispose
                    ' the bitmaps.
                    TempBMP.UnlockBits(BMPData) '//Освобождение памяти
                    Return WorkQ
                End Using
            End Using
        End Function 'Конвертирование из Изображения

        ''' <summary>
        ''' Works as the inverse of ToQuadary: packs the planes into one B, G, R, A byte buffer and
        ''' copies it into a new bitmap in a single block.
        ''' </summary>
        Public Shared Function ToBMP(ByVal Quad As Quadary) As Bitmap
            Dim Values(4 * Quad._Width * Quad._Height - 1) As Byte '//Запись обратно в массив Bitmap
            For Y As Integer = 0 To Quad._Height - 1
                For X As Integer = 0 To Quad._Width - 1
                    Values(4 * (Quad._Width * Y + X)) = Quad._B(X, Y)
                    Values(4 * (Quad._Width * Y + X) + 1) = Quad._G(X, Y)
                    Values(4 * (Quad._Width * Y + X) + 2) = Quad._R(X, Y)
                    Values(4 * (Quad._Width * Y + X) + 3) = Quad._A(X, Y)
                Next
            Next
            ' A Bitmap made from width and height alone is Format32bppArgb, so its stride is
            ' Width*4 and the packed buffer matches the locked memory exactly.
            Dim WorkBMP As New Bitmap(Quad._Width, Quad._Height) '//Запись обратно в Bitmap
            Dim BMPData As Imaging.BitmapData = WorkBMP.LockBits(New Rectangle(0, 0, WorkBMP.Width, WorkBMP.Height), Imaging.ImageLockMode.ReadWrite, WorkBMP.PixelFormat)
            System.Runtime.InteropServices.Marshal.Copy(Values, 0, BMPData.Scan0, Values.Length)
            WorkBMP.UnlockBits(BMPData)
            Return WorkBMP
        End Function 'Конвертирование в Изображение

        '//-----------------------------------------------Базовые Функции RGBA----------------------\\  
        Private Shared Function Normalize(ByVal ValIn As Integer) As Byte
            ' Clamps to 0..255. The parameter is Integer, so Double or Single arguments are
            ' rounded to the nearest integer, ties to even, on the way in.
            If ValIn < 0 Then Return 0
            If ValIn > 255 Then Return 255
            Return ValIn
        End Function 'Проверка на правильность работы с массивом байтов

        Private Shared Function InBetween(ByVal X As Integer, ByVal B As Integer, ByVal T As Integer) As Boolean
            ' True when X lies within plus or minus T of B, both ends inclusive: X 10 with B 0 and
            ' T 10 matches, while X 11 does not.
            Return (B - T <= X) And (X <= B + T)
        End Function

        '//-----------------------------------------------Базовые Функции HSL-----------------------\\
        Public Class HSLColor
            ''' <summary>
            ''' Components are stored as Single, although the properties expose Double.
            ''' </summary>
            Private _Hue As Single
            Private _Saturation As Single
            Private _Luminance As Single
            Public Sub New()
                _Hue = 0
                _Saturation = 0
                _Luminance = 0
            End Sub
            ''' <summary>
            ''' This constructor stores its arguments without the 0..1 clamping that the property
            ''' setters apply.
            ''' </summary>
            Public Sub New(ByVal H As Integer, ByVal S As Integer, ByVal L As Integer)
                _Hue = H
                _Saturation = S
                _Luminance = L
            End Sub
            Public Property H() As Double ' 0..1
                Get
                    Return _Hue
                End Get
                Set(ByVal value As Double)
                    _Hue = value
                    ' Clamps to 0..1 after storing, so values written through the property stay in
                    ' that range; SaturationF relies on this when scaling up.
                    _Hue = IIf(_Hue > 1, 1, IIf(_Hue < 0, 0, _Hue))
                End Set
            End Property
            Public Property S() As Double ' 0..1
                Get
                    Return _Saturation
                End Get
                Set(ByVal value As Double)
                    _Saturation = value
                    _Saturation = IIf(_Saturation > 1, 1, IIf(_Saturation < 0, 0, _Saturation))
                End Set
            End Property
            Public Property L() As Double ' 0..1
                Get
                    Return _Luminance
                End Get
                Set(ByVal value As Double)
                    _Luminance = value
                    _Luminance = IIf(_Luminance > 1, 1, IIf(_Luminance < 0, 0, _Luminance))
                End Set
            End Property
        End Class 'Формат Хранения Параметров Hue-Saturation-Luminance

        ''' <summary>
        ''' L 0 gives black and S 0 gives a grey of value L. Otherwise temp2 and temp1 are the upper
        ''' and lower channel levels, and each channel interpolates between them by its hue
        ''' position. For H 0, S 1, L 0.5: temp2 = 1 and temp1 = 0. Red (t = 1/3) takes temp2, while
        ''' green (t = 0) and blue (t = 2/3) take temp1, giving 255, 0, 0.
        ''' </summary>
        Public Shared Function HSLToRGB(ByVal HSL As HSLColor) As Color
            Dim Red As Double = 0
            Dim Green As Double = 0
            Dim Blue As Double = 0
            If HSL.L = 0 Then
                Red = 0
                Green = 0
                Blue = 0
            Else
                If HSL.S = 0 Then
                    Red = HSL.L
                    Green = HSL.L
                    Blue = HSL.L
                Else
                    Dim temp2 As Double = IIf(HSL.L <= 0.5, HSL.L * (1.0 + HSL.S), HSL.L + HSL.S - (HSL.L * HSL.S))
                    Dim temp1 As Double = 2.0 * HSL.L - temp2
                    Dim t3(2) As Double
                    Dim clr(2) As Double
                    ' Red, green and blue sample the hue a third of the circle apart, and the wrap
                    ' below pulls each back into 0..1.
                    t3(0) = HSL.H + 1.0 / 3.0
                    t3(1) = HSL.H
                    t3(2) = HSL.H - 1.0 / 3.0
                    For i As Integer = 0 To 2
                        If t3(i) < 0 Then t3(i) += 1.0
                        If t3(i) > 1 Then t3(i) -= 1.0
                        If 6.0 * t3(i) < 1.0 Then
                            clr(i) = temp1 + (temp2 - temp1) * t3(i) * 6.0
                        ElseIf 2.0 * t3(i) < 1.0 Then
                            clr(i) = temp2
                        ElseIf 3.0 * t3(i) < 2.0 Then
                            clr(i) = temp1 + (temp2 - temp1) * ((2.0 / 3.0) - t3(i)) * 6.0
                        Else
                            clr(i) = temp1
                        End If
                    Next
                    Red = clr(0)
                    Green = clr(1)
                    Blue = clr(2)
                End If
            End If
            ' Channels in 0..1 are scaled to 0..255 and rounded when converted to Integer. Alpha
            ' is always 255, so callers copy alpha from the source themselves.
            Return Color.FromArgb(255 * Red, 255 * Green, 255 * Blue)
        End Function 'Получение из Цвета

        Public Shared Function RGBToHSL(ByVal c As Color) As HSLColor
            Dim hsl As New HSLColor
            ' Color.GetHue returns degrees from 0 to 360, scaled here to the 0..1 range HSLToRGB
            ' expects; GetBrightness and GetSaturation already return 0..1.
            hsl.H = c.GetHue / 360.0
            hsl.L = c.GetBrightness
            hsl.S = c.GetSaturation
            Return hsl
        End Function 'Формирование Цвета

        '//-----------------------------------------------Фильтры на основе Массивов----------------\\
        Protected Friend Class Primitives 'Базовые Примитивы на основе массивов для будущих фильтров
            Public Enum Channel
                All
                Red
                Green
                Blue
            End Enum '//-------------Режим Канала
            Public Enum GrayScaleMode
                Arithmetic
                Geometric
            End Enum '//-----Режим Оттенков серого

            '//Формулы Преобразования Цветного изображения в Black&White//'
            '//Арифметическая Сумма ЧБ = (rFactor*Red+gFactor*Green+bFactor*Blue)/(rFactor+gFactor+bFactor)//'
            '//Декартово Произведение ЧБ = Кв.Корень(3) (Red*Green*Blue)//'
            Public Shared Function GrayScale(ByVal Quad As Quadary, ByVal Mode As GrayScaleMode, Optional ByVal FilterChannel As Channel = Channel.All, Optional ByVal RFactor As Double = 0.299, Optional ByVal GFactor As Double = 0.587, Optional ByVal BFactor As Double = 0.114) As Quadary 'Действительно ЧБ = 0/0/0/0 Красное1/2/3 Зеленое1/2/3 Синее1/2/3
                ' Each pixel's grey value goes only into the channels that FilterChannel selects,
                ' and the other channels and alpha are copied. Channel.Red, for example, replaces
                ' red alone with the grey level.
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                Dim ipTemp As Integer
                ' Dividing by the sum of the factors turns any weights into an average; with the
                ' default weights that sum is 1.
                Dim fTemp As Double = RFactor + GFactor + BFactor
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        If Mode = GrayScaleMode.Arithmetic Then
                            ipTemp = Normalize((RFactor * Quad._R(X, Y) + GFactor * Quad._G(X, Y) + BFactor * Quad._B(X, Y)) / fTemp)
                        End If
                        If Mode = GrayScaleMode.Geometric Then
                            ' Geometric mode is the cube root of R*G*B. CInt widens red first so
                            ' the product, up to 255^3 = 16581375, is computed as Integer rather
                            ' than Byte. Any zero channel makes the result 0.
                            ipTemp = Normalize((CInt(Quad._R(X, Y)) * Quad._G(X, Y) * Quad._B(X, Y)) ^ (1 / 3))
                        End If
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Blue Then
                            OutQ._B(X, Y) = ipTemp
                        Else
                            OutQ._B(X, Y) = Quad._B(X, Y)
                        End If
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Green Then
                            OutQ._G(X, Y) = ipTemp
                        Else
                            OutQ._G(X, Y) = Quad._G(X, Y)
                        End If
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Red Then
                            OutQ._R(X, Y) = ipTemp
                        Else
                            OutQ._R(X, Y) = Quad._R(X, Y)
                        End If
                        OutQ._A(X, Y) = Quad._A(X, Y)
                    Next
                Next
                Return OutQ
            End Function
            Public Shared Function BlackAndWhite(ByVal Quad As Quadary, Optional ByVal Factor As Integer = 20, Optional ByVal High As Integer = 255, Optional ByVal Low As Integer = 0) As Quadary
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                ' The threshold applies to the sum of the three channels. (255 + Factor) * 3 / 2
                ' is the sum at which the channel mean reaches (255 + Factor) / 2; Factor 0 gives
                ' 382.5, which CInt rounds to 382.
                Dim ipTemp As Integer = CInt((255 + Factor) * 3 / 2)
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        ' CInt widens red so the three-byte sum, up to 765, is computed as Integer
                        ' rather than Byte.
                        If CInt(Quad._R(X, Y)) + Quad._G(X, Y) + Quad._B(X, Y) > ipTemp Then
                            OutQ._B(X, Y) = High
                            OutQ._G(X, Y) = High
                            OutQ._R(X, Y) = High
                        Else
                            OutQ._B(X, Y) = Low
                            OutQ._G(X, Y) = Low
                            OutQ._R(X, Y) = Low
                        End If
                        OutQ._A(X, Y) = Quad._A(X, Y)
                    Next
                Next
                Return OutQ
            End Function 'Применение Порога
            Public Shared Function Invert(ByVal Quad As Quadary) As Quadary
                ' Colour channels are mirrored, so 0 becomes 255 and 200 becomes 55; alpha is
                ' copied.
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        OutQ._B(X, Y) = 255 - Quad._B(X, Y)
                        OutQ._G(X, Y) = 255 - Quad._G(X, Y)
                        OutQ._R(X, Y) = 255 - Quad._R(X, Y)
                        OutQ._A(X, Y) = Quad._A(X, Y)
                    Next
                Next
                Return OutQ
            End Function 'Негатив Изображения
            Public Shared Function Brightness(ByVal Quad As Quadary, ByVal Value As Integer, Optional ByVal FilterChannel As Channel = Channel.All) As Quadary
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Blue Then
                            ' Byte plus Integer is computed as Integer, so Normalize catches
                            ' overflow: 240 + 25 gives 265, clamped to 255. A negative Value
                            ' darkens, with a floor of 0.
                            OutQ._B(X, Y) = Normalize(Quad._B(X, Y) + Value)
                        Else
                            OutQ._B(X, Y) = Quad._B(X, Y)
                        End If
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Green Then
                            OutQ._G(X, Y) = Normalize(Quad._G(X, Y) + Value)
                        Else
                            OutQ._G(X, Y) = Quad._G(X, Y)
                        End If
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Red Then
                            OutQ._R(X, Y) = Normalize(Quad._R(X, Y) + Value)
                        Else
                            OutQ._R(X, Y) = Quad._R(X, Y)
                        End If
                        OutQ._A(X, Y) = Quad._A(X, Y)
                    Next
                Next
                Return OutQ
            End Function 'Линейное Осветление
            Public Shared Function BrightnessF(ByVal Quad As Quadary, ByVal Factor As Double, Optional ByVal FilterChannel As Channel = Channel.All) As Quadary
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Blue Then
                            ' Scales multiplicatively: 200 * 1.3 = 260 clamps to 255, and 100 *
                            ' 1.3 = 130; factors below 1 darken.
                            OutQ._B(X, Y) = Normalize(Quad._B(X, Y) * Factor)
                        Else
                            OutQ._B(X, Y) = Quad._B(X, Y)
                        End If
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Green Then
                            OutQ._G(X, Y) = Normalize(Quad._G(X, Y) * Factor)
                        Else
                            OutQ._G(X, Y) = Quad._G(X, Y)
                        End If
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Red Then
                            OutQ._R(X, Y) = Normalize(Quad._R(X, Y) * Factor)
                        Else
                            OutQ._R(X, Y) = Quad._R(X, Y)
                        End If
                        OutQ._A(X, Y) = Quad._A(X, Y)
                    Next
                Next
                Return OutQ
            End Function 'Линейное Осветление по множителю
            Public Shared Function Alpha(ByVal Quad As Quadary, ByVal Value As Integer) As Quadary
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        OutQ._B(X, Y) = Quad._B(X, Y)
                        OutQ._G(X, Y) = Quad._G(X, Y)
                        OutQ._R(X, Y) = Quad._R(X, Y)
                        ' Every pixel gets the same alpha, clamped to 0..255, while the colour
                        ' bytes are copied.
                        OutQ._A(X, Y) = Normalize(Value)
                    Next
                Next
                Return OutQ
            End Function 'Отлинейная Непрозрачность
            Public Shared Function Gamma(ByVal Quad As Quadary, Optional ByVal Factor As Double = 2.8, Optional ByVal FilterChannel As Channel = Channel.All) As Quadary
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                ' A zero or negative exponent is replaced by a tiny positive one, so 0 still maps
                ' to 0 and other values come out near 255.
                If Factor <= 0 Then Factor = 0.0001
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Blue Then
                            ' Each channel is scaled to 0..1, raised to Factor and scaled back. A
                            ' Factor above 1 darkens midtones (128 with Factor 2 gives about 64),
                            ' while 0 and 255 stay fixed.
                            OutQ._B(X, Y) = Normalize(((Quad._B(X, Y) / 255) ^ (Factor)) * 255)
                        Else
                            OutQ._B(X, Y) = Quad._B(X, Y)
                        End If
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Green Then
                            OutQ._G(X, Y) = Normalize(((Quad._G(X, Y) / 255) ^ (Factor)) * 255)
                        Else
                            OutQ._G(X, Y) = Quad._G(X, Y)
                        End If
                        If FilterChannel = Channel.All Or FilterChannel = Channel.Red Then
                            OutQ._R(X, Y) = Normalize(((Quad._R(X, Y) / 255) ^ (Factor)) * 255)
                        Else
                            OutQ._R(X, Y) = Quad._R(X, Y)
                        End If
                        OutQ._A(X, Y) = Quad._A(X, Y)
                    Next
                Next
                Return OutQ
            End Function 'Гамма-Корекция
            Public Shared Function Border(ByVal Quad As Quadary, ByVal BorderColor As Color, ByVal Thickness As Integer) As Quadary
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        ' A pixel belongs to the border when it lies within Thickness of any edge;
                        ' with Width 400 and Thickness 10, X 0..9 and 390..399 qualify. Border
                        ' pixels also take the colour's alpha, and a Thickness of 0 or less leaves
                        ' the image unchanged.
                        If X < Thickness Or (X + Thickness) >= Quad._Width Or Y < Thickness Or (Y + Thickness) >= Quad._Height Then
                            OutQ._B(X, Y) = BorderColor.B
                            OutQ._G(X, Y) = BorderColor.G
                            OutQ._R(X, Y) = BorderColor.R
                            OutQ._A(X, Y) = BorderColor.A
                        Else
                            OutQ._B(X, Y) = Quad._B(X, Y)
                            OutQ._G(X, Y) = Quad._G(X, Y)
                            OutQ._R(X, Y) = Quad._R(X, Y)
                            OutQ._A(X, Y) = Quad._A(X, Y)
                        End If
                    Next
                Next
                Return OutQ
            End Function 'Граница с Абсолютными Координатами
            Public Shared Function BorderP(ByVal Quad As Quadary, ByVal BorderColor As Color, ByVal ThicknessPercentage As Double) As Quadary
                ' The thickness is ThicknessPercentage / 200 of the width, so 5 gives 2.5%, or 10
                ' pixels on a 400-wide image. That same width-based count also applies to the top
                ' and bottom edges, and the Double is rounded to Integer.
                Return (Border(Quad, BorderColor, (Quad._Width * ThicknessPercentage) / 200))
            End Function 'Граница с зависимостью от ширины устройства
            Public Shared Function ChangeColor(ByVal Quad As Quadary, ByVal OldColor As Color, ByVal NewColor As Color, Optional ByVal Tolerance As Integer = 128) As Quadary
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                ' Negative tolerances are treated as positive.
                Tolerance = Math.Abs(Tolerance)
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        ' All three colour channels must lie within Tolerance of OldColor; alpha
                        ' is not compared.
                        If InBetween(Quad._B(X, Y), OldColor.B, Tolerance) And InBetween(Quad._G(X, Y), OldColor.G, Tolerance) And InBetween(Quad._R(X, Y), OldColor.R, Tolerance) Then
                            ' Matched pixels keep their offset from OldColor: new = NewColor +
                            ' (pixel - OldColor), clamped. With OldColor black and NewColor 10,
                            ' 12, 25, a pixel of 100, 100, 100 becomes 110, 112, 125, and a pixel
                            ' equal to OldColor becomes exactly NewColor.
                            OutQ._B(X, Y) = Normalize(CInt(NewColor.B) + Quad._B(X, Y) - OldColor.B)
                            OutQ._G(X, Y) = Normalize(CInt(NewColor.G) + Quad._G(X, Y) - OldColor.G)
                            OutQ._R(X, Y) = Normalize(CInt(NewColor.R) + Quad._R(X, Y) - OldColor.R)
                        Else
                            OutQ._B(X, Y) = Quad._B(X, Y)
                            OutQ._G(X, Y) = Quad._G(X, Y)
                            OutQ._R(X, Y) = Quad._R(X, Y)
                        End If
                        OutQ._A(X, Y) = Quad._A(X, Y)
                    Next
                Next
                Return OutQ
            End Function 'Изменение Цвета с Допуском
            Public Shared Function OverlayColorNormal(ByVal Quad As Quadary, ByVal NewColor As Color) As Quadary
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        ' Composites NewColor over the pixel (source-over): the result alpha is
                        ' Anew + Aold * (1 - Anew/255), and each channel is the alpha-weighted sum
                        ' of both colours divided by that result alpha.
                        OutQ._A(X, Y) = NewColor.A + Quad._A(X, Y) * (1 - NewColor.A / 255)
                        OutQ._B(X, Y) = (CInt(NewColor.B) * NewColor.A + CInt(Quad._B(X, Y)) * Quad._A(X, Y) * (1 - NewColor.A / 255)) / OutQ._A(X, Y)
                        OutQ._G(X, Y) = (CInt(NewColor.G) * NewColor.A + CInt(Quad._G(X, Y)) * Quad._A(X, Y) * (1 - NewColor.A / 255)) / OutQ._A(X, Y)
                        OutQ._R(X, Y) = (CInt(NewColor.R) * NewColor.A + CInt(Quad._R(X, Y)) * Quad._A(X, Y) * (1 - NewColor.A / 255)) / OutQ._A(X, Y)
                    Next
                Next
                Return OutQ
            End Function
            Public Shared Function OverlayColorMultiply(ByVal Quad As Quadary, ByVal NewColor As Color) As Quadary
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        OutQ._A(X, Y) = NewColor.A + Quad._A(X, Y) * (1 - NewColor.A / 255)
                        ' Each channel is scaled by the overlay channel as a fraction, so overlay
                        ' blue 128 about halves blue and 255 keeps it. Alpha is composited as in
                        ' OverlayColorNormal.
                        OutQ._B(X, Y) = Normalize(NewColor.B / 255 * Quad._B(X, Y))
                        OutQ._G(X, Y) = Normalize(NewColor.G / 255 * Quad._G(X, Y))
                        OutQ._R(X, Y) = Normalize(NewColor.R / 255 * Quad._R(X, Y))
                    Next
                Next
                Return OutQ
            End Function
            Public Shared Function Contrast(ByVal Quad As Quadary, ByVal Value As Single) As Quadary
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        Dim Red As Single = Quad._R(X, Y) / 255.0F
                        Dim Green As Single = Quad._G(X, Y) / 255.0F
                        Dim Blue As Single = Quad._B(X, Y) / 255.0F
                        ' Stretches each channel away from mid-grey by Value: 200 with Value 1.2
                        ' gives ((0.784 - 0.5) * 1.2 + 0.5) * 255, about 214. Value 1 leaves
                        ' channels unchanged, and values below 1 flatten them toward 128.
                        Red = ((((Red - 0.5F) * Value) + 0.5F) * 255.0F)
                        Green = ((((Green - 0.5F) * Value) + 0.5F) * 255.0F)
                        Blue = ((((Blue - 0.5F) * Value) + 0.5F) * 255.0F)
                        OutQ._B(X, Y) = Normalize(Blue)
                        OutQ._G(X, Y) = Normalize(Green)
                        OutQ._R(X, Y) = Normalize(Red)
                        OutQ._A(X, Y) = Quad._A(X, Y)
                    Next
                Next
                Return OutQ
            End Function
            Public Shared Function SaturationF(ByVal Quad As Quadary, ByVal Factor As Double) As Quadary
                Dim OutQ As New Quadary(Quad._Width, Quad._Height)
                For Y As Integer = 0 To Quad._Height - 1
                    For X As Integer = 0 To Quad._Width - 1
                        ' Each pixel goes through HSL, where its saturation is multiplied by
                        ' Factor and clamped to 0..1 by the S setter. It is then converted back
                        ' with hue and lightness carried over, and alpha is copied from the
                        ' source.
                        Dim HSL As HSLColor = RGBToHSL(Color.FromArgb(Quad._R(X, Y), Quad._G(X, Y), Quad._B(X, Y)))
                        HSL.S *= Factor
                        Dim RGB As Color = HSLToRGB(HSL)
                        OutQ._B(X, Y) = RGB.B
                        OutQ._G(X, Y) = RGB.G
                        OutQ._R(X, Y) = RGB.R
                        OutQ._A(X, Y) = Quad._A(X, Y)
                    Next
                Next
                Return OutQ
            End Function
            Public Shared Function SaltNPepper(ByVal Quad As Quadary, ByVal SaltCount As Integer, ByVal PepperCount As Integer) As Quadary
                ' Starts from a full copy so untouched pixels keep their values.
                Dim OutQ As Quadary = Quad.Clone()
                Dim Tx, Ty As Integer
                ' Seeds Rnd from the system timer, so each call scatters the points differently.
                Randomize()
                ' The loop runs SaltCount + 1 times, and positions may repeat, so fewer distinct
                ' pixels may change. Rnd is in [0, 1), so Floor(Width * Rnd) stays within
                ' 0..Width-1.
                For i As Integer = 0 To SaltCount
                    Tx = Math.Floor(Quad._Width * Rnd())
                    Ty = Math.Floor(Quad._Height * Rnd())
                    OutQ._B(Tx, Ty) = 255
                    OutQ._G(Tx, Ty) = 255
                    OutQ._R(Tx, Ty) = 255
                    ' Salt pixels are made fully opaque white, overriding any transparency.
                    OutQ._A(Tx, Ty) = 255
                Next
                ' Pepper is applied after salt, so a pixel hit by both ends up black.
                For i As Integer = 0 To PepperCount
                    Tx = Math.Floor(Quad._Width * Rnd())
                    Ty = Math.Floor(Quad._Height * Rnd())
                    OutQ._B(Tx, Ty) = 0
                    OutQ._G(Tx, Ty) = 0
                    OutQ._R(Tx, Ty) = 0
                    OutQ._A(Tx, Ty) = 255
                Next
                Return OutQ
            End Function
        End Class
    End Class
End Class
