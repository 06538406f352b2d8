''' <summary>
''' Lists places from G_PlaceArray as "code|name" items in a combo box; on exit, stores the selected
''' item's text in G_Place, copies it onto a new F_Operation's place label, then closes.
''' </summary>
Public Class F_PlaceSelectCode

    Private Sub F_PlaceSelectCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Button_Exit.Text = G_LabelArry(295) '終了

        '選択肢の設定
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("----|" & G_Client)
        For i As Integer = 0 To UBound(G_PlaceArray) - 1
            ComboBox1.Items.Add(G_PlaceArray(i).Place_Code & "|" & G_PlaceArray(i).Place_Name)
        Next

        '標準設定ログイン場所を設定　上から初期2つは用意する機能ではないため
        ComboBox1.SelectedIndex = 1
    End Sub

    Private Sub Button_Exit_Click(sender As Object, e As EventArgs) Handles Button_Exit.Click

        ' SelectedItem is the whole "code|name" string, not just the code.
        G_Place = ComboBox1.SelectedItem         '場所をセット
        Dim frm1 As F_Operation = New F_Operation '操作メニュー
        frm1.Label_Place.Text = G_Place
        Me.Close()
        Me.Dispose()
    End Sub


End Class
