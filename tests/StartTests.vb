''' <summary>
''' Checks what Form1 does at start and from its first tab: the two tabs, the filler list and its
''' descriptions, the first-run question that makes the RadioBRIVONOR folders, and opening that
''' folder in explorer.
''' </summary>
Public Class StartTests
    <Fact>
    Sub Start_OpensBothTabsAndListsTheShippedFiller()
        Reset()
        Dim f = Start()
        Assert.Equal(2, f.TabControl1.TabPages.Count)
        ' Filler folders under Static are listed after None without their leading digit, so 1Radio
        ' Static shows as Radio Static.
        Assert.Equal({"None", "Radio Static"}, f.LBStatics.Items.Cast(Of String)())
        f.Close()
    End Sub

    <Fact>
    Sub FirstRun_YesMakesTheFolders()
        Reset(folders:=False)
        Dim asked As String = ""
        Dim f As Form1 = Nothing
        Answering(Of MyMsgBox)(Function(m)
                                   ' The button texts are recorded while the question is showing.
                                   asked = m.OK_Button.Text & "/" & m.Cancel_Button.Text
                                   Return m.OK_Button
                               End Function, Sub() f = Start())
        Assert.Equal("Yes/No", asked)
        For Each d In {"System/Tracklists", "System/Temp", "Radio Playlist Files"}
            Assert.True(Directory.Exists(Path.Combine(Brivonor, d)), d)
        Next
        f.Close()
    End Sub

    <Fact>
    Sub Statics_ChoosingOneShowsItsDesc()
        Reset()
        Dim f = Start()
        Assert.Equal("Tracks are joined without any fillers", f.TXTStatics.Text)
        f.LBStatics.SelectedIndex = 1
        Assert.Equal(File.ReadAllText(Path.Combine("Static", "1Radio Static", "Desc.txt")), f.TXTStatics.Text)
        f.Close()
    End Sub

    <Fact>
    Sub OpenFolder_StartsExplorerOnTheFolder()
        Reset()
        Dim f = Start()
        ' an explorer.exe ahead of the stand-in on PATH, which writes down what it was given
        Dim bin = Path.Combine(Docs, "bin"), said = Path.Combine(Docs, "said.txt")
        Directory.CreateDirectory(bin)
        ' A shell script named explorer.exe writes the arguments it gets into said.txt.
        File.WriteAllText(Path.Combine(bin, "explorer.exe"), "#!/bin/sh" & vbLf & "echo ""$*"" > """ & said & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "explorer.exe")).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        ' Prepending bin with the colon separator puts it first on PATH.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            f.BUTOpenFolder.PerformClick()
            ' The process runs on its own, so the test polls 50 times at 100 ms, up to 5 s in all.
            For i = 1 To 50
                If File.Exists(said) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' The form passes the folder path built with a backslash.
            Assert.Equal(Docs & "\RadioBRIVONOR", File.ReadAllText(said).TrimEnd())
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        f.Close()
    End Sub
End Class
