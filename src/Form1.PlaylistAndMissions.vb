' Builds encoder arguments that join the tracks selected in DGVTracks into one Ogg Vorbis file,
' BRIVONORTransmission.ogg. The tracks can be shuffled, trimmed, capped and interleaved with
' static clips from a chosen folder. It then shows the Generator dialog and refreshes the summary
' of the resulting file. Get_Statics fills FirstStatic and StaticsArray and seeds PLTotSLen, and
' Generate_Playlist reads all three, so it must run before the argument loop. The mission side
' lists folders under a chosen root in TreeView1 and the clicked folder's .miz files in ListView1.
' Selecting a mission opens it as a zip to decide which create or update actions to offer.
Imports System.IO
Imports System.IO.Compression
Imports System.Media
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Generate Playlist Code"
    ''' <summary>
    ''' Fills TArray from the selected rows, builds PLArguements and PLDialogTxt, and only then
    ''' opens Generator; afterwards it refreshes the playlist summary. With no rows selected it
    ''' returns before touching any state.
    ''' </summary>
    Sub Generate_Playlist()
        If DGVTracks.SelectedRows.Count = 0 Then
            MyMBox("Please Select Some Tracks First !", vbOKOnly + vbApplicationModal, "Generate Playlist")
            Exit Sub
        End If
        ' Progress is written to Progger.txt in the working directory, and only errors are logged.
        Dim ProcLogging As String = "-loglevel error" & " -progress " & Chr(34) & "Progger.txt" & Chr(34)
        Dim Pldur As String = ""
        Dim PLFilter As String = " -filter_complex concat=n="
        ' PLCount is the number of concat inputs, which the n= value of the filter must match
        ' exactly.
        Dim PLCount As String = CStr(DGVTracks.SelectedRows.Count)
        ' Audio-only output; -y overwrites an existing BRIVONORTransmission.ogg.
        Dim PLFilter2 As String = ":v=0:a=1 -c:a libvorbis -y -q:a 4"
        Dim output As String = " " & Chr(34) & BrivonorFolder & "\BRIVONORTransmission.ogg" & Chr(34)
        Dim LeadCutsecs As String = ""
        Dim TrimCommand As String = ""
        Dim TTime As Integer = 0
        Dim TPLLen As Integer = 0
        ' PLTotSLen is reset here; Get_Statics then seeds it with the opening static's length, and
        ' the loop adds each interleaved static.
        PLTotSLen = 0
        ReDim TArray(DGVTracks.SelectedRows.Count - 1)
        ' Sorting by row index makes the playlist follow grid order rather than the order in which
        ' rows were selected.
        Dim tsort = (From row As DataGridViewRow In DGVTracks.SelectedRows
            Where (Not row.IsNewRow)
            Order By (row.Index)).ToList()
        For i As Integer = 0 To tsort.Count - 1
            ' Column 4 holds the file path and column 3 the length in seconds.
            TArray(i).TPath = tsort(i).Cells(4).Value
            TArray(i).TLen = tsort(i).Cells(3).Value
        Next
        If RadRandom.Checked Then
            Shuffle(TArray)
        End If
        ' if statics are used, it sets up the statics selection process here
        If LBStatics.SelectedIndex > 0 Then
            ' The folder name is the list index joined to the item text; for example, index 2 with
            ' item "Calm" reads Static\2Calm.
            Get_Statics(CStr(LBStatics.SelectedIndex) + LBStatics.SelectedItem, TArray.Length)
            ' double the number of tracks in the Playlist Count
            PLCount = CStr(CDbl(PLCount) * 2 + 1)
        End If
        If CBPlaylistDuration.Checked Then
            ' The cap is given in minutes and converted to seconds; a limit of 30 gives " -t
            ' 1800", which sits just before the output and so limits the whole file.
            Pldur = " -t " & CStr(NUDPlaylistLimit.Value * 60)
        End If
        If CBLeadCut.Checked Then
            ' LeadCutsecs is placed before every track's -i, so the lead cut applies to each track
            ' separately.
            LeadCutsecs = " -ss " & NUDLeadSecs.Value
        End If
        PLArguements = ProcLogging
        ' put the first static on the playlist if Statics are used
        If LBStatics.SelectedIndex > 0 Then
            PLArguements = PLArguements & " -i " & Chr(34) & FirstStatic & Chr(34)
        End If
        Dim StaticsIndex As Integer = 0
        ' TTime adds up the playing time of the tracks as trimmed, so the dialog can estimate the
        ' length of the output.
        For i As Integer = 0 To TArray.Length - 1
            ' if the end cut is less than the track, end accordingly with this info
            If CBEndCut.Checked Then
                If CBLeadCut.Checked Then
                    ' For example, TLen 200 with an end cut of 10 gives "-to 190"; with a lead cut
                    ' of 5 the counted time is 190 - 5 = 185.
                    Dim TRet As String = CStr(CInt(TArray(i).TLen) - NUDEndSecs.Value)
                    TrimCommand = LeadCutsecs & " -to " & TRet
                    TTime += (TRet - NUDLeadSecs.Value)
                Else
                    Dim TRet As String = CStr(CInt(TArray(i).TLen) - NUDEndSecs.Value)
                    TrimCommand = LeadCutsecs & " -to " & TRet
                    TTime += TRet
                End If
            Else
                ' if duration is cut down, end accordingly here
                If CBLimitTrack.Checked Then
                    ' A fixed track length replaces the track's own length in the running total,
                    ' whatever that length is.
                    TrimCommand = LeadCutsecs & " -t " & NUDTrackLen.Value
                    TTime += NUDTrackLen.Value
                Else
                    If CBLeadCut.Checked Then
                        TrimCommand = LeadCutsecs
                        TTime += CInt(TArray(i).TLen) - NUDLeadSecs.Value
                    Else
                        ' With no trim option chosen, TrimCommand keeps its initial empty value
                        ' and the full length is counted.
                        TTime += CInt(TArray(i).TLen)
                    End If
                End If
            End If
            ' add the new track to the Play list
            PLArguements = PLArguements & TrimCommand & " -i " & Chr(34) & TArray(i).TPath & Chr(34)

            ' if statics are used, it sets up the statics selection process here
            If LBStatics.SelectedIndex > 0 Then
                ' reset the static index to 0 if the list is at the end of the array
                If StaticsIndex > StaticsArray.Length - 1 Then StaticsIndex = 0
                ' When there are fewer statics than tracks, StaticsIndex wraps around, so statics
                ' repeat in the same order.
                PLArguements = PLArguements & " -i " & Chr(34) & StaticsArray(StaticsIndex).TPath & Chr(34)
                ' Each static appended adds its length to PLTotSLen, which already holds the
                ' opening static's length.
                PLTotSLen += CInt(StaticsArray(StaticsIndex).TLen)
            End If
            ' The index still advances when no statics are used; it is only read inside the
            ' statics branch.
            StaticsIndex += 1
        Next
        ' Total seconds of tracks plus statics, used only for the dialog text.
        TPLLen = TTime + PLTotSLen
        ' End playlist and output command
        PLArguements = PLArguements & PLFilter & PLCount & PLFilter2 & Pldur & output
        ' constructs dialog
        Dim PLReturn As String
        ' If the estimate exceeds the cap, the dialog shows the cap; for example, 2400 s against a
        ' 30-minute cap shows "30 Minutes".
        If CBPlaylistDuration.Checked And (TPLLen / 60) > NUDPlaylistLimit.Value Then
            PLReturn = CStr(NUDPlaylistLimit.Value) & " Minutes"
        Else
            Dim Span As TimeSpan = TimeSpan.FromSeconds(TPLLen)
            ' For example, 4000 s formats as 01:06:40, while 900 s formats as 15:00.
            If TPLLen >= 3600 Then
                PLReturn = Span.ToString("hh\:mm\:ss")
            Else
                PLReturn = Span.ToString("mm\:ss")
            End If
        End If
        PLDialogTxt = CStr(DGVTracks.SelectedRows.Count) & " Tracks With Selected Options Will Generate" &
            vbCrLf & "a Playlist With a Duration of " & PLReturn & vbCrLf & vbCrLf
        Select Case TPLLen
            ' Outputs longer than 1200 s (20 minutes) add a warning about encoding time.
            Case Is > 1200
                PLDialogTxt = PLDialogTxt & "This may take a few minutes" & vbCrLf _
                    & "Between 1 - 3 Seconds Per Minute of Output" & vbCrLf _
                    & "Depending on Your Processor"
            Case Else
                PLDialogTxt = PLDialogTxt & vbCrLf
        End Select
        ' The dialog is modal, so Populate_GBPlaylist runs only after it closes.
        Generator.ShowDialog()
        Populate_GBPlaylist()
    End Sub
    ' Generates Randomised Playlist Array
    Private Sub Shuffle(ByVal items As TRow())
        Dim i As Integer, swap As TRow
        ' Fisher–Yates shuffle in place: each position n swaps with a random index in 0..n, so
        ' every order is equally likely given rnd.
        For n As Integer = items.Length - 1 To 0 Step -1
            i = rnd.Next(0, n + 1)
            swap = items(n)
            items(n) = items(i)
            items(i) = swap
        Next
    End Sub
    ''' <summary>
    ''' Same in-place shuffle as Shuffle, for a plain string array.
    ''' </summary>
    Private Sub ShuffleSingle(ByVal items As String())
        Dim i As Integer, swap As String
        For n As Integer = items.Length - 1 To 0 Step -1
            i = rnd.Next(0, n + 1)
            swap = items(n)
            items(n) = items(i)
            items(i) = swap
        Next
    End Sub
