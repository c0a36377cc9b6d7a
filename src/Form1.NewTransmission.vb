' Turns the mission archive selected in ListView1 into a copy that carries a radio broadcast. The
' click handler runs an analysis phase and a create phase on worker threads behind the modal
' Working dialog, and reads K_Async_Return after each. Init_For_New extracts the archive and scans
' its "mission" text for the closing marker of each trigger section, the zones table and the map
' block. From these it derives the next free action and zone numbers and a map position.
' Build_K_For_New turns those form fields into the K_ line arrays, which Init_For_New then writes
' to InsertLines.txt.
Imports System.IO
Imports System.Threading
Imports System.IO.Compression


Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Each phase runs on its own thread while Working.ShowDialog blocks this handler. The create
    ''' phase starts only if analysis left K_Async_Return True and the user confirms. ListView1 must
    ''' have a selected item, because SelectedItems(0) is read throughout.
    ''' </summary>
    Private Sub ButNewTransmission_Click(sender As Object, e As EventArgs) Handles ButNewTransmission.Click
        _workerThread = New Thread(Sub() RunInitAndClose())   'Analyse .miz selected in ListView1
        _workerThread.Start()
        Working.TBWorking.Text = "Analyzing Mission: " & vbCrLf & ListView1.SelectedItems(0).Text & vbCrLf & vbCrLf & "Please Wait..."
        Working.TBWorking.Enabled = False
        ' ShowDialog does not return until the Working dialog is closed, so K_Async_Return is read
        ' only after the worker's phase has ended the dialog.
        Working.ShowDialog(Me)
        If K_Async_Return = False Then
            MyMBox("Unable to Process Selected mission file - " & vbCrLf & vbCrLf & ListView1.SelectedItems(0).Text, MsgBoxStyle.ApplicationModal, "Analysed Mission File")
            Exit Sub
        End If
        '
        If MyMBox("Ready to Create Copy of Selected Mission" & vbCrLf & "With Radio Transmission Options and Playlist" & vbCrLf & vbCrLf & "The New Mission will be Named:" & vbCrLf & ListView1.SelectedItems(0).Text & "_BRIVONOR" & vbCrLf & vbCrLf & "OK to Proceed ?", MsgBoxStyle.OkCancel, "Create BRIVONOR Version") Then
            ' Picks the .ogg the new mission will carry: either the current transmission file in
            ' BrivonorFolder, or PlaylistFolder\<name>.ogg for the playlist chosen in
            ' LBSelPlaylist (for example "Evening" gives PlaylistFolder\Evening.ogg). It is stored
            ' in K_BRIVONORFile before the create thread starts, so it is already set when that
            ' thread begins.
            If RBCurrPlaylist.Checked = True Then K_BRIVONORFile = BrivonorFolder & "\BRIVONORTransmission.ogg" Else K_BRIVONORFile = PlaylistFolder & "\" & LBSelPlaylist.SelectedItem & ".ogg" 'Select Playlist to Use (Current or Selected)
            _workerThread = New Thread(Sub() RunCreateAndClose())
            _workerThread.Start()
            Working.TBWorking.Text = "Creating New Mission: " & vbCrLf & ListView1.SelectedItems(0).Text & "BRIVONOR" & vbCrLf & vbCrLf & "Please Wait..."
            Working.TBWorking.Enabled = False
            Working.ShowDialog(Me)
            If K_Async_Return = False Then
                MyMBox("Unable to Process Selected mission file - " & vbCrLf & vbCrLf & ListView1.SelectedItems(0).Text, MsgBoxStyle.ApplicationModal, "Analysed Mission File")
                Exit Sub
            End If
            Select_Treenode(TreeSelected)                                                                                           'Select the new file in the listview and treeview
            ' FindItemWithText matches the start of an entry's text. An entry beginning with
            ' CurFilePrefix & "_BRIVONOR" must exist, because a Nothing result has no Index.
            ListView1.Items(ListView1.FindItemWithText(CurFilePrefix & "_BRIVONOR").Index).Selected = True
            MyMBox("New Mission Successfully Created:" & vbCrLf & vbCrLf & CurFilePrefix & vbCrLf & vbCrLf & "(To Use, Launch the Mission in DCS," & vbCrLf & "Tune Radio to Selected Band/Frequency," & vbCrLf & "Use F10 menu to Start/Stop Broadcast)", MsgBoxStyle.ApplicationModal, "Create BRIVONOR Version")
        End If
    End Sub

    ''' <summary>
    ''' Prepares the insertion data for the selected mission. It returns False instead of throwing
    ''' on failures inside the Try, such as a missing "mission" entry, a non-numeric bracket number,
    ''' or a marker too near the top of the file.
    ''' </summary>
    Public Function Init_For_New() As Boolean

        ' Get_Options runs before the Try, so an exception from it is not turned into a False
        ' result.
        Get_Options()

        Try

            Dim fldr As System.IO.DirectoryInfo
            fldr = New IO.DirectoryInfo(SystemFolder & "\Temp")
            ' Only subdirectories of Temp are removed; files lying directly in Temp stay.
            ' Extraction happens only when the Temp folder exists.
            If (fldr.Exists) Then                                               'Empty Temp Folder (if not Empty)
                If fldr.GetDirectories.Length > 0 Then
                    For Each d In fldr.GetDirectories
                        d.Delete(True)
                    Next
                End If
                ' ExtractToDirectory throws if a file it would write already exists; the Catch
                ' then returns False.
                ZipFile.ExtractToDirectory(mizpath, extractpath)                 'Explode .miz to extract path
            End If

            '-----------------Get the Action and Zone Numbers and xy Coordinates-----------------

            K_Mission_In = System.IO.File.ReadAllLines(extractpath & "\mission")
            ' Each guard flag makes its section keep only the first matching marker and ignore
            ' later ones. The zones and map checks have no guard, so the last match in the file
            ' wins for those.
            Dim Get_Action As Boolean = False                                                                       'Action
            Dim Get_Func As Boolean = False                                                                         'Function
            Dim Get_Flag As Boolean = False                                                                         'Flag
            Dim Get_Conditions As Boolean = False                                                                   'Condition
            Dim Get_FuncStartup As Boolean = False                                                                  'funcStartup
            Dim Get_Trigrules As Boolean = False                                                                    'TrigRules
            ' For each section the recorded index is f - 1: the line just before the "end of"
            ' marker, which is the last line inside that table. If a marker never appears, its KI_
            ' field is not assigned in this call.
            For f As Integer = 0 To K_Mission_In.Length - 1
                If Not Get_Action Then
                    If InStr(K_Mission_In(f), "end of [""actions""]") Then
                        Get_Action = True
                        KI_Action = f - 1
                        ' The action number is the text between the first "[" and the first "]" of
                        ' that last line. For example, a line starting "[12] =" gives ai = 1 and
                        ' al = 3 - 1 = 2, so the substring is "12" and the new actions are 13 to
                        ' 16. A line with no "[" (such as a bare "{" closing an empty table) makes
                        ' IndexOf return -1, so ai = 0 and numbering starts at 1.
                        Dim ai As Integer = K_Mission_In(KI_Action).IndexOf("[") + 1                                 'Try to find Action number in line of input
                        Dim n As Integer
                        If ai = 0 Then
                            n = 0
                        Else
                            Dim al As Integer = K_Mission_In(KI_Action).IndexOf("]") - ai
                            ' The substring is converted implicitly to Integer. Non-numeric text
                            ' throws, and the function returns False.
                            n = K_Mission_In(KI_Action).Substring(ai, al)
                        End If
                        K_action1 = n + 1
                        K_action2 = n + 2                                                                           'Define action numbers to be inserted
                        K_action3 = n + 3
                        K_action4 = n + 4
                    End If
                End If
                If Not Get_Func Then
                    If InStr(K_Mission_In(f), "end of [""func""]") Then
                        Get_Func = True
                        KI_Func = f - 1
                    End If
                End If
                If Not Get_Flag Then
                    If InStr(K_Mission_In(f), "end of [""flag""]") Then
                        Get_Flag = True
                        KI_Flag = f - 1
                    End If
                End If
                If Not Get_Conditions Then
                    If InStr(K_Mission_In(f), "end of [""conditions""]") Then
                        Get_Conditions = True
                        KI_Conditions = f - 1
                    End If
                End If
                If Not Get_FuncStartup Then
                    If InStr(K_Mission_In(f), "end of [""funcStartup""]") Then
                        Get_FuncStartup = True
                        KI_FuncStartup = f - 1
                    End If
                End If
                If Not Get_Trigrules Then
                    If InStr(K_Mission_In(f), "end of [""trigrules""]") Then
                        Get_Trigrules = True
                        KI_Trigrules = f - 1
                    End If
                End If
                If InStr(K_Mission_In(f), "end of [""zones""]") Then
                    KI_Zones = f - 1
                    ' Uses the same bracket parse as for actions, but stores the next free number.
                    ' For example, a last line "}, -- end of [3]" yields "3", so K_zone_number
                    ' becomes 4; with no "[" on the line it becomes "1".
                    Dim zi As Integer = K_Mission_In(KI_Zones).IndexOf("[") + 1                                     'Try to find Zone number in line of input
                    Dim z As Integer
                    If zi = 0 Then
                        K_zone_number = "1"
                    Else
                        Dim zl As Integer = K_Mission_In(KI_Zones).IndexOf("]") - zi
                        ' Because one operand is numeric, "3" + 1 is numeric addition here and
                        ' gives 4, not "31".
                        z = K_Mission_In(KI_Zones).Substring(zi, zl) + 1
                        K_zone_number = z                                                                           'New Zone number is last existing + 1
                    End If
                End If
                If InStr(K_Mission_In(f), "end of [""map""]") Then
                    ' Coordinates are read by position: y from three lines above the map marker
                    ' and x from the line just above it. Each takes the text after "= " up to the
                    ' first ",". For example, ["y"] = 617414, has "=" at 6, so yi = 8; "," is at
                    ' 14, so yl = 6 and the result is 617414. A line without "," gives a negative
                    ' length, and f < 3 gives a negative index; either throws and the function
                    ' returns False.
                    Dim yi As Integer = K_Mission_In(f - 3).IndexOf("=") + 2                                        'Get y coordinate from Line 3 above "end of ["map"]" (starting after "=")
                    Dim yl As Integer = K_Mission_In(f - 3).IndexOf(",") - yi                                       'Get length of y coordinate from Line 3 (ending at ",")
                    K_Y = K_Mission_In(f - 3).Substring(yi, yl)                                                     'Copy y coordinate into New Zone
                    Dim xi As Integer = K_Mission_In(f - 1).IndexOf("=") + 2                                        'Get x coordinate from Line 1 above "end of ["map"]" (starting after "=")
                    Dim xl As Integer = K_Mission_In(f - 1).IndexOf(",") - xi                                       'Get length of x coordinate from Line 1 (ending at ",")
                    K_X = K_Mission_In(f - 1).Substring(xi, xl)                                                     'Copy x coordinate into New Zone
                End If
            Next

            ' Insert lines are built only after the scan, so the action, zone and coordinate
            ' fields hold this mission's values.
            If Build_K_For_New() = True Then
                ' WriteAllLines replaces any earlier InsertLines.txt. Each later block is appended
                ' in a fixed order: actions, func, flag, conditions, funcStartup, zone, then the
                ' four rule blocks.
                File.WriteAllLines(SystemFolder & "\InsertLines.txt", K_actions)                                    'Save insert lines for checking and write to disk
                File.AppendAllLines(SystemFolder & "\InsertLines.txt", K_func)
                File.AppendAllLines(SystemFolder & "\InsertLines.txt", K_flag)
                File.AppendAllLines(SystemFolder & "\InsertLines.txt", K_conditions)
                File.AppendAllLines(SystemFolder & "\InsertLines.txt", K_funcStartup)
                File.AppendAllLines(SystemFolder & "\InsertLines.txt", K_zone)
                File.AppendAllLines(SystemFolder & "\InsertLines.txt", K_rules_1)
                File.AppendAllLines(SystemFolder & "\InsertLines.txt", K_rules_2)
                File.AppendAllLines(SystemFolder & "\InsertLines.txt", K_rules_3)
                File.AppendAllLines(SystemFolder & "\InsertLines.txt", K_rules_4)

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception from extraction, scanning, building or writing ends here with False,
            ' and the exception itself is discarded.
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Fills fixed slots of the K_ arrays with text entries for four new triggers, numbered
    ''' K_action1 to K_action4, and one zone. The arrays must already be allocated at least this
    ''' long; a short array throws, and the function returns False. It returns True only if every
    ''' assignment succeeded.
    ''' </summary>
    Public Function Build_K_For_New() As Boolean
        Try
            '----------------------------------------Load up the lines for insertion for New----------------------------------------

            'In ACTIONS:
            K_actions(0) = "[" & K_action1 & "] = ""a_add_radio_item_for_coalition(\""" & K_coalition & "\"", getValueDictByKey(\""Radio BRIVONOR Start Transmission\""), 96, 1);"","
            ' The four actions form two menu items and two responses. Actions 1 and 2 add radio
            ' menu items for K_coalition that set flag 96 or flag 97 to 1. Action 3 starts the
            ' transmission and clears flag 97; action 4 stops it and clears flag 96.
            K_actions(1) = "[" & K_action2 & "] = ""a_add_radio_item_for_coalition(\""" & K_coalition & "\"", getValueDictByKey(\""Radio BRIVONOR Stop\""), 97, 1);"","
            ' The frequency here is K_freq followed by "000" (251 becomes 251000), while rule 3
            ' stores K_freq unchanged. "BRIVONOR" is the same name that action 4 and rule 4 pass
            ' when stopping.
            K_actions(2) = "[" & K_action3 & "] = ""a_radio_transmission(getValueResourceByKey(\""ResKey_Action_" & K_reskey_1 & "\""), " & K_zoneid & ", " & K_am & ", " & K_loop & ", " & K_freq & "000, 10000, \""BRIVONOR\"", 0);a_set_flag_value(97, 0);"","
            K_actions(3) = "[" & K_action4 & "] = ""a_stop_radio_transmission(\""BRIVONOR\"");a_set_flag_value(96, 0);"""
            'In FUNC:
            K_func(0) = "[" & K_action3 & "] = ""if mission.trig.conditions[" & K_action3 & "] () then if not mission.trig.flag[" & K_action3 & "] then mission.trig.actions[" & K_action3 & "] (); mission.trig.flag[" & K_action3 & "] = true;end; else mission.trig.flag[" & K_action3 & "] = false; end;"","
            ' The func entries for actions 3 and 4 fire on a rising edge. The action runs when its
            ' condition becomes true, and the per-trigger flag blocks repeats until the condition
            ' turns false again. This matches the triggerFront predicate in rules 3 and 4. Actions
            ' 1 and 2 get no func entry; they appear in funcStartup instead.
            K_func(1) = "[" & K_action4 & "] = ""if mission.trig.conditions[" & K_action4 & "] () then if not mission.trig.flag[" & K_action4 & "] then mission.trig.actions[" & K_action4 & "] (); mission.trig.flag[" & K_action4 & "] = true;end; else mission.trig.flag[" & K_action4 & "] = false; end;"","
            'In FLAG:
            K_flag(0) = "[" & K_action1 & "] = true,"
            K_flag(1) = "[" & K_action2 & "] = true,"
            K_flag(2) = "[" & K_action3 & "] = true,"
            K_flag(3) = "[" & K_action4 & "] = true,"
            'In CONDITIONS:
            K_conditions(0) = "[" & K_action1 & "] = ""return(true)"","
            K_conditions(1) = "[" & K_action2 & "] = ""return(true)"","
            ' Conditions 3 and 4 test flags 96 and 97, which are the values the two menu items
            ' set. Conditions 1 and 2 always return true.
            K_conditions(2) = "[" & K_action3 & "] = ""return(c_flag_equals(96, 1) )"","
            K_conditions(3) = "[" & K_action4 & "] = ""return(c_flag_equals(97, 1) )"","
            'In FUNCSTARTUP:
            K_funcStartup(0) = "[" & K_action1 & "] = ""if mission.trig.conditions[" & K_action1 & "] () then mission.trig.actions[" & K_action1 & "] () end"","
            ' Startup entries run actions 1 and 2 once, guarded by their always-true conditions,
            ' so both menu items are added at start. This matches the triggerStart predicate in
            ' rules 1 and 2.
            K_funcStartup(1) = "[" & K_action2 & "] = ""if mission.trig.conditions[" & K_action2 & "] () then mission.trig.actions[" & K_action2 & "] () end"","
            'In ZONES:
            K_zone(0) = "[" & K_zone_number & "] ="
            ' The zone is keyed by K_zone_number (last zone + 1) and sits at the scanned K_Y and
            ' K_X. It is hidden, has radius 30.48 and is named KAOSzone. Its K_zoneid is the same
            ' id passed to the radio transmission and to every rule entry.
            K_zone(1) = "{"
            K_zone(2) = "[""radius""] = 30.48,"
            K_zone(3) = "[""zoneId""] = " & K_zoneid & ","
            K_zone(4) = "[""color""] ="
            K_zone(5) = "{"
            K_zone(6) = "[1] = 1,"
            K_zone(7) = "[2] = 1,"
            K_zone(8) = "[3] = 1,"
            K_zone(9) = "[4] = 0.15,"
            K_zone(10) = "}, -- end of [""color""]"
            K_zone(11) = "[""properties""] ="
            K_zone(12) = "{"
            K_zone(13) = "}, -- end of [""properties""]"
            K_zone(14) = "[""hidden""] = true,"
            K_zone(15) = "[""y""] = " & K_Y & ","
            K_zone(16) = "[""x""] = " & K_X & ","
            K_zone(17) = "[""name""] = ""KAOSzone"","
            K_zone(18) = "[""type""] = 0,"
            K_zone(19) = "}, -- end of [" & K_zone_number & "]"
            'IN TRIGRULES:
            'Start Trans
            K_rules_1(0) = "[" & K_action1 & "] ="
            ' The rule blocks restate in structured form what the action and condition strings
            ' encode. Rules 1 and 2 have empty rule lists and one menu-item action each.
            K_rules_1(1) = "{"
            K_rules_1(2) = "[""rules""] ="
            K_rules_1(3) = "{"
            K_rules_1(4) = "}, -- end of [""rules""]"
            K_rules_1(5) = "[""comment""] = ""F10 Radio Transmit"","
            K_rules_1(6) = "[""eventlist""] = """","
            K_rules_1(7) = "[""actions""] ="
            K_rules_1(8) = "{"
            K_rules_1(9) = "[1] ="
            K_rules_1(10) = "{"
            K_rules_1(11) = "[""radiotext""] = ""Radio BRIVONOR Start Transmission"","
            K_rules_1(12) = "[""coalitionlist""] = """ & K_coalition & ""","
            K_rules_1(13) = "[""meters""] = 1000,"
            K_rules_1(14) = "[""zone""] = " & K_zoneid & ","
            K_rules_1(15) = "[""value""] = 1,"
            ' This key text must equal the getValueDictByKey key in K_actions(0); K_rules_2
            ' repeats the pattern for the Stop item.
            K_rules_1(16) = "[""KeyDict_radiotext""] = ""Radio BRIVONOR Start Transmission"","
            K_rules_1(17) = "[""predicate""] = ""a_add_radio_item_for_coalition"","
            ' Flag 96 here is the same flag that K_actions(0) sets and that condition 3 tests.
            K_rules_1(18) = "[""flag""] = 96,"
            K_rules_1(19) = "}, -- end of [1]"
            K_rules_1(20) = "}, -- end of [""actions""]"
            K_rules_1(21) = "[""predicate""] = ""triggerStart"","
            K_rules_1(22) = "}, -- end of [" & K_action1 & "]"
            'Stop Trans
            K_rules_2(0) = "[" & K_action2 & "] ="
            K_rules_2(1) = "{"
            K_rules_2(2) = "[""rules""] ="
            K_rules_2(3) = "{"
            K_rules_2(4) = "}, -- end of [""rules""]"
            K_rules_2(5) = "[""comment""] = ""F10 Radio Stop"","
            K_rules_2(6) = "[""eventlist""] = """","
            K_rules_2(7) = "[""actions""] ="
            K_rules_2(8) = "{"
            K_rules_2(9) = "[1] ="
            K_rules_2(10) = "{"
            K_rules_2(11) = "[""radiotext""] = ""Radio BRIVONOR Stop"","
            K_rules_2(12) = "[""coalitionlist""] = """ & K_coalition & ""","
            K_rules_2(13) = "[""meters""] = 1000,"
            K_rules_2(14) = "[""zone""] = " & K_zoneid & ","
            K_rules_2(15) = "[""value""] = 1,"
            K_rules_2(16) = "[""KeyDict_radiotext""] = ""Radio BRIVONOR Stop"","
            K_rules_2(17) = "[""predicate""] = ""a_add_radio_item_for_coalition"","
            K_rules_2(18) = "[""flag""] = 97,"
            K_rules_2(19) = "}, -- end of [1]"
            K_rules_2(20) = "}, -- end of [""actions""]"
            K_rules_2(21) = "[""predicate""] = ""triggerStart"","
            K_rules_2(22) = "}, -- end of [" & K_action2 & "]"
            'Start Transmission
            K_rules_3(0) = "[" & K_action3 & "] ="
            ' Rule 3 fires when flag 96 equals 1. Its actions transmit ResKey_Action_ & K_reskey_1
            ' with K_loop, K_am and K_freq at power 10000, then set flag 97 to 0, mirroring
            ' K_actions(2).
            K_rules_3(1) = "{"
            K_rules_3(2) = "[""rules""] ="
            K_rules_3(3) = "{"
            K_rules_3(4) = "[1] ="
            K_rules_3(5) = "{"
            K_rules_3(6) = "[""coalitionlist""] = ""red"","
            K_rules_3(7) = "[""zone""] = " & K_zoneid & ","
            K_rules_3(8) = "[""flag""] = 96,"
            K_rules_3(9) = "[""predicate""] = ""c_flag_equals"","
            K_rules_3(10) = "[""value""] = 1,"
            K_rules_3(11) = "}, -- end of [1]"
            K_rules_3(12) = "}, -- end of [""rules""]"
            K_rules_3(13) = "[""comment""] = ""BRIVONOR Transmit"","
            K_rules_3(14) = "[""eventlist""] = """","
            K_rules_3(15) = "[""actions""] = "
            K_rules_3(16) = "{"
            K_rules_3(17) = "[1] ="
            K_rules_3(18) = "{"
            K_rules_3(19) = "[""start_delay""] = 0,"
            K_rules_3(20) = "[""zone""] = " & K_zoneid & ","
            K_rules_3(21) = "[""meters""] = 1000,"
            K_rules_3(22) = "[""predicate""] = ""a_radio_transmission"","
            K_rules_3(23) = "[""loop""] = " & K_loop & ","
            K_rules_3(24) = "[""name""] = ""BRIVONOR"","
            K_rules_3(25) = "[""modulation""] = " & K_am & ","
            ' This resource key must be the same one named inside K_actions(2).
            K_rules_3(26) = "[""file""] = ""ResKey_Action_" & K_reskey_1 & ""","
            K_rules_3(27) = "[""power""] = 10000,"
            K_rules_3(28) = "[""frequency""] = " & K_freq & ","
            K_rules_3(29) = "}, -- end of [1]"
            K_rules_3(30) = "[2] ="
            K_rules_3(31) = "{"
            K_rules_3(32) = "[""zone""] = " & K_zoneid & ","
            K_rules_3(33) = "[""flag""] = 97,"
            K_rules_3(34) = "[""meters""] = 1000,"
            K_rules_3(35) = "[""predicate""] = ""a_set_flag_value"","
            K_rules_3(36) = "[""value""] = 0,"
            K_rules_3(37) = "}, -- end of [2]"
            K_rules_3(38) = "}, -- end of [""actions""]"
            K_rules_3(39) = "[""predicate""] = ""triggerFront"","
            K_rules_3(40) = "}, -- end of [" & K_action3 & "]"
            'Stop Transmission
            K_rules_4(0) = "[" & K_action4 & "] ="
            ' Rule 4 mirrors rule 3: when flag 97 equals 1 it stops the "BRIVONOR" transmission
            ' and sets flag 96 to 0, matching K_actions(3) and condition 4.
            K_rules_4(1) = "{"
            K_rules_4(2) = "[""rules""] ="
            K_rules_4(3) = "{"
            K_rules_4(4) = "[1] ="
            K_rules_4(5) = "{"
            K_rules_4(6) = "[""coalitionlist""] = ""red"","
            K_rules_4(7) = "[""zone""] = " & K_zoneid & ","
            K_rules_4(8) = "[""flag""] = 97,"
            K_rules_4(9) = "[""predicate""] = ""c_flag_equals"","
            K_rules_4(10) = "[""value""] = 1,"
            K_rules_4(11) = "}, -- end of [1]"
            K_rules_4(12) = "}, -- end of [""rules""]"
            K_rules_4(13) = "[""comment""] = ""BRIVONOR Stop"","
            K_rules_4(14) = "[""eventlist""] = """","
            K_rules_4(15) = "[""actions""] = "
            K_rules_4(16) = "{"
            K_rules_4(17) = "[1] ="
            K_rules_4(18) = "{"
            K_rules_4(19) = "[""predicate""] = ""a_stop_radio_transmission"","
            K_rules_4(20) = "[""meters""] = 1000,"
            K_rules_4(21) = "[""name""] = ""BRIVONOR"","
            K_rules_4(22) = "[""zone""] = " & K_zoneid & ","
            K_rules_4(23) = "}, -- end of [1]"
            K_rules_4(24) = "[2] ="
            K_rules_4(25) = "{"
            K_rules_4(26) = "[""zone""] = " & K_zoneid & ","
            K_rules_4(27) = "[""flag""] = 96,"
            K_rules_4(28) = "[""meters""] = 1000,"
            K_rules_4(29) = "[""predicate""] = ""a_set_flag_value"","
            K_rules_4(30) = "[""value""] = 0,"
            K_rules_4(31) = "}, -- end of [2]"
            K_rules_4(32) = "}, -- end of [""actions""]"
            K_rules_4(33) = "[""predicate""] = ""triggerFront"","
            K_rules_4(34) = "}, -- end of [" & K_action4 & "]"

            Return True

        Catch ex As Exception
            ' On False, Init_For_New writes no InsertLines.txt and also returns False.
            Return False
        End Try

    End Function

End Class
