' Builds and manages the track list for a radio playlist in a grid, and sets up the working
' folders under the user's Documents folder on first run. Form load creates the folders, then
' reads settings, which may restore the last track list, then fills the statics list and the tree.
' Tracks come in by drag-and-drop or the file dialog, are read with TagLib, and are stored as five
' cells per row: file name, title, "mm:ss", seconds and full path. The same row layout is written
' to and read from "%%"-delimited .tkl files. OK_to_Calculate stays False until the form is shown,
' which keeps selection changes during loading from recomputing totals.
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'set cell width to fill grid in designer
        Dim x As Integer
        ' VB "/" yields a Double that is rounded into the Integer; with a grid 500 wide and column
        ' 2 at 80, each of the first two columns gets (500-80)/2-2 = 208.
        x = (Me.DGVTracks.Width - Me.DGVTracks.Columns(2).Width) / 2 - 2
        Me.DGVTracks.Columns(0).Width = x
        Me.DGVTracks.Columns(1).Width = x
        '**********************set up needed folders and files************
        MyDocs = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' Every working path hangs off BrivonorFolder, so these must be set before Read_Settings,
        ' which reads SystemFolder\settings.ini.
        BrivonorFolder = MyDocs & "\RadioBRIVONOR"
        SystemFolder = BrivonorFolder & "\System"
        TracksFolder = SystemFolder & "\Tracklists"
        PlaylistFolder = BrivonorFolder & "\Radio Playlist Files"
        TempFolder = SystemFolder & "\Temp"

        If Not Directory.Exists(BrivonorFolder) Then
            ' Declining here ends the program at once, before any folder is created.
            If Not MyMBox("I need to create a folder called RadioBRIVONOR" & vbCrLf & "in your Documents folder to save" & vbCrLf & "radio playlists and temporary files" & vbCrLf & " OK to continue ? ", MsgBoxStyle.YesNo, "First Run") Then
                'user doesnt want us here
                End
            End If
            Try
                My.Computer.FileSystem.CreateDirectory(BrivonorFolder)
            Catch ex As Exception
                MyMBox("unable to create RadioBRIVONOR folder your Documents folder" & vbCrLf & "check you have permission" & BrivonorFolder, MsgBoxStyle.OkOnly, "Terminating program")
                End
            End Try

        End If

        ' Folders are checked parent first, because System must exist before Tracklists and Temp
        ' can be created inside it; any failure ends the program.
        If Not Directory.Exists(SystemFolder) Then
            Try
                My.Computer.FileSystem.CreateDirectory(SystemFolder)
            Catch ex As Exception
                MyMBox("unable to create RadioBRIVONOR System folder your Documents folder" & vbCrLf & "check you have permission" & SystemFolder, MsgBoxStyle.OkOnly, "Terminating program")
                End
            End Try
        End If

        If Not Directory.Exists(TracksFolder) Then
            Try
                My.Computer.FileSystem.CreateDirectory(TracksFolder)
            Catch ex As Exception
                MyMBox("unable to create RadioBRIVONOR Tracklists folder your Documents folder" & vbCrLf & "check you have permission" & TracksFolder, MsgBoxStyle.OkOnly, "Terminating program")
                End
            End Try
        End If
        If Not Directory.Exists(PlaylistFolder) Then
            Try
                My.Computer.FileSystem.CreateDirectory(PlaylistFolder)
            Catch ex As Exception
                MyMBox("unable to create RadioBRIVONOR Radio Playlists folder your Documents folder" & vbCrLf & "check you have permission" & PlaylistFolder, MsgBoxStyle.OkOnly, "Terminating program")
                End
            End Try
        End If
        If Not Directory.Exists(TempFolder) Then
            Try
                My.Computer.FileSystem.CreateDirectory(TempFolder)
            Catch ex As Exception
                MyMBox("unable to create RadioBRIVONOR Temp folder your Documents folder" & vbCrLf & "check you have permission" & TempFolder, MsgBoxStyle.OkOnly, "Terminating program")
                End
            End Try
        End If
        '***********************************
        Read_Settings()
        ' Read_Settings runs first because it may call Load_Track_List("current"), which needs the
        ' folders above to exist.
        Load_Statics()
        Populate_GBPlaylist()

        PopulateTreeView()

        ' These update buttons and their picture boxes start hidden at every load.
        Me.ButUpdatePlaylist.Visible = False
        Me.PBUpdatePlaylist.Visible = False
        Me.ButNewTransmission.Visible = False
        Me.PBNewTransmission1.Visible = False
        Me.PBNewTransmission2.Visible = False
        Me.ButUpdateOptions.Visible = False
        Me.PBUpdateOptions.Visible = False

    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Check_for_DGVTracks_Scrollbar()
        ' Enabled only after the first show, so rows added while loading do not trigger
        ' Calculate_Track_Totals through SelectionChanged.
        OK_to_Calculate = True
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' On close, settings are written and the grid is saved as the "current" list, which
        ' Read_Settings can reload on the next start.
        Write_Settings()
        Save_Track_List("current")

    End Sub
