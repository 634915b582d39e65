''' <summary>
''' Keeps a preset drop-down and a quality track bar in step and, on OK, stores the chosen quality
''' on the main form as a percentage. Each showing rebuilds the five named presets. A track bar
''' change selects the preset with the same value, or "Custom", and picking a preset moves the track
''' bar.
''' </summary>
Public Class FrmJPEGOptions

    Private Class PresetQuality
        Public _Name As String
        Public _Value As Integer

        Public Sub New(ByVal _n As String, ByVal _v As Integer)
            _Name = _n
            _Value = _v
        End Sub
    End Class
    Private ListOfPresetQualities As New List(Of PresetQuality)

    Private Sub FrmJPEGOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Cleared first so that showing the form again does not add the presets twice.
        ListOfPresetQualities.Clear()

        ListOfPresetQualities.Add(New PresetQuality("Minimum", 0))
        ListOfPresetQualities.Add(New PresetQuality("Low", 3))
        ListOfPresetQualities.Add(New PresetQuality("Medium", 5))
        ListOfPresetQualities.Add(New PresetQuality("High", 8))
        ListOfPresetQualities.Add(New PresetQuality("Maximum", 12))

        QualityDropDown.Items.Clear()
        For Each _pq As PresetQuality In ListOfPresetQualities
            QualityDropDown.Items.Add(_pq._Name)
        Next
        ' "Custom" comes last, so its index equals the preset count, and the index check below
        ' skips it, leaving the track bar where it is.
        QualityDropDown.Items.Add("Custom")

        QualityDropDown.SelectedItem = "High"
    End Sub

    Private Sub QualityDropDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QualityDropDown.SelectedIndexChanged
        If QualityDropDown.SelectedIndex < ListOfPresetQualities.Count Then
            QualityTrackBar.Value = ListOfPresetQualities(QualityDropDown.SelectedIndex)._Value
        End If
    End Sub

    Private Sub QualityTrackBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QualityTrackBar.ValueChanged
        QualityLabel.Text = QualityTrackBar.Value.ToString()
        For Each _pq As PresetQuality In ListOfPresetQualities
            If _pq._Value = QualityTrackBar.Value Then
                QualityDropDown.SelectedItem = _pq._Name
                Exit Sub
            End If
        Next
        QualityDropDown.SelectedItem = "Custom"
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Scales 0–12 to 0–100: for 8, 800/12 = 66.67, which CLng rounds to 67.
        FrmMain.JpegQuality = CLng(QualityTrackBar.Value * 100 / 12)
    End Sub

End Class
