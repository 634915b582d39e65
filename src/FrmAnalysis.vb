''' <summary>
''' Shows the current image's dimensions, pixel format and on-disk size, then re-encodes the
''' in-memory bitmap into a memory stream to measure its size in the chosen format and how long that
''' output would take to send over several connection speeds. Load fills in the fixed details and
''' then calls the selection handler once itself, so an estimate appears without user input. The
''' handler runs again on each format or quality change, and quality only matters when format index
''' 2 (JPEG) is selected.
''' </summary>
Public Class FrmAnalysis

    Private JpegEncoder As System.Drawing.Imaging.ImageCodecInfo
    ''' <summary>
    ''' A one-slot parameter array reused across re-encodes; each JPEG pass overwrites slot 0 with
    ''' the current quality.
    ''' </summary>
    Private _EncoderParameters As New Imaging.EncoderParameters(1)


    Private Function GetEncoder(ByVal _ImageFormat As System.Drawing.Imaging.ImageFormat) As System.Drawing.Imaging.ImageCodecInfo
        Dim codec As System.Drawing.Imaging.ImageCodecInfo
        ' Matches on FormatID and returns Nothing when no codec has the requested format.
        Dim codecs As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()

        For Each codec In codecs
            If (codec.FormatID = _ImageFormat.Guid) Then
                Return codec
            End If
        Next codec
        Return Nothing
    End Function

    Private Sub FrmAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set PictureBox and Other Details
        Me.PictureBox1.Image = FrmMain._ImageFile._BMP
        Me.iWidth.Text = Me.PictureBox1.Image.Width.ToString
        Me.iHeight.Text = Me.PictureBox1.Image.Height.ToString

        ' The file is opened separately to read the pixel format as stored on disk; disposing it
        ' releases the file lock that Image.FromFile holds.
        Using ImageTmp As Image = Image.FromFile(FrmMain._ImageFile._Filename)
            Me.iColorDepth.Text = ImageTmp.PixelFormat.ToString.Replace("Format", "")
        End Using
        Me.OFileSize.Text = NormalizeByte(New System.IO.FileInfo(FrmMain._ImageFile._Filename).Length)

        ' Index 7 yields quality (7+1)*100/12 = 66.67, which becomes 67 when stored in the Int64.
        Me.iQuality.SelectedIndex = 7
        Me.iFormat.SelectedIndex = FrmMain.GetFormatIndex(FrmMain._ImageFile._Filename)
        Me.iFormat_SelectedIndexChanged(Me.iFormat, Nothing)
    End Sub

    Private Sub iFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iFormat.SelectedIndexChanged, iQuality.SelectedIndexChanged
        Me.iQuality.Visible = Me.iFormat.SelectedIndex.Equals(2)
        Me.QualityLabel.Visible = Me.iQuality.Visible

        ' A quality change while a non-JPEG format is shown would not alter the output, so the
        ' re-encode is skipped.
        If sender.Name.ToString = "iQuality" And Not Me.iQuality.Visible Then
            Exit Sub
        End If


        Dim imgSize As System.Int64

        Using imgStream As New System.IO.MemoryStream
            If Me.iFormat.SelectedIndex = 2 Then
                Me.JpegEncoder = GetEncoder(System.Drawing.Imaging.ImageFormat.Jpeg)
                ' Maps the 12 list positions onto quality 8 to 100, for example index 0 gives 8
                ' and index 11 gives 100.
                Dim imgQuality As System.Int64 = (Me.iQuality.SelectedIndex + 1) * 100 / 12
                Me._EncoderParameters.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, imgQuality)

                FrmMain._ImageFile._Bitmap.Save(imgStream, Me.JpegEncoder, Me._EncoderParameters)
            Else
                FrmMain._ImageFile._Bitmap.Save(imgStream, FrmMain._IFormat(Me.iFormat.SelectedIndex))
            End If
            imgStream.Flush()
            imgSize = imgStream.Length
        End Using
        Me.iFileSize.Text = NormalizeByte(imgSize)

        Me.UploadGridView.Rows.Clear()
        Me.UploadGridView.Rows.Add(5)
        Me.UploadGridView.Rows.Item(0).Cells(0).Value = "Modem (56Kbps)"
        ' Seconds equal bytes divided by (kilobits*1024/8), so 57,344 bytes at 56 Kbps takes
        ' 57344/7168 = 8.0 seconds.
        Me.UploadGridView.Rows.Item(0).Cells(1).Value = Math.Round((imgSize / ((56 * Math.Pow(2, 10)) / 8)), 1).ToString
        Me.UploadGridView.Rows.Item(1).Cells(0).Value = "ISDN (128Kbps)"
        Me.UploadGridView.Rows.Item(1).Cells(1).Value = Math.Round((imgSize / ((128 * Math.Pow(2, 10)) / 8)), 1).ToString
        Me.UploadGridView.Rows.Item(2).Cells(0).Value = "ADSL (3Mbps)"
        Me.UploadGridView.Rows.Item(2).Cells(1).Value = Math.Round((imgSize / ((3 * Math.Pow(2, 20)) / 8)), 1).ToString
        Me.UploadGridView.Rows.Item(3).Cells(0).Value = "Broadband (7Mbps)"
        Me.UploadGridView.Rows.Item(3).Cells(1).Value = Math.Round((imgSize / ((7 * Math.Pow(2, 20)) / 8)), 1).ToString
        Me.UploadGridView.Rows.Item(4).Cells(0).Value = "T1 (1.54Mbps)"
        Me.UploadGridView.Rows.Item(4).Cells(1).Value = Math.Round((imgSize / ((1.544 * Math.Pow(2, 20)) / 8)), 1).ToString

        Me.UploadGridView.Rows.Item(0).Selected = False
        Me.BtnDone.Focus()
    End Sub

    Private Function NormalizeByte(ByVal _val As System.Int64) As String
        ' The comparisons are strict, so exactly 1024 bytes shows as "1024 B", while 1536 bytes
        ' shows as "1.5 KB".
        If _val > Math.Pow(2, 30) Then
            Return Math.Round(_val / Math.Pow(2, 30), 1).ToString & " GB"
        ElseIf _val > Math.Pow(2, 20) Then
            Return Math.Round(_val / Math.Pow(2, 20), 1).ToString & " MB"
        ElseIf _val > Math.Pow(2, 10) Then
            Return Math.Round(_val / Math.Pow(2, 10), 1).ToString & " KB"
        End If
        Return _val.ToString & " B"
    End Function


End Class
