''' <summary>
''' Accepts a typed target code only if it matches a Target_Code in G_TargetArray, and then stores
''' it in G_WorkTarget; exiting sets G_Target_Cancel instead. Load resets both, so each showing
''' starts with no selection and no cancel.
''' </summary>
Public Class F_TargetSelectCode
    Private Sub F_TargetSelectCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Button_Exit.Text = G_LabelArry(185)
        TextBox_Code.Focus()
        G_WorkTarget = ""
        G_Target_Cancel = False
    End Sub

    Private Sub Button_Regist_Click(sender As Object, e As EventArgs) Handles Button_Regist.Click
        If TextBox_Code.Text = "" Then Exit Sub
        Dim i As Integer
        Dim oktarget As Boolean = False
        ' The loop stops one below the upper bound, so with an upper bound of 5 only entries 0 to
        ' 4 are compared.
        Dim targetct As Integer = UBound(G_TargetArray, 1) - 1

        For i = 0 To targetct
            If TextBox_Code.Text = G_TargetArray(i).Target_Code Then
                oktarget = True
                Exit For
            End If
        Next
        If oktarget Then
            G_WorkTarget = TextBox_Code.Text
            Me.Dispose()
        End If
    End Sub

    Private Sub Button_Exit_Click(sender As Object, e As EventArgs) Handles Button_Exit.Click
        G_Target_Cancel = True
        Me.Close()
        Me.Dispose()
    End Sub
End Class
