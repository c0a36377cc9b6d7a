Imports System.IO

''' <summary>
''' Shows PLDialogTxt and, on Generate, runs ffmpeg with PLArguements in the working folder,
''' showing its progress from Progger.txt until it ends.
''' </summary>
Public Class Generator
    Private ffmpeg As Process

    Private Sub Generator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TBGenerator.Text = PLDialogTxt
        LabProgress.Text = ""
        Generate_Button.Enabled = True
        Cancel_Button.Enabled = True
    End Sub

    Private Sub Generate_Button_Click(sender As Object, e As EventArgs) Handles Generate_Button.Click
        Generate_Button.Enabled = False
        Cancel_Button.Enabled = False
        File.Delete("Progger.txt")
        ' The paths are built with "\"; where that is not the separator, ffmpeg gets the local one.
        ffmpeg = Process.Start(New ProcessStartInfo With {
            .FileName = "ffmpeg",
            .Arguments = PLArguements.Replace("\", Path.DirectorySeparatorChar),
            .UseShellExecute = False,
            .CreateNoWindow = True
        })
        ProgressTimer.Start()
    End Sub

    Private Sub ProgressTimer_Tick(sender As Object, e As EventArgs) Handles ProgressTimer.Tick
        Try
            ' ffmpeg adds a block of key=value lines at each update, so the last out_time wins.
            Using sr As New StreamReader(New FileStream("Progger.txt", FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                For Each line As String In sr.ReadToEnd.Split(vbLf)
                    If line.StartsWith("out_time=") Then LabProgress.Text = "Generated: " & Mid(line, 10, 8)
                Next
            End Using
        Catch ex As Exception
            'no progress written yet
        End Try
        If ffmpeg.HasExited Then
            ProgressTimer.Stop()
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
