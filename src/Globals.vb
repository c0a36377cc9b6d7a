''' <summary>
''' State shared by Form1 and its dialogs (NewFileDialog, MyMsgBox, Generator, Working).
''' </summary>
Module Globals

    ' A Structure, so that TArray(i).TPath = ... sets the element itself.
    Public Structure TRow
        Public TPath As String
        Public TLen As String
    End Structure

    ' folders
    Public BrivonorFolder As String
    Public TracksFolder As String
    Public PlaylistFolder As String

    ' NewFileDialog
    Public DialogType As String
    Public GTracklistName As String = ""
    Public DoLoadDialog As Boolean

    ' MyMsgBox
    Public MBText As String
    Public MBStyle As MsgBoxStyle
    Public MBTitle As String

    ' Generator
    Public PLArguements As String
    Public PLDialogTxt As String
    Public TArray() As TRow
    Public StaticsArray() As TRow

    ' missions
    Public TreeSelected As TreeNode
    Public mizpath As String
    Public K_mizBRIVONOR As String
    Public CurFilePrefix As String
    Public extractpath As String
    Public Mizname As String
    Public K_BRIVONORFile As String
    Public K_Async_Return As Boolean
    Public K_Mission_In() As String

    ' line indexes in K_Mission_In
    Public KI_Action As Integer
    Public KI_Func As Integer
    Public KI_Flag As Integer
    Public KI_Conditions As Integer
    Public KI_FuncStartup As Integer
    Public KI_Zones As Integer
    Public KI_Trigrules As Integer
    Public KI_1st_Action As Integer
    Public KI_1st_Trig As Integer

    ' values written into the mission
    Public K_action1 As Integer
    Public K_action2 As Integer
    Public K_action3 As Integer
    Public K_action4 As Integer
    Public K_Action_1 As Integer
    Public K_zone_number As String
    Public K_X As String
    Public K_Y As String
    Public K_zoneid As String
    Public K_reskey_1 As String
    Public K_am As String
    Public K_loop As String
    Public K_freq As String
    Public K_coalition As String

    ' lines inserted into the mission, sized to the highest index Build_K_For_New writes
    Public K_actions(3) As String
    Public K_func(1) As String
    Public K_flag(3) As String
    Public K_conditions(3) As String
    Public K_funcStartup(1) As String
    Public K_zone(19) As String
    Public K_rules_1(22) As String
    Public K_rules_2(22) As String
    Public K_rules_3(40) As String
    Public K_rules_4(34) As String

End Module