#Region "VB handlers"
    Private Sub DGVTracks_DragEnter(sender As Object, e As DragEventArgs) Handles DGVTracks.DragEnter
        ' Only file drops are accepted; other drag data leaves the effect at None, so DragDrop
        ' never fires for it.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub DGVTracks_DragDrop(sender As Object, e As DragEventArgs) Handles DGVTracks.DragDrop
        ' The array may hold folders or unsupported files; Import_Tracks skips those.
        Dim files() As String = e.Data.GetData(DataFormats.FileDrop)

        Import_Tracks(files)

    End Sub

    Private Sub DGVTracks_MouseEnter(sender As Object, e As EventArgs) Handles DGVTracks.MouseEnter
    End Sub

    Private Sub DGVTracks_MouseLeave(sender As Object, e As EventArgs) Handles DGVTracks.MouseLeave
    End Sub

    Private Sub DGVTracks_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVTracks.CellMouseEnter
        ' Sending Control down while the pointer is over a cell makes plain
        ' clicks add to or toggle the multi-row selection. The key-up at CellMouseLeave must
        ' always follow, or Control stays held for the whole system.
        keybd_event(Keys.ControlKey, MapVirtualKey(Keys.ControlKey, 0), 0, 0)
    End Sub

    Private Sub DGVTracks_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGVTracks.CellMouseLeave
        ' This releases the Control press sent on CellMouseEnter.
        keybd_event(Keys.ControlKey, MapVirtualKey(Keys.ControlKey, 0), KEYEVENTF_KEYUP, 0)
    End Sub

    Private Sub DGVTracks_SelectionChanged(sender As Object, e As EventArgs) Handles DGVTracks.SelectionChanged
        ' False until Form1_Shown, which keeps totals from being recomputed for each row during
        ' loading.
        If OK_to_Calculate Then
            Calculate_Track_Totals()
        End If
    End Sub
    'buttons on form
    Private Sub ButGetFiles_Click(sender As Object, e As EventArgs) Handles ButGetFiles.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' With a multi-select dialog, every chosen file goes to Import_Tracks in one call.
            If OpenFileDialog1.FileNames.Length > 0 Then
                Import_Tracks(OpenFileDialog1.FileNames)
            End If
        End If
    End Sub

    Private Sub ButSelAll_Click(sender As Object, e As EventArgs) Handles ButSelAll.Click
        Dim i As Integer
        For i = 0 To Me.DGVTracks.Rows.Count - 1
            Me.DGVTracks.Rows(i).Selected = True
        Next
    End Sub

    Private Sub ButSelNone_Click(sender As Object, e As EventArgs) Handles ButSelNone.Click
        Dim i As Integer
        For i = 0 To Me.DGVTracks.Rows.Count - 1
            Me.DGVTracks.Rows(i).Selected = False
        Next
    End Sub

    Private Sub ButDelSelected_Click(sender As Object, e As EventArgs) Handles ButDelSelected.Click
        For Each row As DataGridViewRow In Me.DGVTracks.SelectedRows
            DGVTracks.Rows.RemoveAt(row.Index)
        Next
        ' Removing rows may hide the vertical scroll bar, so the column widths are worked out
        ' again.
        Check_for_DGVTracks_Scrollbar()
    End Sub
    Private Sub ButMoveUp_Click(sender As Object, e As EventArgs) Handles ButMoveUp.Click
        MoveRowsUp()
    End Sub

    Private Sub ButMoveDown_Click(sender As Object, e As EventArgs) Handles ButMoveDown.Click
        MoveRowsDn()
    End Sub

    Private Sub BUTOpenFolder_Click(sender As Object, e As EventArgs) Handles BUTOpenFolder.Click
        ' The folder path is wrapped in quote marks so Explorer gets a path containing spaces as
        ' one argument.
        Dim prc As New Diagnostics.ProcessStartInfo With {
            .Arguments = Chr(34) & BrivonorFolder & Chr(34),
            .FileName = "explorer.exe"
        }
        Diagnostics.Process.Start(prc)

    End Sub

    Private Sub ButGenPlaylist_Click(sender As Object, e As EventArgs) Handles ButGenPlaylist.Click
        Generate_Playlist()

    End Sub

    Private Sub BUTSaveCurPlaylist_Click(sender As Object, e As EventArgs) Handles BUTSaveCurPlaylist.Click
        ' Saving a copy only makes sense once BRIVONORTransmission.ogg exists in the RadioBRIVONOR folder.
        If File.Exists(BrivonorFolder & "\BRIVONORTransmission.ogg") Then
            ' DialogType tells the shared NewFileDialog which job it is opened for.
            DialogType = "Copysave"
            NewFileDialog.ShowDialog()
        Else
            MyMBox("BRIVONORTransmission.ogg Not Found", MsgBoxStyle.OkOnly, "Oh No !")
        End If
    End Sub
    Private Sub LBStatics_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LBStatics.SelectedIndexChanged
        ' StaticsTxt is filled by Load_Statics so that its index matches the list index, with 0
        ' for "None".
        Me.TXTStatics.Text = StaticsTxt(Me.LBStatics.SelectedIndex)
    End Sub
    Private Sub CBLeadCut_CheckedChanged(sender As Object, e As EventArgs) Handles CBLeadCut.CheckedChanged
        If Me.CBLeadCut.Checked Then
            Me.NUDLeadSecs.Enabled = True
            Me.LabLeadSecs.Enabled = True
        Else
            Me.NUDLeadSecs.Enabled = False
            Me.LabLeadSecs.Enabled = False
        End If
    End Sub

    Private Sub CBEndCut_CheckedChanged(sender As Object, e As EventArgs) Handles CBEndCut.CheckedChanged
        If Me.CBEndCut.Checked Then
            Me.NUDEndSecs.Enabled = True
            Me.LabEndSecs.Enabled = True
            ' End cut and track length limit exclude each other; checking one unchecks the other,
            ' and that handler then disables its own controls.
            Me.CBLimitTrack.Checked = False
        Else
            Me.NUDEndSecs.Enabled = False
            Me.LabEndSecs.Enabled = False
        End If
    End Sub
    Private Sub CBLimitTrack_CheckedChanged(sender As Object, e As EventArgs) Handles CBLimitTrack.CheckedChanged
        If Me.CBLimitTrack.Checked Then
            Me.NUDTrackLen.Enabled = True
            Me.LabTrackLen.Enabled = True
            ' This is the mirror of the rule in CBEndCut_CheckedChanged, so at most one of the two
            ' options is on at a time.
            Me.CBEndCut.Checked = False
        Else
            Me.NUDTrackLen.Enabled = False
            Me.LabTrackLen.Enabled = False
        End If
    End Sub
    Private Sub CBPlaylistDuration_CheckedChanged(sender As Object, e As EventArgs) Handles CBPlaylistDuration.CheckedChanged
        If Me.CBPlaylistDuration.Checked Then
            Me.NUDPlaylistLimit.Enabled = True
            Me.LabPlaylistLimit.Enabled = True

        Else
            Me.NUDPlaylistLimit.Enabled = False
            Me.LabPlaylistLimit.Enabled = False
        End If
    End Sub

    Private Sub MenuSaveCurrentTrackList_Click(sender As Object, e As EventArgs) Handles MenuSaveCurrentTrackList.Click
        ' The name is cleared first, so a cancelled or empty dialog cannot reuse a name left over
        ' from an earlier call.
        GTracklistName = ""
        DoLoadDialog = False
        DialogType = "Listsave"
        ' The list is saved only when the dialog returns OK and GTracklistName is non-empty once
        ' the dialog closes.
        If NewFileDialog.ShowDialog() = DialogResult.OK And GTracklistName.Length > 0 Then
            Save_Track_List(GTracklistName)
        End If

    End Sub

    Private Sub MenuLoadTrackList_Click(sender As Object, e As EventArgs) Handles MenuLoadTrackList.Click
        DoLoadDialog = True
        DialogType = "Listload"
        ' GTracklistName is not cleared here, so the length test only checks whatever value it
        ' holds after the dialog closes.
        If NewFileDialog.ShowDialog() = DialogResult.OK And GTracklistName.Length > 0 Then
            Load_Track_List(GTracklistName)
            Check_for_DGVTracks_Scrollbar()
        End If
    End Sub

    Private Sub DeleteATrackListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteATrackListToolStripMenuItem.Click
        DoLoadDialog = True
        DialogType = "Deletelist"
        NewFileDialog.ShowDialog()

    End Sub