#End Region
#Region "Statics Code"
    ''' <summary>
    ''' Picks the opening static, builds StaticsArray with paths and lengths, and sets PLTotSLen to
    ''' the opening static's length.
    ''' </summary>
    Private Sub Get_Statics(ByVal StatFolder As String, ByVal NumTracks As Integer)
        ' Quick setup in case next link doesn't work
        Dim AStatics As String() = Directory.GetFiles(Path.Combine("Static", StatFolder), "*.mp3")
        Dim PSTracks As String()
        ' Like treats "$" literally here, so this matches the first .mp3 whose file name starts
        ' with "$$".
        Dim AFirstStatic As String = Array.Find(AStatics, Function(s As String) s Like "*" & Path.DirectorySeparatorChar & "$$*.mp3")
        If AFirstStatic IsNot Nothing Then
            ' If an AmbientFirst static exists from the same Playlist, make that the first running track
            FirstStatic = AFirstStatic
            ' When a "$$" file opens the list, every "$$" file is left out of the interleaved
            ' statics.
            PSTracks = Array.FindAll(AStatics, Function(s As String) Not s Like "*" & Path.DirectorySeparatorChar & "$$*.mp3")
        Else
            ' Saves the first static for last because it will be used as the start of the playlist
            Dim rndFirst As New Random
            ' Without a "$$" file, a random clip opens the list.
            FirstStatic = AStatics(rndFirst.Next(AStatics.Length))
            ' Is compares string references, and FirstStatic is an element of AStatics, so only
            ' that element is removed.
            PSTracks = Array.FindAll(AStatics, Function(s As String) Not s Is FirstStatic)
        End If
        ' A folder holding only the opening static plays that one after each track too.
        If PSTracks.Length = 0 Then PSTracks = {FirstStatic}
        ' The duration string looks like "00:03:25.1234567"; Mid from position 4 for 5 characters
        ' gives "03:25", which is 205 s. Any hours are dropped.
        Dim ASTrack As New FileInfo(FirstStatic)
        Try
            Dim faud As String = Mid(TagLib.File.Create(ASTrack.FullName).Properties.Duration.ToString, 4, 5)
            Dim mins As Integer = Mid(faud, 1, 2)
            Dim secs As Integer = Mid(faud, 4, 2)
            secs += mins * 60
            PLTotSLen = secs
        Catch ex As Exception
            ' A file that TagLib cannot read counts as zero seconds.
            PLTotSLen = 0
        End Try
        ' separate AmbientFirst tracks from this folder
        If NumTracks < PSTracks.Length + 1 Then
            ' if AmbientFirst tracks are available, they get played first
            Dim AFTracks As String() = Array.FindAll(PSTracks, Function(s As String) s Like "*" & Path.DirectorySeparatorChar & "$*.mp3")
            ' Loops AmbientFirst tracks before other Statics tracks commence
            Dim NFTracks As String() = Array.FindAll(PSTracks, Function(s As String) Not s Like "*" & Path.DirectorySeparatorChar & "$*.mp3")
            ' Only the non-"$" statics are shuffled, so "$" files stay at the front.
            ShuffleSingle(NFTracks)
            ' "$" files go first, followed by the shuffled rest, which decides which statics
            ' survive the truncation below. For example, with 3 tracks and 5 statics including one
            ' "$" file, that file and two random others are kept.
            Array.Copy(AFTracks, PSTracks, AFTracks.Length)
            Array.Copy(NFTracks, 0, PSTracks, AFTracks.Length, NFTracks.Length)
            ' The list is cut to one static per track.
            ReDim Preserve PSTracks(NumTracks - 1)
        End If
        ' StaticsArray is rebuilt each call, so it never mixes in clips from a previously chosen
        ' folder.
        ReDim StaticsArray(PSTracks.Length - 1)
        For i As Integer = 0 To PSTracks.Length - 1
            StaticsArray(i).TPath = PSTracks(i)
            Dim StatTrack As New FileInfo(PSTracks(i))
            Try
                ' Same "mm:ss" extraction as for the opening static, with zero used on failure.
                Dim aud As String = Mid(TagLib.File.Create(StatTrack.FullName).Properties.Duration.ToString, 4, 5)
                Dim mins As Integer = Mid(aud, 1, 2)
                Dim secs As Integer = Mid(aud, 4, 2)
                secs += mins * 60
                StaticsArray(i).TLen = secs
            Catch ex As Exception
                StaticsArray(i).TLen = 0
            End Try
        Next
        ' The kept statics are shuffled again, so the "$"-first order affects only which clips
        ' were kept.
        Call Shuffle(StaticsArray)
    End Sub
