Public Class GeneratorTests
    ReadOnly Output As String = Path.Combine(Brivonor, "BRIVONORTransmission.ogg")

    ''' <summary>Form1 with a 3 s and a 4 s track, both selected.</summary>
    Function WithTwoTracks() As Form1
        Reset()
        Dim f = Start()
        Drop(f, MakeTrack("a.mp3", 3), MakeTrack("b.ogg", 4))
        f.ButSelAll.PerformClick()
        Return f
    End Function

    ''' <summary>Calculate, then the Generator's own button; returns the playlist's length.</summary>
    Function Generate(f As Form1, Optional button As String = "Generate_Button") As Double
        Answering(Of Generator)(Function(g) If(button = "Generate_Button", g.Generate_Button, g.Cancel_Button), AddressOf f.ButGenPlaylist.PerformClick)
        If Not File.Exists(Output) Then Return 0
        Return TagLib.File.Create(Output).Properties.Duration.TotalSeconds
    End Function

    <Fact>
    Sub Generate_WritesThePlaylistAndShowsIt()
        Dim f = WithTwoTracks()
        Assert.Equal(7, Generate(f), 0)
        Assert.Contains("a Playlist With a Duration of 00:07", PLDialogTxt)
        Assert.Contains("Duration: 00:00:07", f.TBCurrPlaylist.Text)
        f.Close()
    End Sub

    <Fact>
    Sub Fillers_OpeningFirstThenOneAfterEachTrack()
        Dim f = WithTwoTracks()
        f.LBStatics.SelectedIndex = 1
        ' 2 s opening, then each track followed by the 3 s gap
        Assert.Equal(15, Generate(f), 0)
        Assert.Contains("Duration of 00:15", PLDialogTxt)
        Dim inputs = PLArguements.Split({" -i "}, StringSplitOptions.None)
        Assert.Contains("$$Opening.mp3", inputs(1))
        Assert.Contains("concat=n=5:", PLArguements)
        f.Close()
        ' a filler folder holding one file only: that file opens and follows each track
        Dim one = Path.Combine("Static", "2One Gap")
        Directory.CreateDirectory(one)
        File.Copy(Path.Combine("Static", "1Radio Static", "Gap.mp3"), Path.Combine(one, "Gap.mp3"), True)
        Try
            f = WithTwoTracks()
            f.LBStatics.SelectedIndex = 2
            Assert.Equal(16, Generate(f), 0)
            f.Close()
        Finally
            Directory.Delete(one, True)
        End Try
    End Sub

    <Fact>
    Sub Cuts_TrimEachTrack()
        Dim f = WithTwoTracks()
        f.CBLeadCut.Checked = True
        f.CBEndCut.Checked = True
        ' 3 s and 4 s tracks, 1 s off each end: 1 s and 2 s
        Assert.Equal(3, Generate(f), 0)
        Assert.Contains("Duration of 00:03", PLDialogTxt)
        f.CBLimitTrack.Checked = True
        f.NUDTrackLen.Value = 10
        f.CBLeadCut.Checked = False
        ' the limit is longer than both tracks, so they play whole, but the estimate counts it for each
        Assert.Equal(7, Generate(f), 0)
        Assert.Contains("Duration of 00:20", PLDialogTxt)
        f.Close()
    End Sub

    <Fact>
    Sub PlaylistLimit_CutsTheOutputAndTheEstimate()
        Reset()
        Dim f = Start()
        Drop(f, MakeTrack("long.mp3", 310))
        f.ButSelAll.PerformClick()
        f.CBPlaylistDuration.Checked = True
        f.NUDPlaylistLimit.Value = 5
        Assert.Equal(0, Generate(f, "Cancel_Button"))
        Assert.Contains("Duration of 5 Minutes", PLDialogTxt)
        Assert.EndsWith(" -t 300 """ & Docs & "\RadioBRIVONOR\BRIVONORTransmission.ogg""", PLArguements)
        f.Close()
    End Sub

    <Fact>
    Sub RandomOrder_KeepsEveryTrack()
        Dim f = WithTwoTracks()
        f.RadRandom.Checked = True
        Assert.Equal(7, Generate(f), 0)
        Assert.Equal(2, {"a.mp3", "b.ogg"}.Where(Function(t) PLArguements.Contains(t)).Count)
        f.Close()
    End Sub

    <Fact>
    Sub NothingSelected_AsksForTracks()
        Reset()
        Dim f = Start()
        Answering(Of MyMsgBox)(Function(m) m.OK_Button, AddressOf f.ButGenPlaylist.PerformClick)
        Assert.Equal("Please Select Some Tracks First !", MBText)
        Assert.False(File.Exists(Output))
        f.Close()
    End Sub
End Class
