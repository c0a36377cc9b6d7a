''' <summary>
''' Checks the tracks grid of Form1: which dropped files it imports, the selection totals, removing
''' and moving rows, the .tkl track list files saved, loaded and deleted through NewFileDialog,
''' restoring the last list at start, the cut options and settings.ini. WithTracks starts each test
''' with 1 s tones and no selection. Names reads the grid's first column, and Named answers
''' NewFileDialog with a given name.
''' </summary>
Public Class TrackTests
    ReadOnly Lists As String = Path.Combine(Brivonor, "System", "Tracklists")

    Function Names(f As Form1) As String()
        ' Column 0 holds the file name, and the tests compare the grid by it.
        Return f.DGVTracks.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    Function WithTracks(ParamArray files() As String) As Form1
        Reset()
        Dim f = Start()
        Drop(f, files.Select(Function(n) MakeTrack(n, 1)).ToArray())
        ' Rows are unselected so that each test selects only the rows it means to.
        f.ButSelNone.PerformClick()
        Return f
    End Function

    ''' <summary>Runs act, answering NewFileDialog with name and OK; returns the names the dialog listed.</summary>
    Function Named(name As String, act As Action) As String()
        ' The dialog may be answered more than once, so listed keeps the items seen the last time.
        Dim listed As String() = {}
        Answering(Of NewFileDialog)(Function(d)
                                        listed = d.ComTracklistName.Items.Cast(Of String).ToArray()
                                        d.ComTracklistName.Text = name
                                        Return d.OK_Button
                                    End Function, act)
        Return listed
    End Function

    <Fact>
    Sub Import_TakesAudioUnderAnHourOnly()
        Reset()
        Dim f = Start()
        File.WriteAllText(Path.Combine(Docs, "notes.txt"), "not audio")
        ' The 3600 s WAV is written as 8 kHz unsigned 8-bit to keep it small; at a full hour it is
        ' refused, as are the FLAC file, the text file and the folder.
        Drop(f, MakeTrack("a.mp3", 2), MakeTrack("b.ogg", 1), MakeTrack("c.m4a", 1), MakeTrack("d.wav", 1),
             MakeTrack("e.flac", 1), MakeTrack("long.wav", 3600, "-ar 8000 -c:a pcm_u8"), Path.Combine(Docs, "notes.txt"), Docs)
        Assert.Equal({"a.mp3", "b.ogg", "c.m4a", "d.wav"}, Names(f))
        Dim row = f.DGVTracks.Rows(0)
        ' Cell 2 shows the length as mm:ss, cell 3 the seconds and cell 4 the full path.
        Assert.Equal({"00:02", "2", Path.Combine(Docs, "audio", "a.mp3")}, {row.Cells(2).Value, row.Cells(3).Value, row.Cells(4).Value})
        f.Close()
    End Sub

    <Fact>
    Sub Selection_UpdatesTheTotals()
        Dim f = WithTracks("a.mp3", "b.mp3", "c.mp3")
        f.ButSelAll.PerformClick()
        ' Three 1 s tracks make 3 s, which shows as 0 Minutes.
        Assert.Equal("3 Tracks" & vbCrLf & "0 Minutes", f.TXTSelTotals.Text)
        f.ButSelNone.PerformClick()
        f.DGVTracks.Rows(1).Selected = True
        Assert.StartsWith("1 Tracks", f.TXTSelTotals.Text)
        f.Close()
    End Sub

    <Fact>
    Sub Remove_DeletesTheSelectedRows()
        Dim f = WithTracks("a.mp3", "b.mp3", "c.mp3")
        f.DGVTracks.Rows(0).Selected = True
        f.DGVTracks.Rows(2).Selected = True
        f.ButDelSelected.PerformClick()
        Assert.Equal({"b.mp3"}, Names(f))
        f.Close()
    End Sub

    <Fact>
    Sub Move_ShiftsTheSelectedBlockByOne()
        Dim f = WithTracks("a.mp3", "b.mp3", "c.mp3", "d.mp3")
        f.DGVTracks.Rows(1).Selected = True
        f.DGVTracks.Rows(2).Selected = True
        f.ButMoveUp.PerformClick()
        ' b and c move up one together; a second move at the top changes nothing and keeps both
        ' rows selected.
        Assert.Equal({"b.mp3", "c.mp3", "a.mp3", "d.mp3"}, Names(f))
        f.ButMoveUp.PerformClick()
        Assert.Equal({"b.mp3", "c.mp3", "a.mp3", "d.mp3"}, Names(f))
        Assert.Equal(2, f.DGVTracks.SelectedRows.Count)
        f.ButMoveDown.PerformClick()
        f.ButMoveDown.PerformClick()
        f.ButMoveDown.PerformClick()
        ' Three moves down: b,c,a,d becomes a,b,c,d, then a,d,b,c, then stays put because the
        ' block is at the bottom.
        Assert.Equal({"a.mp3", "d.mp3", "b.mp3", "c.mp3"}, Names(f))
        f.Close()
    End Sub

    <Fact>
    Sub TrackListFiles_SaveLoadAndDelete()
        Dim f = WithTracks("a.mp3", "b.mp3")
        ' a working folder that nobody can write to, as an install folder can be
        Dim cwd = Environment.CurrentDirectory
        Environment.CurrentDirectory = "/proc"
        Try
            Named("mix", AddressOf f.MenuSaveCurrentTrackList.PerformClick)
            ' The list is saved under Tracklists in RadioBRIVONOR, not in the working folder.
            Assert.True(File.Exists(Path.Combine(Lists, "mix.tkl")))
            f.ButSelAll.PerformClick()
            f.ButDelSelected.PerformClick()
            ' The load dialog lists saved lists by name, without .tkl.
            Assert.Equal({"mix"}, Named("mix", AddressOf f.MenuLoadTrackList.PerformClick))
            Assert.Equal({"a.mp3", "b.mp3"}, Names(f))
            Named("mix", AddressOf f.DeleteATrackListToolStripMenuItem.PerformClick)
            Assert.False(File.Exists(Path.Combine(Lists, "mix.tkl")))
        Finally
            Environment.CurrentDirectory = cwd
        End Try
        f.Close()
    End Sub

    <Fact>
    Sub TrackListFiles_EmptyNameIsRefused()
        Dim f = WithTracks("a.mp3")
        Dim tries = 0
        ' The inner answer clicks OK once with the name left empty and then Cancel; the outer
        ' answer dismisses the error that follows.
        Answering(Of MyMsgBox)(Function(m) m.OK_Button,
            Sub() Answering(Of NewFileDialog)(Function(d)
                                                  tries += 1
                                                  Return If(tries = 1, d.OK_Button, d.Cancel_Button)
                                              End Function, AddressOf f.MenuSaveCurrentTrackList.PerformClick))
        Assert.Equal("Name can only use Windows filename chars ", MBText)
        ' The refused name saves nothing.
        Assert.Empty(Directory.GetFiles(Lists))
        f.Close()
    End Sub

    <Fact>
    Sub RestoreLastTracklist_OnlyWhenChecked()
        Dim f = WithTracks("a.mp3", "b.mp3")
        f.Close()
        ' Closing saved the grid, and the next start restores it while the menu option is on.
        f = Start()
        Assert.Equal({"a.mp3", "b.mp3"}, Names(f))
        f.MenuRestoreLastTracklist.PerformClick()
        f.Close()
        ' The menu turns restoring off, which is written as 0 on the first settings line.
        Assert.Equal("0", File.ReadAllLines(Path.Combine(Brivonor, "System", "settings.ini"))(0))
        f = Start()
        Assert.Empty(Names(f))
        f.Close()
    End Sub

    <Fact>
    Sub SavePlaylistCopy_NeedsAPlaylist()
        Reset()
        Dim f = Start()
        Answering(Of MyMsgBox)(Function(m) m.OK_Button, AddressOf f.BUTSaveCurPlaylist.PerformClick)
        ' With no current playlist the copy is refused.
        Assert.Equal("BRIVONORTransmission.ogg Not Found", MBText)
        File.Copy(MakeTrack("p.ogg", 1), Path.Combine(Brivonor, "BRIVONORTransmission.ogg"))
        Named("copy1", AddressOf f.BUTSaveCurPlaylist.PerformClick)
        Assert.True(File.Exists(Path.Combine(Brivonor, "Radio Playlist Files", "copy1.ogg")))
        f.Close()
    End Sub

    <Fact>
    Sub CutOptions_EnableTheirValues()
        Reset()
        Dim f = Start()
        f.CBLeadCut.Checked = True
        f.CBEndCut.Checked = True
        Assert.True(f.NUDLeadSecs.Enabled And f.NUDEndSecs.Enabled)
        f.CBLimitTrack.Checked = True
        ' Limiting the track length clears the end cut and disables its value.
        Assert.False(f.CBEndCut.Checked Or f.NUDEndSecs.Enabled)
        Assert.True(f.NUDTrackLen.Enabled)
        f.CBPlaylistDuration.Checked = True
        Assert.True(f.NUDPlaylistLimit.Enabled)
        f.Close()
    End Sub

    <Fact>
    Sub Settings_DefaultsAndWhatCloseWrites()
        Reset()
        Dim f = Start()
        Assert.Equal({"5432", "9876"}, {K_zoneid, K_reskey_1})
        f.Close()
        Dim ini = Path.Combine(Brivonor, "System", "settings.ini")
        ' Defaults written on close: restore on, the RadioBRIVONOR folder built with a backslash,
        ' key 9876, zone id 5432, then an empty line.
        Assert.Equal({"1", Docs & "\RadioBRIVONOR", "9876", "5432", ""}, File.ReadAllLines(ini))
        File.WriteAllLines(ini, {"0", "", "12", "x"})
        f = Start()
        ' The key 12 is taken, while the zone id x is not and 5432 stays.
        Assert.Equal({"5432", "12"}, {K_zoneid, K_reskey_1})
        f.Close()
    End Sub

    <Fact>
    Sub TrackListFormat_FieldsAndMissingTracks()
        Dim f = WithTracks("a.mp3", "b.mp3")
        f.DGVTracks.Rows(0).Cells(3).Value = "100"
        f.DGVTracks.Rows(1).Cells(3).Value = "30"
        f.DGVTracks.Rows(1).Cells(1).Value = """Live"" at ""Home"
        Named("fmt", AddressOf f.MenuSaveCurrentTrackList.PerformClick)
        Dim lines = File.ReadAllLines(Path.Combine(Lists, "fmt.tkl"))
        ' Fields are joined by %%: name, an empty title, length, the seconds set above and the
        ' path.
        Assert.Equal("a.mp3%%%%00:01%%100%%" & Path.Combine(Docs, "audio", "a.mp3"), lines(0))
        f.Load_Track_List("fmt")
        ' Quotes in the title come back whole after saving and loading.
        Assert.Equal("""Live"" at ""Home", f.DGVTracks.Rows(1).Cells(1).Value)
        f.ButSelAll.PerformClick()
        ' 100 s and 30 s make 130 s, which shows as 2 Minutes.
        Assert.Equal("2 Tracks" & vbCrLf & "2 Minutes", f.TXTSelTotals.Text)
        File.Delete(Path.Combine(Docs, "audio", "b.mp3"))
        ' The missing b.mp3 is left out, and a message counts it.
        Answering(Of MyMsgBox)(Function(m) m.OK_Button, Sub() f.Load_Track_List("fmt"))
        Assert.Equal({"a.mp3"}, Names(f))
        Assert.Equal("1 track(s) Then Not loaded As originals Not found", MBText)
        f.Close()
    End Sub
End Class
