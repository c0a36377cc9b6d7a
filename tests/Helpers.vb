''' <summary>
''' Test helpers: a fresh RadioBRIVONOR folder under HOME, Form1 started as the program starts it,
''' answers to the modal dialogs through their own buttons, and audio made with ffmpeg.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers
    Friend ReadOnly Docs As String = FileIO.SpecialDirectories.MyDocuments
    Friend ReadOnly Brivonor As String = Path.Combine(Docs, "RadioBRIVONOR")

    ''' <summary>Removes RadioBRIVONOR; with folders, makes the folders that its first run makes.</summary>
    Sub Reset(Optional folders As Boolean = True)
        If Directory.Exists(Brivonor) Then Directory.Delete(Brivonor, True)
        If folders Then
            For Each d In {"System/Tracklists", "System/Temp", "Radio Playlist Files"}
                Directory.CreateDirectory(Path.Combine(Brivonor, d))
            Next
        End If
    End Sub

    ''' <summary>Form1 created and shown as the program does it: Load, then Shown.</summary>
    Function Start() As Form1
        Dim f As New Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Runs act; the button that pick chooses is clicked on every dialog T that shows meanwhile.</summary>
    Sub Answering(Of T As Form)(pick As Func(Of T, Button), act As Action)
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f In Application.OpenForms.OfType(Of T)().ToList()
                                    If f.Visible Then pick(f).PerformClick()
                                Next
                            End Sub
        tm.Start()
        Try
            act()
        Finally
            tm.Dispose()
        End Try
    End Sub

    ''' <summary>Drops files on the tracks grid, as the user does.</summary>
    Sub Drop(f As Form1, ParamArray files() As String)
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DGVTracks, {e})
    End Sub

    ''' <summary>A tone of secs seconds, written by ffmpeg under HOME/audio.</summary>
    Function MakeTrack(name As String, secs As Integer) As String
        Dim file = Path.Combine(Docs, "audio", name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using p = Process.Start(New ProcessStartInfo("ffmpeg", $"-loglevel error -y -f lavfi -i sine=duration={secs} ""{file}""") With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Return file
    End Function
End Module
