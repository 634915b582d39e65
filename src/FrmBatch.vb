''' <summary>
''' Applies one filter of Filters to a list of pictures and saves each result into an output
''' folder under its own file name and in its own format.
''' </summary>
Public Class FrmBatch
    ''' <summary>
    ''' The filters by their names in the Filters menu.
    ''' </summary>
    Private ReadOnly FilterList As New Dictionary(Of String, Func(Of Image, Image)) From {
        {"Grayscale", AddressOf Filters.Grayscale}, {"Sepia", AddressOf Filters.Sepia}, {"Invert", AddressOf Filters.Invert},
        {"Emboss", AddressOf Filters.Emboss}, {"Sharpen", AddressOf Filters.Sharpen}, {"Two Tone", AddressOf Filters.TwoTone},
        {"Gotham Returns", AddressOf Filters.GothamReturns}, {"Toasty", AddressOf Filters.Toasty}, {"Nashville", AddressOf Filters.Nashville},
        {"Lord Kalvin", AddressOf Filters.LordKalvin}, {"Salt and Pepper", AddressOf Filters.SaltAndPepper}, {"Big City", AddressOf Filters.BigCity},
        {"Flavor", AddressOf Filters.Flavor}, {"Meridian", AddressOf Filters.Meridian}, {"Siesta", AddressOf Filters.Siesta},
        {"Apple", AddressOf Filters.Apple}, {"Pen Sketch", AddressOf Filters.PenSketch}}

    Private Sub FrmBatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddImagesDialog.Filter = FrmMain.OpenImageDialog.Filter
        ' Load runs each time the dialog opens, so the list is filled anew.
        FilterDropDown.Items.Clear()
        FilterDropDown.Items.AddRange(FilterList.Keys.ToArray())
        StatusLabel.Text = ""
        EnableDisable_Buttons(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Remove and Preview need a selected picture; Preview and Start a filter; Start pictures and
    ''' an output folder.
    ''' </summary>
    Private Sub EnableDisable_Buttons(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileList.SelectedIndexChanged, FilterDropDown.SelectedIndexChanged, OutputFolderTB.TextChanged
        BtnRemove.Enabled = FileList.SelectedIndex >= 0
        BtnPreview.Enabled = FileList.SelectedIndex >= 0 And FilterDropDown.SelectedIndex >= 0
        BtnStart.Enabled = FileList.Items.Count > 0 And FilterDropDown.SelectedIndex >= 0 And OutputFolderTB.Text <> ""
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If AddImagesDialog.ShowDialog() = DialogResult.OK Then AddFiles(AddImagesDialog.FileNames)
    End Sub

    Friend Sub AddFiles(ByVal _Files As String())
        FileList.Items.AddRange(_Files)
        EnableDisable_Buttons(Nothing, Nothing)
    End Sub

    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click
        FileList.Items.Remove(FileList.SelectedItem)
        EnableDisable_Buttons(Nothing, Nothing)
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        If OutputFolderDialog.ShowDialog() = DialogResult.OK Then OutputFolderTB.Text = OutputFolderDialog.SelectedPath
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' As the hover preview does, a large picture is filtered from a reduced copy.
        Using _Image As Image = Image.FromFile(FileList.SelectedItem), _Reduced As Image = Filters.ResizeIfLarge(_Image)
            FrmPreviewForBatch.PictureBox1.Image = FilterList(FilterDropDown.SelectedItem)(_Reduced)
        End Using
        FrmPreviewForBatch.Text = IO.Path.GetFileName(FileList.SelectedItem)
        FrmPreviewForBatch.ShowDialog()
    End Sub

    Private Sub BtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStart.Click
        Cursor = Cursors.WaitCursor
        For Each _File As String In FileList.Items
            Using _Image As Image = Image.FromFile(_File), _Result As Image = FilterList(FilterDropDown.SelectedItem)(_Image)
                FrmMain.SaveImage(_Result, IO.Path.Combine(OutputFolderTB.Text, IO.Path.GetFileName(_File)), FrmMain.GetFormatIndex(_File))
            End Using
        Next
        StatusLabel.Text = FileList.Items.Count & " pictures saved."
        Cursor = Cursors.Arrow
    End Sub
End Class
