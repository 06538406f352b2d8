''' <summary>
''' Shows a notice from the shared message table and, when the current G_Limit_Mode has a password
''' entry, stays open until that password is typed into TextBox2. Load picks the text and hides the
''' password input when no password is set, while the button and FormClosing compare TextBox2
''' against the same entry.
''' </summary>
Public Class F_LimitTime


    Private Sub F_LimitTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mode 1 pairs message 31 with password 33, and every other mode value pairs 32 with 34;
        ' all three handlers keep this pairing.
        If G_Limit_Mode = 1 Then
            If G_MessageArry(33) = "" Then
                TextBox2.Visible = False
                Label1.Visible = False
            End If
            ' Each | in the stored text becomes a line break.
            TextBox1.Text = G_MessageArry(31).Replace("|", vbCrLf)

        Else
            If G_MessageArry(34) = "" Then
                TextBox2.Visible = False
                Label1.Visible = False
            End If
            TextBox1.Text = G_MessageArry(32).Replace("|", vbCrLf)

        End If
        Button_Regist.Text = G_LabelArry(460)

    End Sub

    Private Sub F_LimitTime_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A user's close (such as Alt+F4) is refused too until the configured password is typed.
        Dim wPassword As String = If(G_Limit_Mode = 1, G_MessageArry(33), G_MessageArry(34))
        If e.CloseReason = CloseReason.UserClosing And wPassword <> "" And TextBox2.Text <> wPassword Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Button_Regist_Click(sender As Object, e As EventArgs) Handles Button_Regist.Click

        If G_Limit_Mode = 1 Then
            If G_MessageArry(33) = "" Then
                Me.Close()
                Me.Dispose()
            Else
                If TextBox2.Text = G_MessageArry(33) Then
                    Me.Close()
                    Me.Dispose()
                End If
                ' A wrong password leaves the form open and shows nothing.
                Exit Sub
            End If
        Else
            If G_MessageArry(34) = "" Then
                Me.Close()
                Me.Dispose()
            Else
                If TextBox2.Text = G_MessageArry(34) Then
                    Me.Close()
                    Me.Dispose()
                End If
                Exit Sub
            End If

        End If
    End Sub
End Class
