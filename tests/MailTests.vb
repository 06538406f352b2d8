Imports System.Reflection

''' <summary>Mail_Send through MailSender, and F_Parent's not-entered mail.</summary>
Public Class MailTests
    Implements IDisposable

    ''' <summary>
    ''' The listener's port is written into MAIL SMTPPORT, and Reload copies the config into the
    ''' globals Mail_Send uses.
    ''' </summary>
    Private ReadOnly smtp As New SmtpListener

    Public Sub New()
        LoadedDatabase("mail")
        AddRoster()
        SetConfig("MAIL", "SMTPSERVER", "127.0.0.1", "")
        SetConfig("MAIL", "SMTPPORT", smtp.Port.ToString(), "")
        SetConfig("MAIL", "MAILADDRESS", "office@example.com", "")
        Reload()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        smtp.Dispose()
    End Sub

    <Fact>
    Public Sub OneMemberGetsGroupTemplateFilled()
        ' Every member array passed to Mail_Send ends with Nothing. An empty subject and body make
        ' it fill the group template for "O" (exit) with the date, time, 95 minutes and 6 points
        ' given.
        Assert.True(Mail_Send({Member("M001"), Nothing}, "", "", "O", "2026/12/15", "17:30:00", 95, 6))
        Dim m As SmtpListener.Message = smtp.Messages.Single()
        Assert.Equal({"yamada@example.com"}, m.Recipients.ToArray())
        Dim text As String = m.Text()
        Assert.Contains("Subject: 山田 太郎 さん退室", text)
        Assert.Contains("2026/12/15 17:30:00 退室しました 滞在95分 6点", text)
        Assert.DoesNotContain("入室しました", text)
        ' Only the headers, up to the first blank line, are searched: the address must travel as a
        ' blind copy, so it appears in the envelope and never in a header.
        Assert.DoesNotContain("yamada@example.com", text.Substring(0, text.IndexOf(vbCrLf & vbCrLf)))
        ' The log keeps the bcc list as built, with its trailing comma; MailSender skips the empty
        ' piece this leaves.
        Assert.Equal(1, Count("select count(*) from T_MAILTRANSLOG where bcc = 'yamada@example.com,'"))
    End Sub

    <Fact>
    Public Sub SeveralMembersGetOneMessageAsBlindCopies()
        ' Two members get one message with both addresses as recipients. An explicit subject is
        ' sent as given, so {NAME} stays unreplaced.
        Assert.True(Mail_Send({Member("M001"), Member("M002"), Nothing}, "お知らせ {NAME}", "本日は点検日です"))
        Dim m As SmtpListener.Message = smtp.Messages.Single()
        Assert.Equal({"yamada@example.com", "sato@example.com"}, m.Recipients.ToArray())
        Assert.Contains("Subject: お知らせ {NAME}", m.Text())
    End Sub

    <Fact>
    Public Sub RefusedConnectionsAnswerFalse()
        ' Nothing listens on port 1, so POP before SMTP fails. Mail_Send then answers False and
        ' the SMTP listener gets no message.
        Settings("MAIL", "POPBEFORESMTP", "True", "POPSERVER", "127.0.0.1", "POPPORT", "1")
        Assert.False(Mail_Send({Member("M001"), Nothing}, "件名", "本文"))
        Assert.Empty(smtp.Messages)
        Settings("MAIL", "POPBEFORESMTP", "False")
        ' With POP off and the listener disposed, the SMTP connection is refused. Neither failure
        ' writes to T_MAILTRANSLOG.
        smtp.Dispose()
        Assert.False(Mail_Send({Member("M001"), Nothing}, "件名", "本文"))
        Assert.Equal(0, Count("select count(*) from T_MAILTRANSLOG"))
    End Sub

    <Fact>
    Public Sub TimerMailsNotEnteredMembersOfDueRowAndMarksIt()
        ' M002 has an open visit today and a closed one yesterday, while M001 has no visit today.
        Exec("insert into t_record (Generation_Code, Personal_ID, Record_Date, Enters_Date, Exit_Date, Stamp) values ('G1', 'M002', '" & Now.ToString("yyyy/MM/dd") & "', '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "', null, 0)")
        Exec("insert into t_record (Generation_Code, Personal_ID, Record_Date, Enters_Date, Exit_Date, Stamp) values ('G1', 'M002', '" & Now.AddDays(-1).ToString("yyyy/MM/dd") & "', '" & Now.AddDays(-1).ToString("yyyy/MM/dd HH:mm:ss") & "', '" & Now.AddDays(-1).AddHours(1).ToString("yyyy/MM/dd HH:mm:ss") & "', 0)")
        ' M003's address is malformed; the single message checked below goes only to yamada.
        AddMember("M003", "鈴木 一郎", "suzuki@@example.com")
        Reload()
        Assert.True(CreateCalendar())
        ' Today's calendar row is set to send, and hhmm '0000' makes it due at any time of day.
        Exec("update t_calendar set send_flg = 'TRUE', hhmm = '0000' where ymd = '" & Now.ToString("yyyy/MM/dd") & "'")
        GetTodayNonEnt()
        Assert.True(TodayNonEnt)
        Dim f As F_Parent = SafetyManager6.My.MyProject.Forms.F_Parent
        ' Timer1_Tick is private and is run once through reflection on the default F_Parent
        ' instance.
        GetType(F_Parent).GetMethod("Timer1_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
        FirebirdSql.Data.FirebirdClient.FbConnection.ClearAllPools()
        ' After the pools are cleared, no user attachment other than this query's may remain, so
        ' the tick must close every connection it opened.
        Assert.Equal(0, Count("select count(*) from MON$ATTACHMENTS where MON$ATTACHMENT_ID <> CURRENT_CONNECTION and MON$SYSTEM_FLAG = 0"))
        Dim m As SmtpListener.Message = smtp.Messages.Single()
        Assert.Equal({"yamada@example.com"}, m.Recipients.ToArray())
        Assert.Contains("山田 太郎 さんは本日まだ入室していません", m.Text())
        Assert.Equal("TRUE", Scalar("Result_flg as v from t_calendar where generation_code = 'G1' and ymd = '" & Now.ToString("yyyy/MM/dd") & "'"))
        ' Both the calendar row in the database and the in-memory wTodayNonEnt entry for G1 are
        ' marked as sent.
        Assert.True(wTodayNonEnt.Single(Function(t) t.Generation_Code = "G1").Send_Flg)
        Assert.Equal(1, Count("select count(*) from T_MAILTRANSLOG"))
    End Sub
End Class