#End Region
#Region "Populate GBPlaylist Code"
    ''' <summary>
    ''' Shows name, duration and size of the generated file; if the file is missing, the controls
    ''' keep their current state.
    ''' </summary>
    Sub Populate_GBPlaylist()
        If File.Exists(BrivonorFolder & "\BRIVONORTransmission.ogg") Then
            Dim CurrFile As New FileInfo(BrivonorFolder & "\BRIVONORTransmission.ogg")
            Dim SizeS As String
            Try
                ' The first 8 characters of the duration give "hh:mm:ss".
                Dim DurS As String = Mid(TagLib.File.Create(CurrFile.FullName).Properties.Duration.ToString, 1, 8)
                ' Files over 1024 bytes show whole kilobytes; for example, 1,536,000 bytes shows
                ' "1,500 KB".
                If CurrFile.Length > 1024 Then SizeS = Format(Math.Round(CurrFile.Length / 1024), "###,###,###,##0") & " KB" Else SizeS = CurrFile.Length & " Bytes"
                GBPlaylist.Visible = True
                TBCurrPlaylist.Text = "BRIVONORTransmission.ogg" & vbCrLf & "Duration: " & DurS & vbCrLf & "File Size: " & SizeS
            Catch ex As Exception
                ' An unreadable file hides the summary box instead of showing partial data.
                GBPlaylist.Visible = False
                TBCurrPlaylist.Text = ""
            End Try
        End If
    End Sub
