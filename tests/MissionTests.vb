' Drives the missions tab of Form1 against .miz archives built here as zip files that hold a small
' Lua mission and a mapResource table. OnMissions resets the folders and writes settings.ini with
' the missions folder, resource key 9876 and zone id 5432. It also puts a tone in place as the
' current playlist, then opens the tab and clicks folder set1. Choose and Confirm then pick a
' mission and press a button, while Answering clicks OK on each message box. Created builds
' m1_BRIVONOR, and the tests read its entries back with Entry to check the inserted lines,
' numbering, audio and options.
Imports System.IO.Compression

Public Class MissionTests
    ''' <summary>
    ''' Every mission lives in set1 under this folder, which Reset deletes along with RadioBRIVONOR.
    ''' </summary>
    ReadOnly Missions As String = Path.Combine(Docs, "missions")

    ''' <summary>A small mission holding one action, func, flag, condition and trigger rule, and zone 4.</summary>
    Shared ReadOnly Lua As String() = {
        "mission = ", "{", "[""trig""] = ", "{",
        "[""actions""] = ", "{", "[1] = ""a_do_script(\""x\"");"",", "}, -- end of [""actions""]",
        "[""func""] = ", "{", "[1] = ""if mission.trig.conditions[1]() then mission.trig.actions[1]() end"",", "}, -- end of [""func""]",
        "[""flag""] = ", "{", "[1] = true,", "}, -- end of [""flag""]",
        "[""conditions""] = ", "{", "[1] = ""return(true)"",", "}, -- end of [""conditions""]",
        "[""funcStartup""] = ", "{", "}, -- end of [""funcStartup""]",
        "}, -- end of [""trig""]",
        "[""triggers""] = ", "{", "[""zones""] = ", "{", "[4] = ", "{", "[""zoneId""] = 1,", "}, -- end of [4]", "}, -- end of [""zones""]", "}, -- end of [""triggers""]",
        "[""map""] = ", "{", "[""centerY""] = 617414.5,", "[""zoom""] = 1000000,", "[""centerX""] = -317948.25,", "}, -- end of [""map""]",
        "[""trigrules""] = ", "{", "[1] = ", "{", "[""rules""] = ", "{", "}, -- end of [""rules""]", "}, -- end of [1]", "}, -- end of [""trigrules""]",
        "} -- end of mission"}

    ''' <summary>
    ''' Writes name.miz into set1. Its mission entry holds the given lines, or Lua when none are
    ''' given, joined by LF, and its mapResource already maps ResKey_Action_1.
    ''' </summary>
    Function MakeMission(name As String, Optional lines As String() = Nothing) As String
        Dim miz = Path.Combine(Missions, "set1", name & ".miz")
        Directory.CreateDirectory(Path.GetDirectoryName(miz))
        ' ZipFile.Open in Create mode fails on an existing file, so the old archive goes first;
        ' this lets a test rebuild m1 with other lines.
        File.Delete(miz)
        Using zip = ZipFile.Open(miz, ZipArchiveMode.Create)
            Using w As New StreamWriter(zip.CreateEntry("mission").Open())
                w.Write(String.Join(vbLf, If(lines, Lua)))
            End Using
            Using w As New StreamWriter(zip.CreateEntry("l10n/DEFAULT/mapResource").Open())
                w.Write("mapResource = " & vbLf & "{" & vbLf & "[""ResKey_Action_1""] = ""a.ogg""," & vbLf & "} -- end of mapResource")
            End Using
        End Using
        Return miz
    End Function

    ''' <summary>
    ''' Reads one archive entry as text; for a missing entry GetEntry returns Nothing and the read
    ''' throws.
    ''' </summary>
    Shared Function Entry(miz As String, name As String) As String
        Using zip = ZipFile.OpenRead(miz)
            Using r As New StreamReader(zip.GetEntry(name).Open())
                Return r.ReadToEnd()
            End Using
        End Using
    End Function

    ''' <summary>Form1 on its second tab, with the missions folder as its base folder and the folder set1 clicked.</summary>
    Function OnMissions(Optional playlistSecs As Integer = 2) As Form1
        Reset()
        MakeMission("m1")
        File.Copy(MakeTrack("p.ogg", playlistSecs), Path.Combine(Brivonor, "BRIVONORTransmission.ogg"), True)
        ' The settings lines are the restore-last-tracklist flag, the base folder, the resource
        ' key and the zone id, in the order that Settings_DefaultsAndWhatCloseWrites shows the
        ' form writing them.
        File.WriteAllLines(Path.Combine(Brivonor, "System", "settings.ini"), {"0", Missions, "9876", "5432"})
        Dim f = Start()
        f.TabControl1.SelectedIndex = 1
        ' Setting SelectedIndex does not raise Click, so the tab's Click is raised as well, as a
        ' user's click on the tab would raise it.
        Raise(f.TabControl1, "OnClick", EventArgs.Empty)
        ' The tree's root is the base folder and its first child is set1; clicking it lists that
        ' folder's missions in ListView1.
        Click(f, f.TreeView1.Nodes(0).Nodes(0))
        Return f
    End Function

    ''' <summary>
    ''' Sets SelectedNode and raises the left click that the form reacts to, since a user's click
    ''' does both.
    ''' </summary>
    Sub Click(f As Form1, node As TreeNode)
        f.TreeView1.SelectedNode = node
        Raise(f.TreeView1, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
    End Sub

    Sub Choose(f As Form1, mission As String)
        ' First throws when the list holds no mission with that text.
        f.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = mission).Selected = True
    End Sub

    ''' <summary>Clicks the button, answering its questions with OK.</summary>
    Sub Confirm(button As Button)
        Answering(Of MyMsgBox)(Function(m) m.OK_Button, AddressOf button.PerformClick)
    End Sub

    ''' <summary>Creates m1_BRIVONOR from m1 and returns the lines of its mission.</summary>
    Function Created(f As Form1) As String()
        Choose(f, "m1")
        Confirm(f.ButNewTransmission)
        ' The output may end lines with CRLF or LF, so both are used to split; TrimEnd keeps a
        ' trailing break from adding an empty last line.
        Return Entry(Path.Combine(Missions, "set1", "m1_BRIVONOR.miz"), "mission").TrimEnd().Split({vbCrLf, vbLf}, StringSplitOptions.None)
    End Function

    <Fact>
    Sub Create_WritesTheBrivonorMission()
        Dim f = OnMissions()
        Dim mission = String.Join(vbLf, Created(f))
        Dim miz = Path.Combine(Missions, "set1", "m1_BRIVONOR.miz")
        Assert.StartsWith("New Mission Successfully Created", MBText)
        ' The radio call carries the key 9876 and zone id 5432 read from settings.ini, with the
        ' default frequency written as 135000.
        Assert.Contains("a_radio_transmission(getValueResourceByKey(\""ResKey_Action_9876\""), 5432, true, true, 135000", mission)
        Assert.Equal(File.ReadAllText(Path.Combine(Brivonor, "BRIVONORTransmission.ogg")), Entry(miz, "l10n/DEFAULT/BRIVONORTransmission.ogg"))
        Assert.Equal("2", Entry(miz, "l10n/DEFAULT/BRIVONOR.ogg"))
        ' The second resource key is one above the first: 9876 gives ResKey_Action_9877, which
        ' maps to BRIVONOR.ogg.
        Assert.Contains("[""ResKey_Action_9877""] = ""BRIVONOR.ogg"",", Entry(miz, "l10n/DEFAULT/mapResource"))
        ' After creation the list shows the new mission as the only selected item.
        Assert.True(f.ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.Selected).Text = "m1_BRIVONOR")
        f.Close()
    End Sub

    <Fact>
    Sub BaseFolder_FillsTheTreeAndIsKept()
        Reset()
        MakeMission("m1")
        Dim f = Start()
        f.TabControl1.SelectedIndex = 1
        f.FBDialog.SelectedPath = Missions
        ' Every open form other than Form1 is answered with its button labelled OK, which accepts
        ' the folder set in FBDialog.SelectedPath.
        Answering(Of Form)(Function(d) If(d Is f, Nothing, d.Controls.OfType(Of Button).First(Function(b) b.Text = "OK")),
                           AddressOf f.ButMissionBase.PerformClick)
        Assert.Equal("missions", f.TreeView1.Nodes(0).Text)
        Click(f, f.TreeView1.Nodes(0).Nodes(0))
        Assert.Equal({"m1"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        f.Close()
        ' Closing the form writes the chosen base folder as the second settings line.
        Assert.Equal(Missions, File.ReadAllLines(Path.Combine(Brivonor, "System", "settings.ini"))(1))
    End Sub

    <Fact>
    Sub PlaylistSource_CurrentOrASavedCopy()
        Dim f = OnMissions()
        For Each c In {"c1", "c2"}
            File.Copy(Path.Combine(Brivonor, "BRIVONORTransmission.ogg"), Path.Combine(Brivonor, "Radio Playlist Files", c & ".ogg"))
        Next
        ' The copies were saved after the tab opened, so the tab click is raised again for the
        ' form to list them and enable RBSelPlaylist.
        Raise(f.TabControl1, "OnClick", EventArgs.Empty)
        Assert.True(f.RBCurrPlaylist.Checked And f.RBSelPlaylist.Enabled)
        f.RBSelPlaylist.Checked = True
        Dim first = f.LBSelPlaylist.Items(0), second = f.LBSelPlaylist.Items(1)
        Assert.Equal(first, f.LBSelPlaylist.SelectedItem)
        ' Deleting the selected copy removes its .ogg file and moves the selection on to the next
        ' copy.
        f.ButCopyDelete.PerformClick()
        Assert.False(File.Exists(Path.Combine(Brivonor, "Radio Playlist Files", first & ".ogg")))
        Assert.Equal(second, f.LBSelPlaylist.SelectedItem)
        f.Close()
    End Sub

    <Fact>
    Sub Choosing_OffersWhatTheMissionHolds()
        Dim f = OnMissions()
        Choose(f, "m1")
        Assert.True(f.ButNewTransmission.Visible)
        ' A mission without a transmission offers creation only.
        Assert.False(f.ButUpdatePlaylist.Visible Or f.ButUpdateOptions.Visible)
        Created(f)
        Assert.True(f.ButUpdatePlaylist.Visible And f.ButUpdateOptions.Visible)
        Assert.False(f.ButNewTransmission.Visible)
        ' a transmission whose options this app does not manage
        Using zip = ZipFile.Open(Path.Combine(Missions, "set1", "m1_BRIVONOR.miz"), ZipArchiveMode.Update)
            ' Without BRIVONOR.ogg the archive still counts as holding a transmission, so its
            ' playlist can be updated but its options are not offered.
            zip.GetEntry("l10n/DEFAULT/BRIVONOR.ogg").Delete()
        End Using
        ' Choosing m1 in between makes the form read the edited m1_BRIVONOR again once it is
        ' chosen.
        Choose(f, "m1")
        Choose(f, "m1_BRIVONOR")
        Assert.True(f.ButUpdatePlaylist.Visible)
        Assert.False(f.ButUpdateOptions.Visible)
        f.Close()
    End Sub

    <Fact>
    Sub UpdatePlaylist_ReplacesTheAudio()
        Dim f = OnMissions()
        Created(f)
        Dim miz = Path.Combine(Missions, "set1", "m1_BRIVONOR.miz")
        ' A 3 s tone replaces the current playlist, so the audio differs from what creation put
        ' into the archive.
        File.Copy(MakeTrack("new.ogg", 3), Path.Combine(Brivonor, "BRIVONORTransmission.ogg"), True)
        Confirm(f.ButUpdatePlaylist)
        Assert.Equal(File.ReadAllText(Path.Combine(Brivonor, "BRIVONORTransmission.ogg")), Entry(miz, "l10n/DEFAULT/BRIVONORTransmission.ogg"))
        ' updating the options afterwards keeps the new audio
        Confirm(f.ButUpdateOptions)
        Assert.Equal(File.ReadAllText(Path.Combine(Brivonor, "BRIVONORTransmission.ogg")), Entry(miz, "l10n/DEFAULT/BRIVONORTransmission.ogg"))
        f.Close()
    End Sub

    <Fact>
    Sub UpdateOptions_RewritesAndReadsBack()
        Dim f = OnMissions()
        Dim before = Created(f)
        f.RBFM.Checked = True
        f.NUDFreq.Value = 251
        f.CBLoop.Checked = False
        f.RBCoalRed.Checked = True
        Confirm(f.ButUpdateOptions)
        Assert.Equal("Radio Transmission Options" & vbCrLf & "Successfully Updated", MBText)
        Dim mission = Entry(Path.Combine(Missions, "set1", "m1_BRIVONOR.miz"), "mission")
        Assert.Contains("coalition(\""red\""", mission)
        ' FM and no loop turn both leading flags false, and 251 is written as 251000 in the call
        ' but as 251 in the frequency field.
        Assert.Contains("5432, false, false, 251000, 10000", mission)
        Assert.Contains("[""frequency""] = 251,", mission)
        ' The options are rewritten in place: the line count stays what creation gave.
        Assert.Equal(before.Length, mission.TrimEnd().Split({vbCrLf, vbLf}, StringSplitOptions.None).Length)
        Choose(f, "m1")
        Choose(f, "m1_BRIVONOR")
        ' Reselecting the mission reads every control back from it, with 251000 read as 251.
        Assert.Equal({True, 251D, False, True}, New Object() {f.RBFM.Checked, f.NUDFreq.Value, f.CBLoop.Checked, f.RBCoalRed.Checked})
        f.Close()
    End Sub

    <Fact>
    Sub Create_RefusesAMissionItCannotRead()
        Dim f = OnMissions()
        ' An action keyed [one] instead of a number makes the form refuse the mission.
        MakeMission("bad", Lua.Select(Function(l) l.Replace("[1] = ""a_do", "[one] = ""a_do")).ToArray())
        ' The folder is clicked again so that ListView1 lists the archive made after the tab
        ' opened.
        Click(f, f.TreeView1.Nodes(0).Nodes(0))
        Choose(f, "bad")
        Confirm(f.ButNewTransmission)
        Assert.StartsWith("Unable to Process Selected mission file", MBText)
        ' A refused mission leaves no output archive.
        Assert.False(File.Exists(Path.Combine(Missions, "set1", "bad_BRIVONOR.miz")))
        f.Close()
    End Sub

    <Fact>
    Sub Numbering_FollowsTheScannedMission()
        Dim f = OnMissions()
        Dim lines = Created(f)
        ' Creation adds 158 lines to the source mission.
        Assert.Equal(Lua.Length + 158, lines.Length)
        ' each block stands right after the last entry of its table
        Assert.StartsWith("[2] = ""a_add_radio_item_for_coalition(\""blue\""", lines(7))
        Assert.StartsWith("[5] = ""a_stop_radio_transmission", lines(10))
        Assert.StartsWith("[4] = ""if mission.trig.conditions[4]", lines(15))
        Assert.Equal({"[2] = true,", "[5] = true,"}, {lines(21), lines(24)})
        Assert.Equal("[5] = ""return(c_flag_equals(97, 1) )"",", lines(32))
        Assert.StartsWith("[2] = ""if mission.trig.conditions[2]", lines(36))
        ' The new zone follows zone 4 as [5], and its y and x come from the map's centerY and
        ' centerX.
        Assert.Equal({"}, -- end of [4]", "[5] =", "[""y""] = 617414.5,", "[""x""] = -317948.25,"}, {lines(47), lines(48), lines(63), lines(64)})
        ' The new trigger rules [2] to [5] follow the source's rule [1] and close just before the
        ' end of trigrules.
        Assert.Equal({"}, -- end of [1]", "[2] =", "}, -- end of [5]", "}, -- end of [""trigrules""]"}, {lines(83), lines(84), lines(205), lines(206)})
        ' a mission with empty actions and zones tables
        MakeMission("m1", Lua.Where(Function(l, i) i <> 6 AndAlso (i < 28 OrElse i > 31)).ToArray())
        lines = Created(f)
        Assert.StartsWith("[1] = ""a_add_radio_item_for_coalition", lines(6))
        Assert.Equal("[1] =", lines(Array.IndexOf(lines, "[""zones""] = ") + 2))
        f.Close()
    End Sub

    <Fact>
    Sub ReadOptions_FrequencyInKHzOrHz()
        Dim f = OnMissions()
        Created(f)
        Dim miz = Path.Combine(Missions, "set1", "m1_BRIVONOR.miz")
        ' With the first flag false and the frequency 124, 124 is read as it stands, while 251000
        ' was read back as 251 above.
        Dim mission = Entry(miz, "mission").Replace("true, true, 135000, 10000", "false, true, 124, 10000")
        Using zip = ZipFile.Open(miz, ZipArchiveMode.Update)
            ' The mission entry is replaced by deleting it and writing a new one with the edited
            ' text.
            zip.GetEntry("mission").Delete()
            Using w As New StreamWriter(zip.CreateEntry("mission").Open())
                w.Write(mission)
            End Using
        End Using
        Choose(f, "m1")
        Choose(f, "m1_BRIVONOR")
        Assert.True(f.ButUpdateOptions.Visible)
        ' FM is read from the false first flag, and the coalition stays blue as created.
        Assert.Equal({124D, True, True}, New Object() {f.NUDFreq.Value, f.RBFM.Checked, f.RBCoalBlue.Checked})
        f.Close()
    End Sub
End Class
