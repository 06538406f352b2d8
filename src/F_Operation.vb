''' <summary>
''' 操作画面：メンバーが ID (入力または FeliCa カード) で入室・退室を登録する
''' </summary>
Public Class F_Operation
    'FeliCa 直前のポーリングで読んだ IDm
    Private LastIdm As String = ""

    Private Sub F_Operation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim st As New StackTrace(False)
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        WriteTraceLog(wClassName & "." & wMethodName & " 操作画面")
        Label_ID.Text = G_LabelArry(100)
        Label_CapaTitle.Text = G_LabelArry(101)
        Button_DoujiMail.Text = G_LabelArry(102)
        '常時表示メッセージ
        Label_Message.Text = G_Message
        Label_Message.Font = New Font(Label_Message.Font.FontFamily, CSng(G_Message_FontSize))
        '場所
        If G_PlaceArray(0).Place_Code <> "" Then
            Dim frm As New F_PlaceSelectCode
            frm.ShowDialog(Me)
            Label_Place.Text = G_Place
            G_WorkPlace = Split(G_Place, "|")(0)
        Else
            ' Without place codes, G_Client is both shown and recorded.
            Label_Place.Text = G_Client
            G_WorkPlace = G_Client
        End If
        '対象ボタン
        If G_Target_Use And Not G_Target_Method Then
            ' The loop stops one before UBound, like the other loops over the global arrays, and
            ' never goes past G_MAXTargetNum - 1. For example, with UBound 10 and a maximum of 8,
            ' indices 0 to 7 are used.
            For i As Integer = 0 To Math.Min(UBound(G_TargetArray), G_MAXTargetNum) - 1
                If G_TargetArray(i).Target_Name <> "" Then Panel_Target.Controls.Add(TargetButton(G_TargetArray(i)))
            Next
        End If
        Label_Capa.Font = New Font(Label_Capa.Font.FontFamily, CSng(G_Capa_FontSize), FontStyle.Bold)
        ' ShowCount is not inside a Try block here, so a database error while the form loads is
        ' not caught by this form.
        ShowCount()
        'FeliCa リーダー
        Dim wFeliCa As String = FeliCa_Open()
        ' An empty return from FeliCa_Open starts card polling. Any other text is shown in
        ' Label_FeliCa, and the timer stays off.
        If wFeliCa = "" Then
            Timer_FeliCa.Start()
        Else
            Label_FeliCa.Text = wFeliCa
        End If
        TextBox_ID.Focus()
    End Sub

    Private Sub F_Operation_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The timer is stopped first so that no tick polls the reader after FeliCa_Close.
        Timer_FeliCa.Stop()
        FeliCa_Close()
    End Sub

    Private Sub TextBox_ID_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_ID.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps the Enter key from being processed any further by the text
            ' box.
            e.SuppressKeyPress = True
            Regist(TextBox_ID.Text)
        End If
    End Sub

    Private Sub Timer_FeliCa_Tick(sender As Object, e As EventArgs) Handles Timer_FeliCa.Tick
        'カードが新たにかざされたら、その IDm を入力された ID として登録する
        Dim wIdm As String = FeliCa_Polling()
        ' A card left on the reader returns the same IDm on every tick and is registered only
        ' once. Taking it away gives a poll of "", so presenting it again registers another entry
        ' or exit.
        If wIdm <> "" And wIdm <> LastIdm Then
            LastIdm = wIdm
            Regist(wIdm)
        End If
        ' Every poll result is remembered, including "". This is what makes the re-presentation
        ' described above count as new.
        LastIdm = wIdm
    End Sub

    '******************************************************************
    Sub Regist(ByVal wID As String)
        '　機能：入室・退室の登録
        '　引数：ID (メンバーの Personal_ID または カードの IDm)
        '******************************************************************
        Dim st As New StackTrace(False)
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim cn As New ADODB.Connection
        Dim rs As ADODB.Recordset
        Try
            ' An empty ID does nothing, but the Finally block still clears and refocuses the box.
            If wID = "" Then Exit Sub
            WriteTraceLog(wClassName & "." & wMethodName & " ID=" & wID)
            '本日有効な世代
            Dim wGen As String = ""
            ' The first generation whose start and end dates both parse and include today is used.
            ' The last array slot is never examined.
            For i As Integer = 0 To UBound(G_GenArray) - 1
                If IsDate(G_GenArray(i).Start_Date) And IsDate(G_GenArray(i).End_Date) Then
                    If DateTime.Parse(G_GenArray(i).Start_Date) <= Today And Today <= DateTime.Parse(G_GenArray(i).End_Date) Then
                        wGen = G_GenArray(i).Generation_Code
                        Exit For
                    End If
                End If
            Next
            ' Without a current generation, nothing is recorded and only the message with a white
            ' background is shown.
            If wGen = "" Then
                ShowResult(G_LabelArry(103), "255,255,255", G_Enters_FontSize)
                Exit Sub
            End If
            'メンバー
            Dim wIndex As Integer = SearchMember(wGen, wID)
            Dim wMember As New Struct_Member
            ' SearchMember's result is used as a 1-based index, with 0 meaning not found. With
            ' G_NonMaster, an unknown ID is given a member record whose ID is also used as the
            ' name. wIndex stays 0, and that later disables birthday text, mail and the in-memory
            ' total.
            If wIndex = 0 Then
                If Not G_NonMaster Then
                    ShowResult(G_LabelArry(104), "255,255,255", G_Enters_FontSize)
                    Exit Sub
                End If
                '名簿の無いメンバー
                wMember.Generation_Code = wGen
                wMember.Personal_ID = wID
                wMember.name = wID
            Else
                wMember = G_MemberArray(wIndex - 1)
            End If
            Dim wNow As DateTime = Now
            cn.Open(G_cst)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' One scan toggles the member's state. An open record for today means this scan is an
            ' exit; otherwise it is an entry.
            rs = ExecuteCommand(cn, "select Enters_Date from T_RECORD where Generation_Code = ? and Personal_ID = ? and Record_Date = ? and Exit_Date is null", wGen, wID, Today)
            If rs.EOF Then
                Enters(cn, wMember, wIndex, wNow)
            Else
                Leave(cn, wMember, wIndex, CDate(rs.Fields("Enters_Date").Value), wNow)
            End If
            cn.Close()
            ' The count is refreshed after every successful registration, including refusals and
            ' cancellations inside Enters and Leave.
            ShowCount()
        Catch ex As Exception
            ' RollbackAndClose also covers a transaction that Leave began but could not commit.
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & " 入退室登録エラー" & ex.ToString)
            MsgBox(G_MessageArry(0) & vbCrLf & ex.Message)
        Finally
            ' Finally also runs on the early Exit Sub paths above, so the box is always ready for
            ' the next scan.
            TextBox_ID.Text = ""
            TextBox_ID.Focus()
        End Try
    End Sub

    '入室
    Private Sub Enters(ByVal cn As ADODB.Connection, ByVal wMember As Struct_Member, ByVal wIndex As Integer, ByVal wNow As DateTime)
        '定員
        If CountInside(cn) >= CInt(G_Max_Capa) Then
            ' The check fires when the count is at or above capacity; for example, with a capacity
            ' of 20 and 20 people inside, the next entry triggers it. If refusal is off, the entry
            ' continues past capacity after the optional window.
            If G_Max_Capa_Window Then
                Dim frm As New F_MaxCapa
                frm.ShowDialog(Me)
            End If
            If G_Max_Capa_Refused Then
                ShowResult(G_Max_Capa_Message, G_Dis_BGColor, G_Dis_FontSize)
                Exit Sub
            End If
        End If
        '上限時間
        LimitTime(cn, wMember, wNow, wNow, False)
        '対象
        Dim wTarget As Object = DBNull.Value
        ' LimitTime has already run with start and finish both set to wNow, so its dialog can
        ' appear even if the target selection below is cancelled. The memos are cleared so a
        ' member without a memo dialog does not store the previous member's memos.
        G_TargetMemo1 = "" : G_TargetMemo2 = "" : G_TargetMemo3 = "" : G_TargetMemo4 = "" : G_TargetMemo5 = ""
        If G_Target_Use Then
            If G_Target_Method Then
                Dim frm As New F_TargetSelectCode
                frm.ShowDialog(Me)
                ' Cancelling the dialog, or choosing nothing, abandons the entry without writing a
                ' record.
                If G_Target_Cancel Or G_WorkTarget = "" Then
                    Label_Result.Text = ""
                    Exit Sub
                End If
                G_Targetcode = G_WorkTarget
            End If
            ' In button mode, the code is whatever the last clicked button left in G_Targetcode.
            ' It is not reset after an entry, so it carries over to the next member.
            wTarget = G_Targetcode
            For i As Integer = 0 To UBound(G_TargetArray) - 1
                If G_TargetArray(i).Target_Code = G_Targetcode Then
                    G_TargetMemo1_Flg = G_TargetArray(i).Memo1
                    G_TargetMemo2_Flg = G_TargetArray(i).Memo2
                    G_TargetMemo3_Flg = G_TargetArray(i).Memo3
                    G_TargetMemo4_Flg = G_TargetArray(i).Memo4
                    G_TargetMemo5_Flg = G_TargetArray(i).Memo5
                    ' Any memo flag that is not exactly "False" opens the memo dialog.
                    If G_TargetMemo1_Flg <> "False" Or G_TargetMemo2_Flg <> "False" Or G_TargetMemo3_Flg <> "False" Or G_TargetMemo4_Flg <> "False" Or G_TargetMemo5_Flg <> "False" Then
                        Dim frm As New F_TargetSub
                        frm.ShowDialog(Me)
                    End If
                    Exit For
                End If
            Next
        End If
        ' Record_Date holds only the date part. Leave later uses that value, together with
        ' Enters_Date, to find this row.
        ExecuteCommand(cn, "insert into T_RECORD (Generation_Code, Personal_ID, Record_Date, Enters_Date, Record_Place, Target_Code, Memo1, Memo2, Memo3, Memo4, Memo5) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                       wMember.Generation_Code, wMember.Personal_ID, wNow.Date, wNow, G_WorkPlace, wTarget, G_TargetMemo1, G_TargetMemo2, G_TargetMemo3, G_TargetMemo4, G_TargetMemo5)
        '個人宛メッセージ
        Dim rs As ADODB.Recordset = ExecuteCommand(cn, "select Message, FontSize, Regist_Date from T_MESSAGE where Generation_Code = ? and Personal_ID = ? and Read_Date is null", wMember.Generation_Code, wMember.Personal_ID)
        ' Only the first unread message returned is shown, and it is handed to F_Message through
        ' the G_Personal… globals. An empty FontSize falls back to 12.
        If Not rs.EOF Then
            G_PersonalMessage = rs.Fields("Message").Value.ToString
            G_PersonalMessageFontSize = If(rs.Fields("FontSize").Value.ToString = "", 12, CInt(rs.Fields("FontSize").Value))
            G_PersonalMessageName = wMember.name
            G_PersonalRegDate = rs.Fields("Regist_Date").Value.ToString
            G_PersonalMessageID = wMember.Personal_ID
            G_PersonalMessageGen = wMember.Generation_Code
            Dim frm As New F_Message
            frm.ShowDialog(Me)
        End If
        ' The last argument is -1 for a member not found in the list and 0 otherwise. Leave uses
        ' the same rule.
        Dim wText As String = ReplaceMessage("" & G_Enters_Message, wMember, "I", wNow.ToString("yyyy/MM/dd"), wNow.ToString("HH:mm:ss"), 0, 0, If(wIndex = 0, -1, 0))
        '誕生日
        If G_Birthday_Message_Trans And wMember.Birthday.Month = wNow.Month And wMember.Birthday.Day = wNow.Day And wIndex > 0 Then
            ' The birthday text is added on a new line, and only for members found in the list.
            ' The conditions are joined with And, so all of them are evaluated.
            wText = wText & vbCrLf & ReplaceMessage("" & G_Birthday_Message, wMember, "I", wNow.ToString("yyyy/MM/dd"), wNow.ToString("HH:mm:ss"), 0, 0, 0)
        End If
        ShowResult(wText, G_Enters_BGColor, G_Enters_FontSize)
        Sound(G_Enters_Sound)
        ' Entry mail goes only to members found in the list. It receives a two-element array whose
        ' second slot is Nothing.
        If G_Enters_Mail_Trans And wIndex > 0 Then
            Mail_Send({wMember, Nothing}, "", "", "I", wNow.ToString("yyyy/MM/dd"), wNow.ToString("HH:mm:ss"), 0, 0)
        End If
    End Sub

    '退室
    Private Sub Leave(ByVal cn As ADODB.Connection, ByVal wMember As Struct_Member, ByVal wIndex As Integer, ByVal wEnters As DateTime, ByVal wNow As DateTime)
        '中止記録
        If G_Dis_Enters_Mode Then
            ' An empty G_DisRecord after the dialog abandons the exit. The record stays open, so
            ' the next scan offers the exit again.
            Dim frm As New F_DisRecord
            frm.ShowDialog(Me)
            If G_DisRecord = "" Then
                Label_Result.Text = ""
                Exit Sub
            End If
        End If
        Dim wStay, wStamp As Long
        ' CalcTime fills wStay and wStamp from the entry and exit times, which are passed as
        ' formatted text.
        CalcTime(wEnters.ToString("yyyy/MM/dd HH:mm:ss"), wNow.ToString("yyyy/MM/dd HH:mm:ss"), wStay, wStamp)
        ' The record update, the member's total and the optional T_DISRECORD row are committed
        ' together. If any of them fails, Regist's Catch block rolls them back.
        cn.BeginTrans()
        ' The row is found by the entry time that Regist read. wEnters.Date equals the Record_Date
        ' that Enters stored.
        ExecuteCommand(cn, "update T_RECORD set Exit_Date = ?, Stamp = ? where Generation_Code = ? and Personal_ID = ? and Record_Date = ? and Enters_Date = ?",
                       wNow, wStamp, wMember.Generation_Code, wMember.Personal_ID, wEnters.Date, wEnters)
        ' coalesce lets a NULL total start from 0.
        ExecuteCommand(cn, "update T_MEMBER set Total_Stamp = coalesce(Total_Stamp, 0) + ? where Generation_Code = ? and Personal_ID = ?", wStamp, wMember.Generation_Code, wMember.Personal_ID)
        ' Only the choice "002" adds a T_DISRECORD row, and the same choice selects
        ' G_Dis_Enters_Message below.
        If G_Dis_Enters_Mode And G_DisRecord = "002" Then
            ExecuteCommand(cn, "insert into T_DISRECORD (Generation_Code, Personal_ID, Record_Date, Enters_Date, Exit_Date) values (?, ?, ?, ?, ?)",
                           wMember.Generation_Code, wMember.Personal_ID, wEnters.Date, wEnters, wNow)
        End If
        cn.CommitTrans()
        If wIndex > 0 Then
            ' The in-memory total is updated only after the commit and only for members found in
            ' the list, which keeps G_MemberArray in step with T_MEMBER without a reload.
            G_MemberArray(wIndex - 1).Total_Stamp = G_MemberArray(wIndex - 1).Total_Stamp + wStamp
        End If
        '上限時間
        LimitTime(cn, wMember, wEnters, wNow, True)
        Dim wDate As String = wNow.ToString("yyyy/MM/dd")
        Dim wTime As String = wNow.ToString("HH:mm:ss")
        Dim wMode As Integer = If(wIndex = 0, -1, 0)
        If G_Dis_Enters_Mode Then
            Dim wText As String = "" & If(G_DisRecord = "002", G_Dis_Enters_Message, G_Dis_Exit_Message)
            ShowResult(ReplaceMessage(wText, wMember, "O", wDate, wTime, wStay, wStamp, wMode), G_Dis_BGColor, G_Dis_FontSize)
        Else
            ShowResult(ReplaceMessage("" & G_Exit_Message, wMember, "O", wDate, wTime, wStay, wStamp, wMode), G_Exit_BGColor, G_Exit_FontSize)
        End If
        ' The exit sound plays for both normal and interrupted exits.
        Sound(G_Exit_Sound)
        ' The same G_Enters_Mail_Trans flag that controls entry mail also controls exit mail.
        If G_Enters_Mail_Trans And wIndex > 0 Then
            Mail_Send({wMember, Nothing}, "", "", "O", wDate, wTime, wStay, wStamp)
        End If
    End Sub

    '上限時間 (入室時は到達の確認、退室時は滞在を累積に加える)
    Private Sub LimitTime(ByVal cn As ADODB.Connection, ByVal wMember As Struct_Member, ByVal wStart As DateTime, ByVal wFinish As DateTime, ByVal wExit As Boolean)
        ' The setting must be exactly "TRUE", which is the uppercase form F_Config writes for
        ' LIMIT_CHECK.
        If G_Limit_Check <> "TRUE" Then Exit Sub
        Dim wRuikei, wChouka As Double
        Dim wLimit As Boolean = False
        ' GetRuikeiTime returns the accumulated time, the overrun time and the limit flag through
        ' its arguments.
        GetRuikeiTime(wMember.Generation_Code, wMember.Personal_ID, wStart, wFinish, wRuikei, wChouka, wLimit, wExit)
        If wExit Then
            ' On exit, this update runs after Leave has already committed, so it is not part of
            ' that transaction.
            ExecuteCommand(cn, "update T_MEMBER set ruiseki_time = coalesce(ruiseki_time, 0) + ?, chouka_time = coalesce(chouka_time, 0) + ? where Generation_Code = ? and Personal_ID = ?",
                           wRuikei, wChouka, wMember.Generation_Code, wMember.Personal_ID)
        End If
        If wLimit Then
            ' F_LimitTime reads G_Limit_Mode: 1 on entry and 2 on exit.
            G_Limit_Mode = If(wExit, 2, 1)
            Dim frm As New F_LimitTime
            frm.ShowDialog(Me)
        End If
    End Sub

    '在室人数 (本日の退室していない記録)
    Private Function CountInside(ByVal cn As ADODB.Connection) As Integer
        ' Counts every open record for today, across all generations and places.
        Return CInt(ExecuteCommand(cn, "select count(*) as cnt from T_RECORD where Record_Date = ? and Exit_Date is null", Today).Fields("cnt").Value)
    End Function

    Private Sub ShowCount()
        Dim cn As New ADODB.Connection
        ' Uses its own connection because it is called both from Load and from Regist.
        cn.Open(G_cst)
        cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Label_Capa.Text = CountInside(cn).ToString
        cn.Close()
    End Sub

    '結果表示 (背景色 "R,G,B")
    Private Sub ShowResult(ByVal wText As String, ByVal wColor As String, ByVal wSize As String)
        Label_Result.Text = wText
        Label_Result.BackColor = ToColor(wColor)
        ' wSize is text and must convert with CSng. Font sizes from the configuration pass through
        ' here.
        Label_Result.Font = New Font(Label_Result.Font.FontFamily, CSng(wSize))
    End Sub

    '効果音 (再生できなくても登録は続ける)
    Private Sub Sound(ByVal wFile As String)
        If wFile = "" Then Exit Sub
        Try
            ' Playback failures are only logged, so a missing sound file never undoes a
            ' registration that has already been saved.
            PlaySound(wFile)
        Catch ex As Exception
            WriteTraceLog(Me.GetType.FullName & ".Sound 再生エラー " & wFile & " " & ex.Message)
        End Try
    End Sub

    '対象ボタン
    Private Function TargetButton(ByVal wTarget As Struct_Target) As Button
        Dim wButton As New Button
        wButton.Text = wTarget.Target_Name
        wButton.Tag = wTarget.Target_Code
        ' Every target button gets a fixed size of 150 by 60.
        wButton.Size = New Size(150, 60)
        Dim wStyle As FontStyle = FontStyle.Regular
        ' The font flags are compared with the exact text "True".
        If wTarget.Font_Bold = "True" Then wStyle = wStyle Or FontStyle.Bold
        If wTarget.Font_Italic = "True" Then wStyle = wStyle Or FontStyle.Italic
        ' A non-numeric font size falls back to 9.75.
        wButton.Font = New Font(wTarget.Font_NM, If(IsNumeric(wTarget.Font_SIZE), CSng(wTarget.Font_SIZE), 9.75!), wStyle)
        wButton.ForeColor = ToColor(wTarget.Font_Color)
        wButton.BackColor = ToColor(wTarget.BG_Color)
        AddHandler wButton.Click, AddressOf TargetButton_Click
        Return wButton
    End Function

    Private Sub TargetButton_Click(sender As Object, e As EventArgs)
        ' The button's Tag holds the target code. The chosen button is drawn flat and the others
        ' standard, as a visible selection. Focus returns to the ID box so the next scan or typed
        ' ID lands there.
        G_Targetcode = CType(sender, Button).Tag.ToString
        For Each wButton As Button In Panel_Target.Controls
            wButton.FlatStyle = If(wButton Is sender, FlatStyle.Flat, FlatStyle.Standard)
        Next
        TextBox_ID.Focus()
    End Sub

    '在室者へ一斉メール
    Private Sub Button_DoujiMail_Click(sender As Object, e As EventArgs) Handles Button_DoujiMail.Click
        Dim st As New StackTrace(False)
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        ' The flag is reset before the dialog opens, so only a confirmation made in this dialog
        ' sends mail.
        G_DoujiMail = False
        Dim frm As New F_Douji_Mail
        frm.ShowDialog(Me)
        If Not G_DoujiMail Then Exit Sub
        Dim cn As New ADODB.Connection
        Try
            cn.Open(G_cst)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' distinct removes repeated pairs, so a member with several open records for today is
            ' mailed once.
            Dim rs As ADODB.Recordset = ExecuteCommand(cn, "select distinct Generation_Code, Personal_ID from T_RECORD where Record_Date = ? and Exit_Date is null", Today)
            ' The array starts with one empty slot. Each member found fills the last slot and then
            ' grows the array by one, so it always ends with an unfilled element. For example, two
            ' members give a length of 3.
            Dim wMembers(0) As Struct_Member
            For r As Integer = 0 To rs.RecordCount - 1
                Dim wIndex As Integer = SearchMember(rs.Fields("Generation_Code").Value.ToString, rs.Fields("Personal_ID").Value.ToString)
                If wIndex > 0 Then
                    wMembers(UBound(wMembers)) = G_MemberArray(wIndex - 1)
                    ReDim Preserve wMembers(UBound(wMembers) + 1)
                End If
                rs.MoveNext()
            Next
            cn.Close()
            ' Mail is sent after the connection is closed. A False result shows message 24.
            If Not Mail_Send(wMembers, G_DoujiMailSubject, G_DoujiMailBody) Then MsgBox(G_MessageArry(24))
        Catch ex As Exception
            If cn.State = ADODB.ObjectStateEnum.adStateOpen Then cn.Close()
            WriteTraceLog(wClassName & "." & wMethodName & " 一斉メールエラー" & ex.ToString)
            MsgBox(G_MessageArry(0) & vbCrLf & ex.Message)
        End Try
        TextBox_ID.Focus()
    End Sub
End Class
