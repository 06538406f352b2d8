''' <summary>
''' Collects five memo texts, taking their labels from G_LabelArry and disabling any box whose
''' matching G_TargetMemoN_Flg says so. Registering copies the boxes' text into the G_TargetMemo1 to
''' G_TargetMemo5 globals. Closing is refused while any enabled box is empty. KeyPreview lets the
''' form see Enter before the focused control does.
''' </summary>
Public Class F_TargetSub

    Private Sub F_TargetSub_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ButtonRegist.Text = G_LabelArry(430)                    '登録ボタン

        Label_Memo1.Text = G_LabelArry(418)                     '備考1
        Label_Memo2.Text = G_LabelArry(419)                     '備考2
        Label_Memo3.Text = G_LabelArry(420)                     '備考3
        Label_Memo4.Text = G_LabelArry(421)                     '安全指導
        Label_Memo5.Text = G_LabelArry(422)                     '状況詳細
        ' The flags are compared as strings, so only the exact text "False" disables a box; any
        ' other value, including empty, leaves it enabled.
        If G_TargetMemo1_Flg = "False" Then TextBox_Memo1.Enabled = False
        If G_TargetMemo2_Flg = "False" Then TextBox_Memo2.Enabled = False
        If G_TargetMemo3_Flg = "False" Then TextBox_Memo3.Enabled = False
        If G_TargetMemo4_Flg = "False" Then TextBox_Memo4.Enabled = False
        If G_TargetMemo5_Flg = "False" Then TextBox_Memo5.Enabled = False
        KeyPreview = True
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
    End Sub

    ''' <summary>
    ''' All five boxes are copied, disabled ones included, and the form stays open afterwards.
    ''' </summary>
    Private Sub ButtonRegist_Click(sender As Object, e As EventArgs) Handles ButtonRegist.Click
        G_TargetMemo1 = TextBox_Memo1.Text
        G_TargetMemo2 = TextBox_Memo2.Text
        G_TargetMemo3 = TextBox_Memo3.Text
        G_TargetMemo4 = TextBox_Memo4.Text
        G_TargetMemo5 = TextBox_Memo5.Text
    End Sub

    Private Sub F_TargetSub_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Each check sets Cancel on its own and none clears it, so a single enabled empty box
        ' keeps the form open, while disabled boxes never block closing.
        If TextBox_Memo1.Enabled = True And TextBox_Memo1.Text = "" Then
            e.Cancel = True                                     'DialogResult.Cancel相当
        End If
        If TextBox_Memo2.Enabled = True And TextBox_Memo2.Text = "" Then
            e.Cancel = True                                     'DialogResult.Cancel相当
        End If
        If TextBox_Memo3.Enabled = True And TextBox_Memo3.Text = "" Then
            e.Cancel = True                                     'DialogResult.Cancel相当
        End If
        If TextBox_Memo4.Enabled = True And TextBox_Memo4.Text = "" Then
            e.Cancel = True                                     'DialogResult.Cancel相当
        End If
        If TextBox_Memo5.Enabled = True And TextBox_Memo5.Text = "" Then
            e.Cancel = True                                     'DialogResult.Cancel相当
        End If

    End Sub

    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Ctrl+Enter does nothing here.
            If e.Control Then
            Else
                ' Plain Enter moves forward and Shift+Enter moves backward through tab stops,
                ' including nested controls and wrapping at the ends.
                Me.SelectNextControl(ActiveControl, Not e.Shift, True, True, True)
            End If
        End If
    End Sub

End Class
