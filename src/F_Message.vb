' Shows a personal message and marks it as read in T_MESSAGE. Load fills the captions, sender and
' message text from globals. Button_Regist updates READ_DATE for the row matching
' G_PersonalMessageGen and G_PersonalMessageID in one transaction, then closes the form.
Imports ADODB
Imports System.Diagnostics

Public Class F_Message
    Private Sub Button_Regist_Click(sender As Object, e As EventArgs) Handles Button_Regist.Click
        '例外処理用
        Dim st As New StackTrace(False)
        ' Frame 0 is this method itself, so every trace line below is prefixed with this class and
        ' method name.
        Dim wClassName As String = st.GetFrame(0).GetMethod().ReflectedType.FullName
        Dim wMethodName As String = st.GetFrame(0).GetMethod().Name

        'ＤＢ接続
        Dim CN As New ADODB.Connection
        Try
            CN.Open(G_cst)
            CN.CursorLocation = CursorLocationEnum.adUseClient
            ' The update is committed only after Execute succeeds; any error rolls it back in the
            ' Catch.
            CN.BeginTrans()

            Dim Sql As String = ""

            Sql = Sql + "update T_MESSAGE  set READ_DATE = 'now' where "
            ' Single quotes are doubled so each value stays inside its SQL string literal.
            Sql = Sql + "Generation_Code='" + Replace(G_PersonalMessageGen, "'", "''") + "' and "
            Sql = Sql + "Personal_ID='" + Replace(G_PersonalMessageID, "'", "''") + "' "
            Console.Write(Sql + vbCrLf)
            TraceLog.WriteTraceLog(wClassName & "." & wMethodName & " " & Sql, Nothing)
            CN.Execute(Sql)
            '更新確定
            CN.CommitTrans()

            '終了処理
            CN.Close()
        Catch ex As Exception
            ' ロールバック
            RollbackAndClose(CN)
            Call TraceLog.WriteTraceLog(wClassName & "." & wMethodName & " " & "個人宛メッセージ更新エラー" & ex.ToString(), Nothing)
            ' On failure the form stays open and the message stays unread, so the user can press
            ' the button again.
            Exit Sub
        End Try

        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub F_Message_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'ラベルメッセージ
        Label_Message.Text = G_LabelArry(300)
        Button_Regist.Text = G_LabelArry(301)

        '送信者
        TextBox_Name.Text = G_PersonalMessageName
        'メッセージ
        TextBox_Message.Text = G_PersonalMessage
        TextBox_Message.Font = New Font("MS UI Gothic", G_PersonalMessageFontSize)

    End Sub
End Class