#End Region
    ''' <summary>
    ''' Any file that TagLib cannot open throws an exception and is skipped without a message, so
    ''' one bad entry does not stop the rest.
    ''' </summary>
    Private Sub Import_Tracks(files() As String)
        For Each FileLoc As String In files
            Dim FileInf As New FileInfo(FileLoc)
            Try
                Dim TrackInfo As TagLib.File = TagLib.File.Create(FileInf.FullName)
                Dim cext As String
                ' TagLib mime types read like "taglib/mp3", so reading from the eighth character
                ' onward leaves just the type, here "mp3".
                cext = Mid(TrackInfo.MimeType, 8)
                If cext = "mp3" OrElse cext = "ogg" OrElse cext = "m4a" OrElse cext = "wav" Then
                    ' Only tracks whose hour field is "00", that is shorter than one hour, are
                    ' added; longer ones are dropped without a message.
                    If Mid(TrackInfo.Properties.Duration.ToString, 1, 2) = "00" Then
                        ' A duration of "00:03:25.1230000" gives edur "03:25", mins 3 and secs 25,
                        ' so the seconds column holds 3*60+25 = 205.
                        Dim edur As String = Mid(TrackInfo.Properties.Duration.ToString, 4, 5)
                        Dim mins As Integer = CType((Mid(edur, 1, 2)), Integer)
                        Dim secs As Integer = CType(Mid(edur, 4, 2), Integer)
                        secs = secs + (mins * 60)
                        ' The cell order here (name, title, mm:ss, seconds, path) is the layout
                        ' that Save_Track_List, Load_Track_List and Calculate_Track_Totals all
                        ' rely on.
                        Me.DGVTracks.Rows.Add(New Object() {FileInf.Name, TrackInfo.Tag.Title, edur, CStr(secs), FileLoc})
                    End If
                End If
            Catch ex As Exception
                'do nothing we might be getting a directory passed
                'or a non music file or a non supporyed type
            End Try
        Next
        Check_for_DGVTracks_Scrollbar()
    End Sub

    ''' <summary>
    ''' Returns the hash codes of the selected row objects and deselects them, so the selection
    ''' stays tied to each row object while rows are moved.
    ''' </summary>
    Private Function GetSelectedRows() As List(Of Integer)
        Dim selRows As New List(Of Integer)

        For i As Integer = 0 To Me.DGVTracks.Rows.Count - 1
            If Me.DGVTracks.Rows(i).IsNewRow = False AndAlso _
                        Me.DGVTracks.Rows(i).Selected Then
                ' The row object keeps its hash code when it is removed and reinserted, so the
                ' code still finds the row after it moves.
                selRows.Add(Me.DGVTracks.Rows(i).GetHashCode)
                Me.DGVTracks.Rows(i).Selected = False
            End If
        Next
        Return selRows
    End Function

    Private Sub SetSelectedRows(ByVal selRows As List(Of Integer))

        For i As Integer = 0 To Me.DGVTracks.Rows.Count - 1
            If Me.DGVTracks.Rows(i).IsNewRow = False Then
                ' Each row's selection is set outright, so rows that are not in the list end up
                ' deselected.
                Me.DGVTracks.Rows(i).Selected = selRows.Contains(Me.DGVTracks.Rows(i).GetHashCode)
            End If
        Next
    End Sub
    Private Sub MoveRowsUp()
        Dim dgv As DataGridView = Me.DGVTracks
        Dim dgvrc As DataGridViewRowCollection = dgv.Rows
        Dim dgvr As DataGridViewRow
        Dim selrows As List(Of Integer)

        ' When the grid keeps a blank new row at the end, that row is left out of the range.
        Dim maxrows As Integer = If(dgv.AllowUserToAddRows, _
                                        dgvrc.Count - 2, _
                                            dgvrc.Count - 1)

        selrows = GetSelectedRows()
        ' The pass runs top down, and a selected row moves up only if the row above it is
        ' unselected. With A,B,C and B,C selected, B goes above A (B,A,C), then C goes above A
        ' (B,C,A). A selected block already at the top stays where it is.
        For i As Integer = 0 To maxrows
            ' i-1 >= 0 keeps row 0 in place.
            If dgvrc(i).IsNewRow = False AndAlso _
                       selrows.Contains(dgvrc(i).GetHashCode) AndAlso _
                            (i - 1) >= 0 AndAlso _
                                  selrows.Contains(dgvrc(i - 1).GetHashCode) = False Then
                dgvr = dgvrc(i)
                dgvrc.Remove(dgvr)
                dgvrc.Insert(i - 1, dgvr)
            End If
        Next
        SetSelectedRows(selrows)

    End Sub

    Private Sub MoveRowsDn()

        Dim dgv As DataGridView = Me.DGVTracks
        Dim dgvrc As DataGridViewRowCollection = dgv.Rows
        Dim dgvr As DataGridViewRow
        Dim selrows As List(Of Integer)
        Dim maxrows As Integer
        ' The range is the same as in MoveRowsUp, leaving out the grid's new row.
        maxrows = If(dgv.AllowUserToAddRows, _
                                        dgvrc.Count - 2, _
                                        dgvrc.Count - 1)
        selrows = GetSelectedRows()
        ' The pass runs bottom up so that a row just moved down to i+1 is not looked at again; a
        ' selected row stays put when the row below it is also selected or it is the last row.
        For i As Integer = maxrows To 0 Step -1
            If dgvrc(i).IsNewRow = False AndAlso _
                       selrows.Contains(dgvrc(i).GetHashCode) AndAlso _
                            (i + 1) <= maxrows AndAlso _
                                   selrows.Contains(dgvrc(i + 1).GetHashCode) = False Then
                dgvr = dgvrc(i)
                dgvrc.Remove(dgvr)
                dgvrc.Insert(i + 1, dgvr)
            End If
        Next

        SetSelectedRows(selrows)
    End Sub

    Private Sub Check_for_DGVTracks_Scrollbar()
        Dim colwidth As Integer
        Dim hasvscroll As Boolean

        ' The grid's own VScrollBar child control is looked up; when there is none, the null
        ' result falls back to False.
        hasvscroll = If((From control As VScrollBar In Me.DGVTracks.Controls.OfType(Of VScrollBar)()).SingleOrDefault?.Visible, False)
        If hasvscroll Then
            ' With a scroll bar showing, its width is taken out before the remaining space is
            ' split between columns 0 and 1.
            colwidth = (Me.DGVTracks.Width - Me.DGVTracks.Columns(2).Width - SystemInformation.VerticalScrollBarWidth) / 2 - 2
        Else
            colwidth = (Me.DGVTracks.Width - Me.DGVTracks.Columns(2).Width) / 2 - 2
        End If
        Me.DGVTracks.Columns(0).Width = colwidth
        Me.DGVTracks.Columns(1).Width = colwidth
    End Sub
    ''' <summary>
    ''' The text, style and title are stored in form-level fields before MyMsgBox is shown modally,
    ''' and only an OK result gives True.
    ''' </summary>
    Private Function MyMBox(ByVal myText As String, ByVal buttons As MsgBoxStyle, ByVal myTitle As String) As Boolean
        MBText = myText
        MBStyle = buttons
        MBTitle = myTitle
        Dim res As DialogResult
        MyMsgBox.StartPosition = FormStartPosition.CenterParent
        res = MyMsgBox.ShowDialog()
        If res = DialogResult.OK Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub Save_Track_List(ByVal Trackfilename As String)
        Dim totracklines As String
        Dim tkfilename As String
        ' An empty grid writes nothing, so any existing file keeps its old contents.
        If Me.DGVTracks.Rows.Count > 0 Then
            ' "current" is kept for the autosave file in SystemFolder; any other name goes to
            ' Tracklists with a .tkl extension.
            If Trackfilename = "current" Then
                tkfilename = SystemFolder & "\tracklist.tkl"
            Else
                tkfilename = TracksFolder & "\" & Trackfilename & ".tkl"
            End If
            Try
                Using sw As StreamWriter = New StreamWriter(tkfilename)
                    For i As Integer = 0 To Me.DGVTracks.Rows.Count - 1
                        ' The five cells are joined with "%%", which is the delimiter
                        ' Load_Track_List splits on.
                        totracklines = Me.DGVTracks.Rows(i).Cells(0).Value & "%%" & Me.DGVTracks.Rows(i).Cells(1).Value _
                            & "%%" & Me.DGVTracks.Rows(i).Cells(2).Value _
                          & "%%" & Me.DGVTracks.Rows(i).Cells(3).Value & "%%" & Me.DGVTracks.Rows(i).Cells(4).Value
                        sw.WriteLine(totracklines)
                    Next
                End Using
            Catch ex As Exception
                ' A failed save shows a message and the program carries on.
                MyMBox("Unable to save Track listing", MsgBoxStyle.OkCancel, "Oops!")
            End Try
        End If
    End Sub

    Public Sub Load_Track_List(ByVal TrackFileName As String)
        Dim tkfilename As String
        Dim errcount As Integer = 0


        ' Uses the same name-to-path rule as Save_Track_List, so a list saved under a name loads
        ' back from the same file.
        If TrackFileName = "current" Then
            tkfilename = SystemFolder & "\tracklist.tkl"
        Else
            tkfilename = TracksFolder & "\" & TrackFileName & ".tkl"
        End If

        If File.Exists(tkfilename) Then
            Try
                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(tkfilename)
                    MyReader.TextFieldType = FileIO.FieldType.Delimited
                    MyReader.SetDelimiters("%%")
                    ' Titles are saved as they are, so a quote mark in one is plain text.
                    MyReader.HasFieldsEnclosedInQuotes = False
                    ' The grid is emptied only after the file has opened, so a missing file leaves
                    ' the current rows in place.
                    Me.DGVTracks.Rows.Clear()
                    Dim currentRow As String() ' Variable to hold each row
                    While Not MyReader.EndOfData

                        currentRow = MyReader.ReadFields

                        ' Field 4 holds the full path; rows whose audio file has gone are skipped
                        ' and counted. A line with fewer than five fields throws, which reaches
                        ' the Catch and ends the program.
                        If Check_Exists(currentRow(4)) Then
                            Me.DGVTracks.Rows.Add(New Object() {currentRow(0), currentRow(1), currentRow(2), currentRow(3), currentRow(4)})
                        Else
                            errcount += 1
                        End If

                    End While
                End Using
            Catch ex As Exception
                MyMBox("Error reading" & tkfilename & vbCrLf & "file probably corrupt", MsgBoxStyle.OkOnly, "Terminating Program")
                End
            End Try
            If errcount > 0 Then
                MyMBox(errcount & " track(s) Then Not loaded As originals Not found", MsgBoxStyle.OkOnly, "Warning")
            End If
            ' Loaded rows start unselected, so the totals worked out next show zero tracks.
            DGVTracks.ClearSelection()
            Calculate_Track_Totals()
        End If
    End Sub

    Public Function Check_Exists(ByVal filepath As String) As Boolean
        If IO.File.Exists(filepath) Then
            Return True
        Else
            Return False
        End If
    End Function


    Public Sub Read_Settings()
        Dim sets(4) As String
        K_zoneid = 5432
        K_reskey_1 = 9876


        ' settings.ini is read line by line: restore flag, MissionRoot, then K_reskey_1 and
        ' K_zoneid. The values set above stay as defaults when the file is missing or a line is
        ' not numeric.
        If File.Exists(SystemFolder & "\settings.ini") Then
            sets = (File.ReadAllLines(SystemFolder & "\settings.ini"))

            If sets(0) = "1" Then
                Me.MenuRestoreLastTracklist.Checked = True
                ' With the restore flag set to "1", the autosaved list is loaded during form load,
                ' before the form is shown.
                Load_Track_List("current")
            Else
                Me.MenuRestoreLastTracklist.Checked = False
            End If

            ' An empty second line makes MissionRoot fall back to BrivonorFolder.
            If sets(1) > "" Then
                MissionRoot = sets(1)
            Else
                MissionRoot = BrivonorFolder
            End If
            If IsNumeric(sets(2)) Then
                K_reskey_1 = sets(2)
            End If
            If IsNumeric(sets(3)) Then
                K_zoneid = sets(3)
            End If
        End If
    End Sub

    Public Sub Write_Settings()
        ' The lines are written in the order Read_Settings expects; the fifth element is never
        ' assigned.
        Dim sets(4) As String
        If Me.MenuRestoreLastTracklist.Checked = True Then
            sets(0) = "1"
        Else
            sets(0) = "0"
        End If
        ' A MissionRoot folder that no longer exists is saved as BrivonorFolder instead.
        If Directory.Exists(MissionRoot) Then
            sets(1) = MissionRoot
        Else
            sets(1) = BrivonorFolder
        End If
        sets(2) = K_reskey_1
        sets(3) = K_zoneid

        ' WriteAllLines replaces the whole file at every close.
        File.WriteAllLines(SystemFolder & "\settings.ini", sets)
    End Sub

    ''' <summary>
    ''' Each folder under the relative "Static" directory becomes a list entry, and its Desc.txt
    ''' goes into StaticsTxt at the same index. Entry 0 is always "None".
    ''' </summary>
    Public Sub Load_Statics()
        Me.LBStatics.Items.Add("None")
        Dim itemname As String
        Dim staticdirs() As String
        Dim i As Integer = 1
        ' The path is relative, so the folder is looked up under the process's current working
        ' directory.
        staticdirs = Directory.GetDirectories("Static")
        ' ReDim makes room for "None" plus one slot per folder, so index i lines up with the list
        ' item added in the same pass.
        ReDim StaticsTxt(staticdirs.Length + 1)
        StaticsTxt(0) = "Tracks are joined without any fillers"
        For Each DirName As String In staticdirs
            ' The +2 skips the separator and the first character of the folder name, so a folder
            ' "Static\xWind" lists as "Wind".
            itemname = DirName.Substring(DirName.LastIndexOf(Path.DirectorySeparatorChar) + 2)
            Me.LBStatics.Items.Add(itemname)
            Try
                StaticsTxt(i) = File.ReadAllText(DirName & "\Desc.txt")
            Catch ex As Exception
                ' A folder without a readable Desc.txt still gets a list entry, with an empty
                ' description.
                StaticsTxt(i) = ""
            End Try

            i += 1
        Next
        ' Selecting index 0 fires SelectedIndexChanged, which shows the "None" text.
        Me.LBStatics.SelectedIndex = 0
    End Sub

    Public Sub Calculate_Track_Totals()
        Dim TotSelectedSecs As Integer = 0
        Dim TotSelectedTracks As Integer = 0
        Dim TotalMins As Integer = 0


        ' Only selected rows count; cell 3 holds the seconds worked out by Import_Tracks.
        For Each tRow As DataGridViewRow In Me.DGVTracks.Rows
            If tRow.Selected Then
                TotSelectedTracks = TotSelectedTracks + 1
                TotSelectedSecs = TotSelectedSecs + CInt(tRow.Cells(3).Value)
            End If
        Next tRow

        ' PLTSecs keeps the exact seconds for other code on the form, while the text box shows
        ' whole minutes.
        PLTSecs = TotSelectedSecs
        ' Int rounds down, so 205 seconds shows as 3 minutes.
        TotalMins = Int(TotSelectedSecs / 60)
        Me.TXTSelTotals.Text = TotSelectedTracks & " Tracks" & vbCrLf & TotalMins & " Minutes"

    End Sub
End Class
