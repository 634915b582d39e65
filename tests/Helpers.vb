' What the tests share: the main window as the program makes it, pictures made for a test, and
' answers to the dialogs that the program opens.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers
    ''' <summary>
    ''' A new main window, shown, with nothing open: the default instance that the program's own
    ''' code reaches as FrmMain. The one of the test before is disposed.
    ''' </summary>
    Function NewMainForm() As DALNOFEN.FrmMain
        DALNOFEN.My.Forms.FrmMain = Nothing
        DALNOFEN.My.Forms.FrmMain.Show()
        Application.DoEvents()
        Return DALNOFEN.My.Forms.FrmMain
    End Function

    ''' <summary>
    ''' Saves _Bitmap as _Name in a new folder, in the format of its extension.
    ''' </summary>
    Function SavePicture(ByVal _Name As String, ByVal _Bitmap As Bitmap) As String
        Dim _Folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(_Folder)
        Dim _File = IO.Path.Combine(_Folder, _Name)
        _Bitmap.Save(_File, DALNOFEN.My.Forms.FrmMain._IFormat(DALNOFEN.My.Forms.FrmMain.GetFormatIndex(_File)))
        Return _File
    End Function

    ''' <summary>
    ''' A picture of _Width x _Height in four coloured quarters: red, green above; blue, yellow below.
    ''' </summary>
    Function MakePicture(ByVal _Name As String, Optional ByVal _Width As Integer = 300, Optional ByVal _Height As Integer = 200) As String
        Using _Bitmap As New Bitmap(_Width, _Height), _Graphics = Graphics.FromImage(_Bitmap)
            _Graphics.FillRectangle(Brushes.Red, 0, 0, _Width \ 2, _Height \ 2)
            _Graphics.FillRectangle(Brushes.Lime, _Width \ 2, 0, _Width - _Width \ 2, _Height \ 2)
            _Graphics.FillRectangle(Brushes.Blue, 0, _Height \ 2, _Width \ 2, _Height - _Height \ 2)
            _Graphics.FillRectangle(Brushes.Yellow, _Width \ 2, _Height \ 2, _Width - _Width \ 2, _Height - _Height \ 2)
            Return SavePicture(_Name, _Bitmap)
        End Using
    End Function

    ''' <summary>
    ''' Calls _Open, which opens a dialog, and does _Answer in that dialog once it shows; _Answer
    ''' closes it. A failure in _Answer closes the dialog and is thrown here.
    ''' </summary>
    Sub Answer(ByVal _Open As Action, ByVal _Answer As Action)
        Dim _Failure As Exception = Nothing
        Dim _Timer As New Timer With {.Interval = 50}
        AddHandler _Timer.Tick, Sub()
                                    _Timer.Stop()
                                    Try
                                        _Answer()
                                    Catch _Exception As Exception
                                        _Failure = _Exception
                                        For Each _Dialog In Application.OpenForms.Cast(Of Form).Where(Function(_Form) _Form.Modal).ToList()
                                            _Dialog.Close()
                                        Next
                                    End Try
                                End Sub
        _Timer.Start()
        _Open()
        _Timer.Dispose()
        If _Failure IsNot Nothing Then Throw _Failure
    End Sub
End Module
