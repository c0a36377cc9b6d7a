''' <summary>
''' The program's message box: MyMBox sets MBText, MBStyle and MBTitle before ShowDialog.
''' OK and Yes close it with DialogResult.OK, Cancel and No with DialogResult.Cancel.
''' </summary>
Public Class MyMsgBox
    Private Sub MyMsgBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = MBTitle
        LabMessage.Text = MBText
        ' Only the button bits of the style count; ApplicationModal adds nothing to them.
        Select Case MBStyle And &H7
            Case MsgBoxStyle.YesNo
                OK_Button.Text = "Yes"
                Cancel_Button.Text = "No"
                Cancel_Button.Visible = True
            Case MsgBoxStyle.OkCancel
                OK_Button.Text = "OK"
                Cancel_Button.Text = "Cancel"
                Cancel_Button.Visible = True
            Case Else
                OK_Button.Text = "OK"
                Cancel_Button.Visible = False
        End Select
    End Sub
End Class
