' Lets the user pick one of two record codes, "001" or "002", and stores the choice in the shared
' G_DisRecord. Load sets captions from G_LabelArry and, based on G_Dis_Enters_Mode_Button, shows
' either two fixed-code buttons or a text box confirmed by Button_Regist. Every path that closes
' the form, Cancel included, returns focus to F_Operation's ID box.
Imports System.Windows.Forms

Public Class F_DisRecord
    Private Sub F_DisRecord_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' This runs on every close path, so focus goes back to the ID box whichever button ended
        ' the dialog.
        F_Operation.TextBox_ID.Focus()
    End Sub
    Private Sub F_DisRecord_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Button_Exit.Text = G_LabelArry(306)
        Button_DisRecord.Text = G_LabelArry(307)
        Button_Cancel.Text = G_LabelArry(308)
        Button_Regist.Text = G_LabelArry(309)
        '中止記録入力方法
        If G_Dis_Enters_Mode_Button = True Then
            TextBox_Code.Visible = False
            Button_Exit.Visible = True
            Button_DisRecord.Visible = True
            Button_Regist.Visible = False
        Else
            TextBox_Code.Visible = True
            Button_Exit.Visible = False
            Button_DisRecord.Visible = False
            Button_Regist.Visible = True
        End If
        ' This is cleared on every load, so closing with ESC leaves G_DisRecord empty rather than
        ' holding the previous choice.
        G_DisRecord = ""
    End Sub
    Private Sub Button_Exit_Click(sender As Object, e As EventArgs) Handles Button_Exit.Click
        G_DisRecord = "001"
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button_DisRecord_Click(sender As Object, e As EventArgs) Handles Button_DisRecord.Click
        G_DisRecord = "002"
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button_Regist_Click(sender As Object, e As EventArgs) Handles Button_Regist.Click
        ' Only an exact "001" or "002" is accepted; empty, padded or other text keeps the dialog
        ' open and puts the cursor back in the box.
        If TextBox_Code.Text = "001" Or TextBox_Code.Text = "002" Then
            G_DisRecord = TextBox_Code.Text
            Me.Close()
            Me.Dispose()
        Else
            TextBox_Code.Focus()
        End If
    End Sub

    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        ' Cancel leaves G_DisRecord at the empty value set in Load.
        Me.Close()
        Me.Dispose()
    End Sub
End Class