#End Region
#Region "New Mission Methods Code"
    ''' <summary>
    ''' Rebuilds TreeView1 from the chosen root and stores a DirectoryInfo in each node's Tag, which
    ''' Select_Treenode and ListView1 rely on.
    ''' </summary>
    Private Sub PopulateTreeView()
        Dim rootNode As TreeNode
        Dim info As DirectoryInfo
        TreeView1.Nodes.Clear()
        ' A Nothing root compares as empty here, so the tree falls back to BrivonorFolder until a root
        ' is chosen.
        If MissionRoot > "" Then
            info = New DirectoryInfo(MissionRoot)
        Else
            info = New DirectoryInfo(BrivonorFolder)
        End If
        ' A root that no longer exists leaves the tree empty.
        If info.Exists Then
            rootNode = New TreeNode(info.Name)
            rootNode.Tag = info
            GetDirectories(info.GetDirectories(), rootNode)
            TreeView1.Nodes.Add(rootNode)
            TreeView1.Nodes.Item(0).Expand()
        End If
    End Sub
    ''' <summary>
    ''' Recurses depth-first, and each node is added to its parent only after its own subtree is
    ''' built.
    ''' </summary>
    Private Sub GetDirectories(ByVal subDirs() As DirectoryInfo, ByVal nodeToAddTo As TreeNode)
        Dim subSubDirs() As DirectoryInfo
        Dim subDir As DirectoryInfo
        Dim aNode As TreeNode
        For Each subDir In subDirs
            aNode = New TreeNode(subDir.Name, 0, 0)
            aNode.Tag = subDir
            aNode.ImageKey = "folder"
            subSubDirs = subDir.GetDirectories()
            If subSubDirs.Length <> 0 Then
                GetDirectories(subSubDirs, aNode)
            End If
            nodeToAddTo.Nodes.Add(aNode)
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Deletes the chosen saved copy from PlaylistFolder and resets the source controls from what
    ''' remains.
    ''' </summary>
    Private Sub ButCopyDelete_Click(sender As Object, e As EventArgs) Handles ButCopyDelete.Click
        Dim Copyfile As String = PlaylistFolder & "\" & LBSelPlaylist.SelectedItem & ".ogg"
        If File.Exists(Copyfile) Then
            Try
                File.Delete(Copyfile)
                Populate_CopiesList()
                ' If copies remain, the first one is selected; otherwise the current playlist
                ' becomes the only possible source, when it exists.
                If LBSelPlaylist.Items.Count > 0 Then
                    LBSelPlaylist.SelectedIndex = 0
                    RBSelPlaylist.Checked = True
                    RBSelPlaylist.Enabled = True
                    LBSelPlaylist.Enabled = True
                    ButCopyDelete.Visible = True
                Else
                    RBSelPlaylist.Checked = False
                    RBSelPlaylist.Enabled = False
                    LBSelPlaylist.Enabled = False
                    ButCopyDelete.Visible = False
                    If File.Exists(BrivonorFolder & "\BRIVONORTransmission.ogg") Then
                        RBCurrPlaylist.Enabled = True
                        RBCurrPlaylist.Checked = True
                    Else
                        RBCurrPlaylist.Enabled = False
                        RBCurrPlaylist.Checked = False
                    End If
                End If
            Catch ex As Exception
                ' Failures to delete and missing files show the same message.
                MyMBox("Unable to delete Playlist copy", vbOKOnly + vbApplicationModal, "Delete Playlist File")
            End Try
        Else
            MyMBox("Unable to delete Playlist copy", vbOKOnly + vbApplicationModal, "Delete Playlist File")
        End If
    End Sub

    Private Sub ButMissionBase_Click(sender As Object, e As EventArgs) Handles ButMissionBase.Click
        FBDialog.Description = "Select the root folder for .miz files"
        Dim DiagRes As DialogResult = FBDialog.ShowDialog()
        If DiagRes = DialogResult.OK Then
            ' The chosen root is kept in MissionRoot, so later rebuilds of the tree use it.
            MissionRoot = FBDialog.SelectedPath
            Call PopulateTreeView()
        End If
    End Sub

    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ' The clicked node is stored first because Select_Treenode reads TreeSelected rather than
        ' its parameter.
        TreeSelected = e.Node
        Call Select_Treenode(TreeSelected)
    End Sub

    ''' <summary>
    ''' Clears the mission list and hides every create and update control, then lists the .miz files
    ''' directly in TreeSelected's folder.
    ''' </summary>
    Sub Select_Treenode(ByVal TNode As TreeNode)
        Dim lvisub As ListViewItem
        ListView1.Items.Clear()
        ButUpdatePlaylist.Visible = False
        PBUpdatePlaylist.Visible = False
        ButNewTransmission.Visible = False
        PBNewTransmission1.Visible = False
        PBNewTransmission2.Visible = False
        ButUpdateOptions.Visible = False
        PBUpdateOptions.Visible = False
        TBSelectedFile.Text = ""
        Dim DInfo As DirectoryInfo = DirectCast(TreeSelected.Tag, DirectoryInfo)
        lvisub = Nothing
        For Each foundFile As FileInfo In DInfo.GetFiles()
            If foundFile.Name.EndsWith(".miz") Then
                ' Names are shown without the 4-character ".miz" extension; the match is
                ' case-sensitive, so ".MIZ" files are not listed.
                lvisub = New ListViewItem(foundFile.Name.Substring(0, foundFile.Name.Length - 4), 1)
                ListView1.Items.Add(lvisub)
            End If
        Next
        ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

    End Sub

    ''' <summary>
    ''' Only tab index 1 refreshes the playlist sources, and the current playlist is preferred when
    ''' it exists.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedIndex = 1 Then
            Call Populate_CopiesList()
            If File.Exists(BrivonorFolder & "\BRIVONORTransmission.ogg") Then
                RBCurrPlaylist.Enabled = True
                ' Checking this raises RBCurrPlaylist_CheckedChanged, which disables the list and
                ' clears its selection.
                RBCurrPlaylist.Checked = True
                ButCopyDelete.Visible = False
                If LBSelPlaylist.Items.Count > 0 Then
                    RBSelPlaylist.Enabled = True
                    LBSelPlaylist.Enabled = False
                Else
                    RBSelPlaylist.Enabled = False
                    LBSelPlaylist.Enabled = False
                End If
            Else
                RBCurrPlaylist.Checked = False
                RBCurrPlaylist.Enabled = False
                If LBSelPlaylist.Items.Count > 0 Then
                    RBSelPlaylist.Checked = True
                    RBSelPlaylist.Enabled = True
                    LBSelPlaylist.Enabled = True
                    ButCopyDelete.Visible = True
                Else
                    RBSelPlaylist.Checked = False
                    RBSelPlaylist.Enabled = False
                    LBSelPlaylist.Enabled = False
                    ButCopyDelete.Visible = False
                End If
            End If
        End If
    End Sub

    Sub Populate_CopiesList()
        LBSelPlaylist.Items.Clear()
        Dim Dinfo As New DirectoryInfo(PlaylistFolder)
        For Each foundFile As FileInfo In Dinfo.GetFiles("*.ogg")
            ' The ".ogg" extension is dropped for display; ButCopyDelete adds it back to rebuild
            ' the path.
            Dim copyitem = foundFile.Name.Substring(0, foundFile.Name.Length - 4)
            LBSelPlaylist.Items.Add(copyitem)
        Next
    End Sub

    Private Sub RBCurrPlaylist_CheckedChanged(sender As Object, e As EventArgs) Handles RBCurrPlaylist.CheckedChanged
        If RBCurrPlaylist.Checked Then
            LBSelPlaylist.Enabled = False
            ButCopyDelete.Visible = False
            ' An index of -1 clears the selection, so no saved copy stays marked while the current
            ' playlist is the source.
            LBSelPlaylist.SelectedIndex = -1
        End If
    End Sub

    Private Sub RBSelPlaylist_CheckedChanged(sender As Object, e As EventArgs) Handles RBSelPlaylist.CheckedChanged
        If RBSelPlaylist.Checked Then
            LBSelPlaylist.Enabled = True
            ButCopyDelete.Visible = True
            ' Index 0 needs at least one item; callers enable this button only when the list has
            ' items.
            LBSelPlaylist.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Populate Mission Tab Params
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        ' The event also fires on deselection, so only a newly selected item updates the fields.
        If e.IsSelected Then
            ' TreeSelected is the node whose missions are listed, also after a right click, which
            ' selects no node.
            ' The node Tag holds a DirectoryInfo, read late-bound here.
            mizpath = TreeSelected.Tag.fullname & "\" & e.Item.Text & ".miz"
            ' Each of these is derived from the item text, which is the mission name without
            ' ".miz".
            K_mizBRIVONOR = TreeSelected.Tag.fullname & "\" & e.Item.Text
            CurFilePrefix = e.Item.Text
            extractpath = SystemFolder & "\Temp\" & e.Item.Text
            Mizname = e.Item.Text


            Dim TransmissionLoc As String = "l10n/DEFAULT/BRIVONORTransmission.ogg"
            ' Defaults are set before the archive is read, so the read of mission options can
            ' override them.
            RBAM.Checked = True
            RBCoalBlue.Checked = True
            NUDFreq.Value = 135

            ' Populate with file stats for the choice
            CBLoop.Checked = True
            ' A .miz is read as a zip archive, and nothing is shown if the file has gone since it
            ' was listed.
            If File.Exists(mizpath) Then
                Try
                    ' Using closes the archive even when reading fails.
                    Using zip As ZipArchive = ZipFile.OpenRead(mizpath)
                        ButUpdateOptions.Visible = False
                        PBUpdateOptions.Visible = False
                        ' Without a transmission entry the mission can only be created, and Create
                        ' appears only when a playlist source is chosen.
                        If zip.GetEntry(TransmissionLoc) Is Nothing Then
                            If RBCurrPlaylist.Checked Or RBSelPlaylist.Checked Then
                                ButNewTransmission.Visible = True
                                PBNewTransmission1.Visible = True
                                PBNewTransmission2.Visible = True
                            End If
                            PBUpdatePlaylist.Visible = False
                            ButUpdatePlaylist.Visible = False
                            TBSelectedFile.Text = "Click 'Create' to Generate a '_BRIVONOR' Version" & vbCrLf &
                            "of this Mission with Radio Transmission"

                        Else
                            ButNewTransmission.Visible = False
                            PBNewTransmission1.Visible = False
                            PBNewTransmission2.Visible = False
                            If RBCurrPlaylist.Checked Or RBSelPlaylist.Checked Then
                                PBUpdatePlaylist.Visible = True
                                ButUpdatePlaylist.Visible = True
                            End If
                            TBSelectedFile.Text = "Selected Mission Contains BRIVONOR Transmission File"
                            ' A BRIVONOR.ogg entry marks a mission whose options this app writes, so
                            ' only then are they read.
                            If zip.GetEntry("l10n/DEFAULT/BRIVONOR.ogg") IsNot Nothing Then
                                ' Don't know why, but this forces options to be read
                                Cursor = Cursors.WaitCursor
                                ' Read_Miz_Options decides by its Boolean result whether the
                                ' options can be updated.
                                If Read_Miz_Options() Then
                                    TBSelectedFile.Text &= vbCrLf & "And its Options are Managed by this App"
                                    ButUpdateOptions.Visible = True
                                    PBUpdateOptions.Visible = True
                                Else
                                    TBSelectedFile.Text &= vbCrLf & " but unable To read mission options"
                                End If
                                Cursor = Cursors.Default
                            End If
                        End If
                    End Using
                Catch ex As Exception
                    ' Any failure to open or read the archive restores the cursor and reports the
                    ' mission as unreadable.
                    Cursor = Cursors.Default
                    TBSelectedFile.Text = "Unable To read Selected Mission"
                End Try
            End If
        End If
    End Sub

End Class
