''' <summary>
''' Shows G_Max_Capa_Message as a notice that closes itself. Load sets the text and font size,
''' paints the box and the form in the RGB colour read from G_Dis_BGColor, and starts Timer1, whose
''' first tick closes the form.
''' </summary>
Public Class F_MaxCapa
    Private Sub F_MaxCapa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'サイズ設定
        TextBox_Information.Text = G_Max_Capa_Message
        TextBox_Information.Font = New Font("MS UI Gothic", G_Capa_FontSize)

        '背景色
        Dim StrX() As String
        StrX = Microsoft.VisualBasic.Split(G_Dis_BGColor + ",", ",")
        TextBox_Information.BackColor = Color.FromArgb(Integer.Parse(StrX(0)), Integer.Parse(StrX(1)), Integer.Parse(StrX(2)))
        Me.BackColor = Color.FromArgb(Integer.Parse(StrX(0)), Integer.Parse(StrX(1)), Integer.Parse(StrX(2)))

        'タイマ
        Timer1.Interval = Integer.Parse(G_Max_Capa_Close_Sec) * 1000
        Timer1.Start()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub


    Private Sub TextBox_Information_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Information.TextChanged

    End Sub
End Class
