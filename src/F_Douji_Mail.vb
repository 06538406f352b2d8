' Collects a subject and body for a simultaneous mail and hands them back through shared globals:
' G_DoujiMailSubject and G_DoujiMailBody hold the text, and G_DoujiMail reports whether the input
' was accepted. The FormClosing handler reads that same flag, so a close goes through only after
' Send has stored valid input and set the flag to True.
Imports SafetyManager6.Define

Public Class F_Douji_Mail

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        G_DoujiMail = False
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button_Send_Click(sender As Object, e As EventArgs) Handles Button_Send.Click

        ' Or evaluates both operands. If either box is empty, the flag stays False and the form
        ' stays open.
        If TextBox_Subject.Text = "" Or TextBox_Body.Text = "" Then
            G_DoujiMail = False
            MsgBox(G_MessageArry(23))
            Exit Sub
        End If

        G_DoujiMailSubject = TextBox_Subject.Text
        G_DoujiMailBody = TextBox_Body.Text
        G_DoujiMail = True
        ' mono closes a modal dialog as soon as its DialogResult is set, before this handler runs
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closing is refused while G_DoujiMail is False. Focus goes back to the subject box so the
    ''' user can keep typing.
    ''' </summary>
    Private Sub F_Douji_Mail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If G_DoujiMail = False Then
            e.Cancel = True
            TextBox_Subject.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Captions come from G_LabelArry entries 440 to 444, so the dialog's text follows whatever
    ''' those entries hold.
    ''' </summary>
    Private Sub F_Douji_Mail_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label1.Text = G_LabelArry(440)
        Label_6_Subject1.Text = G_LabelArry(441)
        Label_6_Body1.Text = G_LabelArry(442)
        Button_Send.Text = G_LabelArry(443)
        ButtonCancel.Text = G_LabelArry(444)
    End Sub
End Class
