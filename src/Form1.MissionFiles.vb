' Creates, reads and rewrites the BRIVONOR radio-transmission trigger data inside a .miz archive,
' which is a zip holding a line-based mission file, a mapResource file and audio under
' l10n/DEFAULT. Read_Miz_Options extracts the archive to extractpath, finds where the existing
' BRIVONOR actions and rules start, and loads the transmission options into the K_ fields and the
' form controls. ButUpdateOptions_Click then overwrites those same lines in place and re-zips the
' archive. Create_mission instead inserts fresh blocks at indexes held in the KI_ fields and packs
' a separate _BRIVONOR.miz. Long jobs run on a worker thread through the Run...AndClose methods,
' which report through the shared K_Async_Return field and close the modal Working dialog.
Imports System.IO
Imports System.IO.Compression
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the new mission by splicing prepared blocks into a copy of K_Mission_In. Each
    ''' original segment shifts down by the total lines inserted before it: 4 action lines, then 2
    ''' func, 4 flag, 4 condition, 2 funcstartup, 20 zone and 122 rule lines, giving running offsets
    ''' 4, 6, 10, 14, 16, 36 and 158. The KI_ indexes must ascend in that order and each block must
    ''' fit its slot, or ConstrainedCopy throws and False is returned.
    ''' </summary>
    Public Function Create_mission() As Boolean
        Try
            'create brivonor mission folder with l10n and default miz files
            Directory.CreateDirectory(extractpath & "BRIVONOR")
            ' The copied contents, including l10n and the mission file, form the BRIVONOR folder
            ' that is zipped at the end.
            My.Computer.FileSystem.CopyDirectory(extractpath, extractpath & "BRIVONOR")

            'build new mission file line by line
            'add action 1
            Dim NewMission(K_Mission_In.Length + 157) As String
            Array.ConstrainedCopy(K_Mission_In, 0, NewMission, 0, KI_Action + 1)
            Array.ConstrainedCopy(K_actions, 0, NewMission, KI_Action + 1, K_actions.Length)
            Array.ConstrainedCopy(K_Mission_In, KI_Action + 1, NewMission, KI_Action + 1 + 4, KI_Func - KI_Action)

            'add Func 1
            Array.ConstrainedCopy(K_func, 0, NewMission, KI_Func + 4 + 1, K_func.Length)
            Array.ConstrainedCopy(K_Mission_In, KI_Func + 1, NewMission, KI_Func + 4 + 1 + 2, KI_Flag - KI_Func)

            'add flag 1
            Array.ConstrainedCopy(K_flag, 0, NewMission, KI_Flag + 1 + 6, K_flag.Length)
            Array.ConstrainedCopy(K_Mission_In, KI_Flag + 1, NewMission, KI_Flag + 1 + 6 + 4, KI_Conditions - KI_Flag)

            'add conditions 1
            Array.ConstrainedCopy(K_conditions, 0, NewMission, KI_Conditions + 1 + 10, K_conditions.Length)
            Array.ConstrainedCopy(K_Mission_In, KI_Conditions + 1, NewMission, KI_Conditions + 1 + 10 + 4, KI_FuncStartup - KI_Conditions)

            'add funcstartup 1
            Array.ConstrainedCopy(K_funcStartup, 0, NewMission, KI_FuncStartup + 1 + 14, K_funcStartup.Length)
            Array.ConstrainedCopy(K_Mission_In, KI_FuncStartup + 1, NewMission, KI_FuncStartup + 1 + 14 + 2, KI_Zones - KI_FuncStartup)

            'add zones 1 to 9
            Array.ConstrainedCopy(K_zone, 0, NewMission, KI_Zones + 1 + 16, K_zone.Length)
            Array.ConstrainedCopy(K_Mission_In, KI_Zones + 1, NewMission, KI_Zones + 1 + 16 + 20, KI_Trigrules - KI_Zones)

            'add trigrules 1
            Array.ConstrainedCopy(K_rules_1, 0, NewMission, KI_Trigrules + 1 + 36, K_rules_1.Length)
            ' Rule blocks sit at fixed offsets 0, 23, 46 and 87 inside a 122-line region;
            ' ButUpdateOptions_Click uses the same offsets when it rewrites them.
            Array.ConstrainedCopy(K_rules_2, 0, NewMission, KI_Trigrules + 1 + 36 + 23, K_rules_2.Length)
            Array.ConstrainedCopy(K_rules_3, 0, NewMission, KI_Trigrules + 1 + 36 + 46, K_rules_3.Length)
            Array.ConstrainedCopy(K_rules_4, 0, NewMission, KI_Trigrules + 1 + 36 + 87, K_rules_4.Length)
            ' The count Length - KI_Trigrules - 1 takes every remaining line, and its last
            ' destination index is Length + 157, the final slot of NewMission.
            Array.ConstrainedCopy(K_Mission_In, KI_Trigrules + 1, NewMission, KI_Trigrules + 1 + 36 + 122, K_Mission_In.Length - KI_Trigrules - 1)

            ' write mission file
            File.WriteAllLines(extractpath & "BRIVONOR\mission", NewMission)

            ' now amend mapresource strs
            Dim K_Mapres_In As String() = File.ReadAllLines(extractpath & "\l10n\DEFAULT\mapResource")
            ' Drops the final line, which reskeys(2) re-adds after the two new entries so the
            ' closing line stays last.
            ReDim Preserve K_Mapres_In(K_Mapres_In.Length - 2)
            File.WriteAllLines(extractpath & "BRIVONOR\l10n\DEFAULT\mapResource", K_Mapres_In)

            Dim reskeys(3) As String
            ' The second key is the first plus one, e.g. K_reskey_1 "7" gives "7" for the
            ' transmission sound and "8" for BRIVONOR.ogg; CInt throws on non-numeric text and the
            ' method returns False.
            Dim reskey_2 As String = CStr(CInt(K_reskey_1) + 1)
            reskeys(0) = "[""ResKey_Action_" & K_reskey_1 & """] = ""BRIVONORTransmission.ogg"","
            reskeys(1) = "[""ResKey_Action_" & reskey_2 & """] = ""BRIVONOR.ogg"","
            reskeys(2) = "} -- end of mapResource"
            File.AppendAllLines(extractpath & "BRIVONOR\l10n\DEFAULT\mapResource", reskeys)

            ' copy required audio files
            'replace BrivonorTransmission.ogg file
            File.Copy(K_BRIVONORFile, extractpath & "BRIVONOR\l10n\DEFAULT\BRIVONORTransmission.ogg", True)

            'replace BRIVONOR file
            File.WriteAllText(extractpath & "BRIVONOR\l10n\DEFAULT\BRIVONOR.ogg", K_action1)

            ' create the brivonor mission file
            File.Delete(K_mizBRIVONOR & "_BRIVONOR.miz")
            ' The old _BRIVONOR.miz is deleted first because CreateFromDirectory throws if the
            ' target exists. The archive includes BRIVONOR.ogg holding K_action1 as text, which
            ' Read_Miz_Options later parses as the first action number.
            ZipFile.CreateFromDirectory(extractpath & "BRIVONOR", K_mizBRIVONOR & "_BRIVONOR.miz")

        Catch ex As Exception
            ' Any failure returns False and leaves whatever was already written in the BRIVONOR
            ' folder.
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Copies the form controls into the K_ option fields as the lowercase text values used in the
    ''' mission script; AM unchecked means "false" and blue unchecked means "red".
    ''' </summary>
    Public Sub Get_Options()
        If RBAM.Checked Then
            K_am = "true"
        Else
            K_am = "false"
        End If

        K_freq = NUDFreq.Value

        If CBLoop.Checked Then
            K_loop = "true"
        Else
            K_loop = "false"
        End If

        If RBCoalBlue.Checked Then
            K_coalition = "blue"
        Else
            K_coalition = "red"
        End If

    End Sub

    ''' <summary>
    ''' Picks the audio source: the current file in BrivonorFolder, or the selected playlist's .ogg
    ''' in PlaylistFolder. After confirmation, RunReplaceAndClose runs on a worker thread while
    ''' Working is shown modally; ShowDialog returns when the worker closes it, so K_Async_Return
    ''' holds the result by then.
    ''' </summary>
    Private Sub ButUpdatePlaylist_Click(sender As Object, e As EventArgs) Handles ButUpdatePlaylist.Click
        Dim plist As String

        If RBCurrPlaylist.Checked Then
            K_BRIVONORFile = BrivonorFolder & "\BRIVONORTransmission.ogg"
            plist = "Current"
        Else
            K_BRIVONORFile = PlaylistFolder & "\" & LBSelPlaylist.SelectedItem & ".ogg"
            plist = LBSelPlaylist.SelectedItem
        End If

        If MyMBox("Ready to replace the Radio Transmission" & vbCrLf &
           "Playlist in the Selected Mission with:" & vbCrLf & vbCrLf &
           plist & " Playlist" & vbCrLf & vbCrLf & "OK to Proceed ?", MsgBoxStyle.OkCancel, "Replace Playlist in Mission") Then
            'call replace function
            _workerThread = New Thread(Sub() RunReplaceAndClose())
            _workerThread.Start()
            Working.TBWorking.Text = "Replacing Playlist in mission: " & vbCrLf &
                                  Mizname & vbCrLf & vbCrLf & "Please Wait..."
            Working.TBWorking.Enabled = False
            Working.ShowDialog(Me)

            If K_Async_Return Then
                MyMBox("The Radio Transmission Playlist" & vbCrLf &
                       "Successfully Replaced with" & vbCrLf & vbCrLf &
                       plist & " Playlist", MsgBoxStyle.ApplicationModal, "Replace Playlist in Mission")
            Else
                MyMBox("Unable to replace Radio Transmission Playlist", MsgBoxStyle.ApplicationModal, "Replace Playlist in Mission")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Swaps the transmission audio directly inside the .miz archive opened in update mode.
    ''' GetEntry returns Nothing when the entry is missing, so Delete then throws and False is
    ''' returned.
    ''' </summary>
    Public Function Replace_Playlist() As Boolean
        Try
            Using archive As ZipArchive = ZipFile.Open(mizpath, ZipArchiveMode.Update)
                'remove existing kaostransmission.ogg file
                archive.GetEntry("l10n/DEFAULT/BRIVONORTransmission.ogg").Delete()
                archive.CreateEntryFromFile(K_BRIVONORFile, "l10n/DEFAULT/BRIVONORTransmission.ogg")
            End Using
            ' Update options rebuilds the .miz from the extracted copy, so it gets the same audio.
            If Directory.Exists(extractpath) Then File.Copy(K_BRIVONORFile, extractpath & "\l10n\DEFAULT\BRIVONORTransmission.ogg", True)

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Extracts the selected .miz and recovers the options and the line indexes of the first
    ''' BRIVONOR action and rules. Only subdirectories of Temp are removed before extraction, and
    ''' False is returned when Temp itself does not exist. The form controls are set after the scan,
    ''' so a parse or IO error inside the loop returns False without changing them.
    ''' </summary>
    Public Function Read_Miz_Options() As Boolean
        Dim Action_found As Boolean
        Dim rules_found As Boolean

        Try
            'delete and re-create the extract folder
            Dim extractfolder As DirectoryInfo = New DirectoryInfo(SystemFolder & "\Temp")
            Dim Brivonor_end As String

            If extractfolder.Exists Then
                If extractfolder.GetDirectories.Length > 0 Then
                    For Each dir As DirectoryInfo In extractfolder.GetDirectories
                        dir.Delete(True)
                    Next
                End If
                ZipFile.ExtractToDirectory(mizpath, extractpath)
            Else
                Return False
            End If

            K_Mission_In = File.ReadAllLines(extractpath & "\mission")
            ' BRIVONOR.ogg holds the first action number as text (written by Create_mission), not
            ' audio.
            K_Action_1 = CInt(File.ReadAllText(extractpath & "\l10n\DEFAULT\BRIVONOR.ogg"))
            ' Marks the end of the previous action's block; e.g. K_Action_1 = 5 gives "end of [4",
            ' used below to find the rules that follow that block.
            Brivonor_end = "end of [" & K_Action_1 - 1

            For idx As Integer = 0 To K_Mission_In.Length - 1
                'find first action number

                If Not Action_found Then
                    ' InStr returns a position, so any nonzero result counts as found; the first
                    ' line containing "[" followed by the number becomes KI_1st_Action, and the
                    ' options are read from the line two below it.
                    If InStr(K_Mission_In(idx), "[" & K_Action_1) Then
                        KI_1st_Action = idx
                        'get k options
                        If InStr(K_Mission_In(idx), "coalition(\""blue") Then
                            K_coalition = "blue"
                        Else
                            K_coalition = "red"
                        End If

                        ' This takes the text between the "\"), " marker (5 characters, hence + 5)
                        ' and two characters before "\"BRIVONOR". It expects zone id, AM flag, loop
                        ' flag and frequency in that comma-separated order. If either marker is
                        ' missing, the call throws and the method returns False.
                        Dim kstr As String() = K_Mission_In(idx + 2).Substring(K_Mission_In(idx + 2).IndexOf("\""), ") + 5, _
                                                K_Mission_In(idx + 2).IndexOf("\""BRIVONOR") - 7 - _
                                                K_Mission_In(idx + 2).IndexOf("\""), ")).Split(",")
                        K_zoneid = kstr(0).TrimStart
                        K_am = kstr(1).TrimStart
                        K_loop = kstr(2).TrimStart
                        K_freq = kstr(3).TrimStart

                        ' Values above 999 lose their last three digits, e.g. "251000" becomes
                        ' "251".
                        If CInt(K_freq) > 999 Then
                            K_freq = K_freq.Substring(0, K_freq.Length - 3)
                        End If

                        ' Takes the text between "ResKey_Action_" (14 characters) and the "\"), "
                        ' marker on the same line; for ...ResKey_Action_12\"), this gives "12".
                        K_reskey_1 = K_Mission_In(idx + 2).Substring(K_Mission_In(idx + 2).IndexOf("ResKey_Action_") + 14, _
                                                K_Mission_In(idx + 2).IndexOf("\""), ") - 14 - _
                                                    K_Mission_In(idx + 2).IndexOf("ResKey_Action_"))
                        Action_found = True
                    End If
                End If

                'find first rule
                If Action_found And Not rules_found Then
                    ' The rule search starts on the same line the action was found. For action 1
                    ' the first following rules line is taken; otherwise the rules line must have
                    ' the previous block's end marker three lines above it. KI_1st_Trig is set two
                    ' lines before the rules line.
                    If K_Action_1 = 1 Then
                        If InStr(K_Mission_In(idx), "[""rules""] =") Then
                            KI_1st_Trig = idx - 2
                            rules_found = True
                        End If
                    Else
                        If InStr(K_Mission_In(idx), "[""rules""] =") Then
                            If InStr(K_Mission_In(idx - 3), Brivonor_end) Then
                                KI_1st_Trig = idx - 2
                                rules_found = True
                            End If
                        End If
                    End If
                End If
            Next

            'set options
            If K_coalition = "blue" Then
                RBCoalBlue.Checked = True
            Else
                RBCoalRed.Checked = True
            End If

            If K_am = "true" Then
                RBAM.Checked = True
            Else
                RBFM.Checked = True
            End If

            If K_loop = "true" Then
                CBLoop.Checked = True
            Else
                CBLoop.Checked = False
            End If

            ' The trim is repeated before the value reaches NUDFreq; CInt throws on non-numeric
            ' text, which returns False.
            If CInt(K_freq) > 999 Then
                K_freq = K_freq.Substring(0, K_freq.Length - 3)
            End If
            NUDFreq.Value = CInt(K_freq)

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Rewrites the BRIVONOR actions and rules in place from the current controls. Four consecutive
    ''' action numbers starting at K_Action_1 are set before Build_K_For_New is called, and both
    ''' failure paths reset the cursor and show the same message.
    ''' </summary>
    Private Sub ButUpdateOptions_Click(sender As Object, e As EventArgs) Handles ButUpdateOptions.Click

        If MyMBox("Ready to Update the Selected Mission's" & vbCrLf &
            "Radio Transmission Options" & vbCrLf & vbCrLf &
               "OK to Proceed ?", MsgBoxStyle.OkCancel, "Update Options") Then

            Cursor = Cursors.WaitCursor
            Get_Options()

            Try
                K_action1 = K_Action_1
                K_action2 = K_Action_1 + 1
                K_action3 = K_Action_1 + 2
                K_action4 = K_Action_1 + 3

                If Build_K_For_New() Then

                    ' NewMission has the same length as K_Mission_In, so the regenerated blocks
                    ' must occupy the same number of lines as the old ones: the actions at
                    ' KI_1st_Action and the 122-line rule region at KI_1st_Trig, with blocks at
                    ' offsets 0, 23, 46 and 87 as in Create_mission.
                    Dim NewMission(K_Mission_In.Length - 1) As String
                    Array.ConstrainedCopy(K_Mission_In, 0, NewMission, 0, KI_1st_Action)
                    Array.ConstrainedCopy(K_actions, 0, NewMission, KI_1st_Action, K_actions.Length)
                    ' Lines from KI_1st_Action - 1 + K_actions.Length up to KI_1st_Trig - 1 are
                    ' copied back to the same indexes; e.g. with 4 action lines and KI_1st_Action
                    ' 100 that runs from 103 to just before KI_1st_Trig.
                    Array.ConstrainedCopy(K_Mission_In, KI_1st_Action - 1 + K_actions.Length, NewMission,
                                      KI_1st_Action - 1 + K_actions.Length, KI_1st_Trig - (KI_1st_Action - 1 + K_actions.Length))

                    Array.ConstrainedCopy(K_rules_1, 0, NewMission, KI_1st_Trig, K_rules_1.Length)
                    Array.ConstrainedCopy(K_rules_2, 0, NewMission, KI_1st_Trig + 23, K_rules_2.Length)
                    Array.ConstrainedCopy(K_rules_3, 0, NewMission, KI_1st_Trig + 46, K_rules_3.Length)
                    Array.ConstrainedCopy(K_rules_4, 0, NewMission, KI_1st_Trig + 87, K_rules_4.Length)
                    ' Everything from KI_1st_Trig + 122 to the end is kept unchanged at the same
                    ' indexes.
                    Array.ConstrainedCopy(K_Mission_In, KI_1st_Trig + 122, NewMission,
                                          KI_1st_Trig + 122, K_Mission_In.Length - (KI_1st_Trig + 122))

                    'Write to scripts and update mission file

                    File.WriteAllLines(SystemFolder & "\tempfile.txt", NewMission)
                    ' After a copy goes to tempfile.txt in SystemFolder, the extracted mission is
                    ' replaced and the .miz is deleted and rebuilt from extractpath, so the audio
                    ' and mapResource there go into it too; the delete is needed because
                    ' CreateFromDirectory will not overwrite an existing archive.
                    File.WriteAllLines(extractpath & "\mission", NewMission)
                    File.Delete(mizpath)
                    ZipFile.CreateFromDirectory(extractpath, mizpath)
                Else
                    Cursor = Cursors.Default
                    MyMBox("Unable to update Radio Transmission Options", MsgBoxStyle.ApplicationModal, "Update Options")
                    Exit Sub
                End If

            Catch ex As Exception
                Cursor = Cursors.Default
                MyMBox("Unable to update Radio Transmission Options", MsgBoxStyle.ApplicationModal, "Update Options")
                Exit Sub
            End Try


            Cursor = Cursors.Default

            MyMBox("Radio Transmission Options" & vbCrLf &
                   "Successfully Updated", MsgBoxStyle.ApplicationModal, "Update Options")

        End If

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Keeps K_am in step with the radio buttons as the user clicks, in the same "true"/"false"
    ''' form Get_Options writes.
    ''' </summary>
    Private Sub RBAM_Click(sender As Object, e As EventArgs) Handles RBAM.Click
        K_am = "true"
    End Sub

    Private Sub RBFM_Click(sender As Object, e As EventArgs) Handles RBFM.Click
        K_am = "false"
    End Sub

    Private Sub NUDFreq_Validated(sender As Object, e As EventArgs)
        K_freq = NUDFreq.Value
    End Sub

    Private Sub CBLoop_Click(sender As Object, e As EventArgs) Handles CBLoop.Click
        If CBLoop.Checked Then
            K_loop = "true"
        Else
            K_loop = "false"

        End If
    End Sub


    ''' <summary>
    ''' Both coalition handlers read the blue button, so clicking either gives "blue" only while
    ''' blue is checked.
    ''' </summary>
    Private Sub RBCoalBlue_Click(sender As Object, e As EventArgs) Handles RBCoalBlue.Click
        If RBCoalBlue.Checked Then
            K_coalition = "blue"
        Else
            K_coalition = "red"
        End If
    End Sub

    Private Sub RBCoalRed_Click(sender As Object, e As EventArgs) Handles RBCoalRed.Click
        If RBCoalBlue.Checked Then
            K_coalition = "blue"
        Else
            K_coalition = "red"
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. The result goes into K_Async_Return before Working is closed, and
    ''' the close is queued to the UI thread with BeginInvoke because WinForms controls must be used
    ''' from the thread that created them; the IsDisposed check avoids BeginInvoke on a disposed
    ''' form, which would throw.
    ''' </summary>
    Private Function RunInitAndClose() As Object
        If Init_For_New() Then
            K_Async_Return = True
        Else
            K_Async_Return = False
        End If

        If Me IsNot Nothing AndAlso Not IsDisposed Then
            BeginInvoke(New ThreadStart(Sub() Working.Close()))
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Same pattern as RunInitAndClose, wrapping Create_mission.
    ''' </summary>
    Private Function RunCreateAndClose() As Object
        If Create_mission() Then
            K_Async_Return = True
        Else
            K_Async_Return = False
        End If

        If Me IsNot Nothing AndAlso Not IsDisposed Then
            BeginInvoke(New ThreadStart(Sub() Working.Close()))
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Same pattern again, wrapping Replace_Playlist for ButUpdatePlaylist_Click.
    ''' </summary>
    Private Function RunReplaceAndClose() As Object
        If Replace_Playlist() Then
            K_Async_Return = True
        Else
            K_Async_Return = False
        End If

        If Me IsNot Nothing AndAlso Not IsDisposed Then
            BeginInvoke(New ThreadStart(Sub() Working.Close()))
        End If

        Return Nothing
    End Function
End Class
