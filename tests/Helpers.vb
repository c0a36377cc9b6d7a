''' <summary>
''' Test helpers: a fresh RadioBRIVONOR folder under HOME, Form1 started as the program starts it,
''' answers to the modal dialogs through their own buttons, and audio made with ffmpeg.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers
    Friend ReadOnly Docs As String = FileIO.SpecialDirectories.MyDocuments
    Friend ReadOnly Brivonor As String = Path.Combine(Docs, "RadioBRIVONOR")

    ''' <summary>Removes RadioBRIVONOR and the test missions; with folders, makes the folders that its first run makes.</summary>
    Sub Reset(Optional folders As Boolean = True)
        For Each d In {Brivonor, Path.Combine(Docs, "missions")}
            If Directory.Exists(d) Then Directory.Delete(d, True)
        Next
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

    ''' <summary>Runs act; the button that pick chooses, if any, is clicked on every dialog T that shows meanwhile.</summary>
    Sub Answering(Of T As Form)(pick As Func(Of T, Button), act As Action)
        Dim busy As Boolean
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' a click that opens a further dialog waits here until that one closes
                                If busy Then Return
                                busy = True
                                For Each f In Application.OpenForms.OfType(Of T)().ToList()
                                    If f.Visible Then pick(f)?.PerformClick()
                                Next
                                busy = False
                            End Sub
        tm.Start()
        Try
            act()
        Finally
            tm.Dispose()
        End Try
    End Sub

    ''' <summary>Raises a control's event through its On... method, as Windows Forms does for user input.</summary>
    Sub Raise(c As Control, onEvent As String, e As EventArgs)
        c.GetType().GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>Drops files on the tracks grid, as the user does.</summary>
    Sub Drop(f As Form1, ParamArray files() As String)
        Raise(f.DGVTracks, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>A tone of secs seconds, written by ffmpeg under HOME/audio in the given output format.</summary>
    Function MakeTrack(name As String, secs As Integer, Optional format As String = "") As String
        Dim file = Path.Combine(Docs, "audio", name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using p = Process.Start(New ProcessStartInfo("ffmpeg", $"-loglevel error -y -f lavfi -i sine=duration={secs} {format} ""{file}""") With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Return file
    End Function
End Module
