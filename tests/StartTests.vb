Public Class StartTests
    <Fact>
    Sub Start_OpensBothTabsAndListsTheShippedFiller()
        Reset()
        Dim f = Start()
        Assert.Equal(2, f.TabControl1.TabPages.Count)
        Assert.Equal({"None", "Radio Static"}, f.LBStatics.Items.Cast(Of String)())
        f.Close()
    End Sub

    <Fact>
    Sub FirstRun_YesMakesTheFolders()
        Reset(folders:=False)
        Dim asked As String = ""
        Dim f As Form1 = Nothing
        Answering(Of MyMsgBox)(Function(m)
                                   asked = m.OK_Button.Text & "/" & m.Cancel_Button.Text
                                   Return m.OK_Button
                               End Function, Sub() f = Start())
        Assert.Equal("Yes/No", asked)
        For Each d In {"System/Tracklists", "System/Temp", "Radio Playlist Files"}
            Assert.True(Directory.Exists(Path.Combine(Brivonor, d)), d)
        Next
        f.Close()
    End Sub
End Class
