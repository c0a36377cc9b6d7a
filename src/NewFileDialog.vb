''' <summary>
''' Shows a modal name dialog whose behaviour is chosen by DialogType, which must be set before the
''' form opens. On load it lists the base names of .tkl files from TracksFolder or .ogg files from
''' PlaylistFolder, and sets the captions and whether a new name can be typed. OK checks the name
''' with a test write in the temp folder, then copies the .ogg file, deletes the .tkl file, or
''' stores the name in GTracklistName. Success sets DialogResult to OK and closes the form. Each
''' failure shows a message through MyMBox and leaves the dialog open. Cancel clears GTracklistName
''' and returns Cancel.
''' </summary>
Public Class NewFileDialog

    ''' <summary>
    ''' Flag for keybd_event that turns the synthetic key event into a key release.
    ''' </summary>
    Public Const KEYEVENTF_KEYUP As Int32 = 2
    Private invalidchars() As Char = System.IO.Path.GetInvalidFileNameChars()
    Private Declare Sub keybd_event Lib "user32.dll" _
    (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Int32,
    ByVal dwExtraInfo As IntPtr)

    Public Declare Function MapVirtualKey Lib "user32" Alias "MapVirtualKeyA" (ByVal wCode As Int32, ByVal wMapType As Int32) As Byte

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' An empty name is rejected even when the temp-folder test would pass.
        If ValidateFilename(Trim(ComTracklistName.Text)) = False Or ComTracklistName.Text <= "" Then
            MyMBox("Name can only use Windows filename chars ", MsgBoxStyle.ApplicationModal, "Nope")
            Exit Sub
        End If
        Select Case DialogType
            Case "Copysave"
                Try
                    ' Overwrite is allowed because the list offers existing copies to replace.
                    ' DialogResult is set only after the copy succeeds, so a failed copy keeps the
                    ' dialog open for another try.
                    System.IO.File.Copy(BrivonorFolder + "\BRIVONORTransmission.ogg", PlaylistFolder + "\" + ComTracklistName.Text + ".ogg", overwrite:=True)
                Catch ex As Exception
                    MyMBox("Failed to write copy", MsgBoxStyle.ApplicationModal, "Nope")
                    Exit Sub
                End Try
                DialogResult = DialogResult.OK
                Me.Close()
            Case "Deletelist"
                Try
                    System.IO.File.Delete(TracksFolder + "\" + ComTracklistName.Text + ".tkl")
                    ' These statements run only if Delete did not throw, so a failed delete never
                    ' reports OK.
                    DialogResult = DialogResult.OK
                    Me.Close()
                Catch ex As Exception
                    MyMBox("Failed to Delete Tracklist File", MsgBoxStyle.ApplicationModal, "Nope")
                End Try
            Case Else
                ' Listsave and Listload only return the trimmed name; the caller reads
                ' GTracklistName and does the file work itself.
                GTracklistName = Trim(ComTracklistName.Text)
                DialogResult = DialogResult.OK
                Me.Close()
        End Select
    End Sub
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' Cleared so a caller reading GTracklistName after Cancel never gets a stale name.
        GTracklistName = ""
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Tests the name by creating and deleting "&lt;name&gt;.test" in the temp folder. Any
    ''' exception, such as a bad character or a denied write, gives False.
    ''' </summary>
    Private Function ValidateFilename(ByVal preffix As String) As Boolean
        Dim filename As String = IO.Path.GetTempPath() & preffix & ".test"
        Dim testtext As String = "test"
        Try
            Using sw As IO.StreamWriter = New IO.StreamWriter(filename)
                Try
                    sw.WriteLine(testtext)
                Catch ex As Exception
                    Return False
                End Try
            End Using
            ' Reaching this line means the file was created and written, so the name is usable;
            ' deleting it leaves nothing behind.
            IO.File.Delete(filename)
            Return True
        Catch Ex As Exception
            Return False
        End Try
    End Function

    Private Sub NewFileDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Cleared first so the list holds only the files found for the current DialogType.
        ComTracklistName.Items.Clear()

        Select Case DialogType
            Case "Listsave"
                ' DropDown lets the user type a new name. DropDownList in the load and delete
                ' cases limits the choice to files that exist.
                ComTracklistName.DropDownStyle = ComboBoxStyle.DropDown
                Label1.Text = "Enter name for a new Tracklist File" & vbCrLf & vbCrLf & "OR Select a Tracklist file to overwrite"
                Text = "Save Tracklist to File"
                TBCopysaveextra.Text = ""
                Dim filenames() As String = System.IO.Directory.GetFiles(TracksFolder, "*.tkl")
                For Each fn As String In filenames
                    Dim lastslash As Integer = fn.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
                    ' The extra 4 drops the four-character extension, for example "C:\T\abc.tkl"
                    ' has length 12 and last slash at 4, so fs = 12-1-4-4 = 3 and Substring(5, 3)
                    ' gives "abc".
                    Dim fs As Integer = fn.Length - 1 - lastslash - 4
                    ComTracklistName.Items.Add(fn.Substring(lastslash + 1, fs))
                Next
                ComTracklistName.Text = ""
            Case "Listload"
                ComTracklistName.DropDownStyle = ComboBoxStyle.DropDownList
                Label1.Text = "Select Tracklist file to load"
                Text = "Load Tracklist from File"
                TBCopysaveextra.Text = ""
                Dim filenames() As String = System.IO.Directory.GetFiles(TracksFolder, "*.tkl")
                For Each fn As String In filenames
                    Dim lastslash As Integer = fn.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
                    Dim fs As Integer = fn.Length - 1 - lastslash - 4
                    ComTracklistName.Items.Add(fn.Substring(lastslash + 1, fs))
                Next
                ComTracklistName.Select()
                ' With the combo box focused, a synthetic Down press and release moves its
                ' selection onto a listed file, so OK can be clicked without picking one by hand.
                keybd_event(Keys.Down, MapVirtualKey(Keys.Down, 0), 0, 0)
                keybd_event(Keys.Down, MapVirtualKey(Keys.Down, 0), KEYEVENTF_KEYUP, 0)
            Case "Copysave"
                ComTracklistName.DropDownStyle = ComboBoxStyle.DropDown
                Label1.Text = "Enter name for the Playlist Copy" & vbCrLf & vbCrLf & "OR Select a Copy to overwrite"
                Text = "Save a Copy of Playlist File"
                TBCopysaveextra.Text = "(Note: Saved copies can be accessed" + vbCrLf + "via the Manage and Export tab)"
                Dim filenames() As String = System.IO.Directory.GetFiles(PlaylistFolder, "*.ogg")
                For Each fn As String In filenames
                    Dim lastslash As Integer = fn.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
                    Dim fs As Integer = fn.Length - 1 - lastslash - 4
                    ComTracklistName.Items.Add(fn.Substring(lastslash + 1, fs))
                Next
                ComTracklistName.Text = ""

            Case "Deletelist"
                ComTracklistName.DropDownStyle = ComboBoxStyle.DropDownList
                Label1.Text = "Select Tracklist file to Delete"
                Text = "Delete a Tracklist file"
                TBCopysaveextra.Text = ""
                Dim filenames() As String = System.IO.Directory.GetFiles(TracksFolder, "*.tkl")
                For Each fn As String In filenames
                    Dim lastslash As Integer = fn.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
                    Dim fs As Integer = fn.Length - 1 - lastslash - 4
                    ComTracklistName.Items.Add(fn.Substring(lastslash + 1, fs))
                Next
                ComTracklistName.Select()
                keybd_event(Keys.Down, MapVirtualKey(Keys.Down, 0), 0, 0)
                keybd_event(Keys.Down, MapVirtualKey(Keys.Down, 0), KEYEVENTF_KEYUP, 0)

            ' Any other DialogType leaves the designer's captions and an empty list.
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Passes text, style and title through the MBText, MBStyle and MBTitle fields, then shows
    ''' MyMsgBox modally over this form. Returns True only when it closes with OK.
    ''' </summary>
    Private Function MyMBox(ByVal myText As String, ByVal buttons As MsgBoxStyle, ByVal myTitle As String) As Boolean
        MBText = myText
        MBStyle = buttons
        MBTitle = myTitle
        MyMsgBox.StartPosition = FormStartPosition.CenterParent
        Dim i As Integer = MyMsgBox.ShowDialog
        If i = vbOK Then
            MyMBox = True
        Else
            MyMBox = False
        End If

    End Function
End Class
