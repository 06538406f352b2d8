''' <summary>The dialogs of F_Operation's registration, each answered as a person would.</summary>
Public Class OperationDialogTests
    Implements IDisposable

    ''' <summary>
    ''' f is not ReadOnly because TargetButtonAndMemosGoToTheEntry closes it and replaces it with a
    ''' new form.
    ''' </summary>
    Private f As New F_Operation
    Private ReadOnly smtp As New SmtpListener

    Public Sub New()
        LoadedDatabase("dialogs")
        AddRoster()
        ' Settings takes key1 and then key2/value pairs.
        Settings("MAIL", "SMTPSERVER", "127.0.0.1", "SMTPPORT", smtp.Port.ToString(), "MAILADDRESS", "office@example.com")
        Settings("OPERATION", "DIS_ENTERS_MESSAGE", "中止を記録しました", "DIS_EXIT_MESSAGE", "{NAME}さん 退室", "MAX_CAPA_MESSAGE", "満員です")
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        smtp.Dispose()
    End Sub

    Private Function Visits(ByVal condition As String) As Integer
        Return Count("select count(*) from T_RECORD where " & condition)
    End Function

    <Fact>
    Public Sub FullRoomShowsNoticeAndRefusesEntry()
        ' Capacity 1, refusal when full, a notice window and a 1-second auto-close, so the second
        ' entry below hits the limit.
        Settings("OPERATION", "MAX_CAPA", "1", "MAX_CAPA_REFUSED", "True", "MAX_CAPA_WINDOW", "True", "MAX_CAPA_CLOSE_SEC", "1")
        f.Regist("M001")
        Dim notice As String = Nothing
        ' Each WhenShown is set up before the call that opens the dialog, and its action reads or
        ' answers that dialog.
        WhenShown(Of F_MaxCapa)(Sub(d) notice = d.TextBox_Information.Text)
        f.Regist("M002")
        Assert.Equal("満員です", notice)
        Assert.Equal("満員です", f.Label_Result.Text)
        ' The refused member gets the MAX_CAPA_MESSAGE text in the notice and on the label, and no
        ' visit is written.
        Assert.Equal(0, Visits("Personal_ID = 'M002'"))
    End Sub

    <Fact>
    Public Sub TimeLimitAddsStayAndShowsNoticeAtExitAndNextEntry()
        Settings("OPERATION", "LIMIT_CHECK", "TRUE")
        ' 590 minutes already used plus the 30-minute stay below is 620. The checks show
        ' ruiseki_time stops at 600, and the 20 minutes over go to chouka_time.
        Exec("update T_MEMBER set ruiseki_time = 590 where Personal_ID = 'M001'")
        f.Regist("M001")
        Exec("update T_RECORD set Enters_Date = dateadd(-30 minute to Enters_Date)")
        Dim mode As Integer = 0
        Dim closedWithoutPassword As Boolean = True
        ' The dialog's password is set to "pw". Close is tried first and must leave the dialog
        ' open, and only the right password then ends it.
        G_MessageArry(34) = "pw"
        WhenShown(Of F_LimitTime)(Sub(d)
                                      mode = G_Limit_Mode
                                      d.Close()
                                      closedWithoutPassword = d.IsDisposed OrElse Not d.Visible
                                      d.TextBox2.Text = "pw"
                                      d.Button_Regist.PerformClick()
                                  End Sub)
        f.Regist("M001")
        ' The exit dialog runs in mode 2 and the dialog at the next entry in mode 1.
        Assert.Equal(2, mode)
        Assert.False(closedWithoutPassword)
        Assert.Equal("600", Scalar("cast(ruiseki_time as integer) as v from T_MEMBER where Personal_ID = 'M001'"))
        Assert.Equal("20", Scalar("cast(chouka_time as integer) as v from T_MEMBER where Personal_ID = 'M001'"))
        WhenShown(Of F_LimitTime)(Sub(d)
                                      mode = G_Limit_Mode
                                      d.Button_Regist.PerformClick()
                                  End Sub)
        f.Regist("M001")
        Assert.Equal(1, mode)
    End Sub

    <Fact>
    Public Sub StopRecordCancelLeavesVisitOpenAndCodesEndIt()
        ' With the stop mode and its buttons on, a second registration of someone already inside
        ' asks through F_DisRecord.
        Settings("OPERATION", "DIS_ENTERS_MODE", "True", "DIS_ENTERS_MODE_BUTTON", "True")
        f.Regist("M001")
        f.Regist("M002")
        WhenShown(Of F_DisRecord)(Sub(d) d.Button_Cancel.PerformClick())
        f.Regist("M001")
        ' Cancel records nothing, so both M001 and M002 stay inside.
        Assert.Equal(2, Visits("Exit_Date is null"))
        ' The stop button writes a T_DISRECORD row with an exit date and shows DIS_ENTERS_MESSAGE.
        WhenShown(Of F_DisRecord)(Sub(d) d.Button_DisRecord.PerformClick())
        f.Regist("M001")
        Assert.Equal("中止を記録しました", f.Label_Result.Text)
        Assert.Equal(1, Count("select count(*) from T_DISRECORD where Personal_ID = 'M001' and Exit_Date is not null"))
        WhenShown(Of F_DisRecord)(Sub(d) d.Button_Exit.PerformClick())
        f.Regist("M002")
        Assert.Equal("佐藤 花子 さん 退室", f.Label_Result.Text)
        ' Once M002 has left through the exit button, no visit is open, so the stop also closed
        ' M001's visit and the exit added no stop row.
        Assert.Equal(0, Visits("Exit_Date is null"))
        Assert.Equal(1, Count("select count(*) from T_DISRECORD"))
        ' Without buttons the dialog asks for a code. After 003, the nested handler answers the
        ' dialog a second time with 002, and in the end M002 has just one T_DISRECORD row.
        Settings("OPERATION", "DIS_ENTERS_MODE_BUTTON", "False")
        f.Regist("M002")
        WhenShown(Of F_DisRecord)(Sub(d)
                                      d.TextBox_Code.Text = "003"
                                      d.Button_Regist.PerformClick()
                                      WhenShown(Of F_DisRecord)(Sub(stillOpen)
                                                                    stillOpen.TextBox_Code.Text = "002"
                                                                    stillOpen.Button_Regist.PerformClick()
                                                                End Sub)
                                  End Sub)
        f.Regist("M002")
        Assert.Equal(1, Count("select count(*) from T_DISRECORD where Personal_ID = 'M002'"))
    End Sub

    <Fact>
    Public Sub PersonalMessageShowsAtEntryAndIsMarkedRead()
        ' An unread personal message for M001 is shown at entry with the member's name, and
        ' confirming it sets Read_Date.
        Exec("insert into T_MESSAGE (Generation_Code, Personal_ID, Message, FontSize, Regist_Date) values ('G1', 'M001', '安全講習を受けてください', 14, current_timestamp)")
        Dim shown As String = Nothing
        WhenShown(Of F_Message)(Sub(d)
                                    shown = d.TextBox_Name.Text & ":" & d.TextBox_Message.Text
                                    d.Button_Regist.PerformClick()
                                End Sub)
        f.Regist("M001")
        Assert.Equal("山田 太郎:安全講習を受けてください", shown)
        Assert.Equal(1, Count("select count(*) from T_MESSAGE where Read_Date is not null"))
    End Sub

    <Fact>
    Public Sub UnreachableDatabaseIsLoggedAndAnswered()
        G_PersonalMessageFontSize = 12
        Dim message As New F_Message
        message.Show()
        Dim cst As String = G_cst
        ' G_cst now points at a database file that does not exist. The Finally restores it so
        ' later tests reach the real database.
        UseDatabase(IO.Path.Combine(Root, "none", "BRILADEX.fdb"))
        Try
            message.Button_Regist.PerformClick()
            ' The failed save leaves the dialog open, and GetMember answers False instead of
            ' throwing.
            Assert.True(message.Visible)
            Assert.False(GetMember())
        Finally
            G_cst = cst
            message.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TargetButtonAndMemosGoToTheEntry()
        ' Target 02 gets a name, a colour and Memo1 on, and TARGET_METHOD False selects buttons
        ' instead of code entry.
        Exec("update T_TARGET set Target_Name = '点検', Memo1 = 'True', BG_Color = '255,255,0' where Target_Code = '02'")
        Settings("OPERATION", "TARGET_USE", "True", "TARGET_METHOD", "False")
        ' The form is closed and built again so the new target settings are read when it opens;
        ' Single shows that only target 02 gets a button.
        f.Close()
        f = New F_Operation
        f.Show()
        Dim button As Button = f.Panel_Target.Controls.OfType(Of Button)().Single()
        Assert.Equal("点検", button.Text)
        Assert.Equal(Color.FromArgb(255, 255, 0).ToArgb(), button.BackColor.ToArgb())
        button.PerformClick()
        WhenShown(Of F_TargetSub)(Sub(d)
                                      ' Memo2 stays disabled because only Memo1 is switched on for
                                      ' this target.
                                      Assert.False(d.TextBox_Memo2.Enabled)
                                      d.TextBox_Memo1.Text = "足場"
                                      d.ButtonRegist.PerformClick()
                                  End Sub)
        f.Regist("M001")
        Assert.Equal(1, Visits("Target_Code = '02' and Memo1 = '足場'"))
    End Sub

    <Fact>
    Public Sub TargetCodeCancelledRecordsNoEntry()
        Settings("OPERATION", "TARGET_USE", "True", "TARGET_METHOD", "True")
        ' Leaving the code dialog without a code records no entry. A valid code 05 then records
        ' the visit with that target.
        WhenShown(Of F_TargetSelectCode)(Sub(d) d.Button_Exit.PerformClick())
        f.Regist("M001")
        Assert.Equal(0, Visits("Personal_ID = 'M001'"))
        WhenShown(Of F_TargetSelectCode)(Sub(d)
                                             d.TextBox_Code.Text = "05"
                                             d.Button_Regist.PerformClick()
                                         End Sub)
        f.Regist("M001")
        Assert.Equal(1, Visits("Target_Code = '05'"))
    End Sub

    <Fact>
    Public Sub MailToAllInsideGoesToEveryoneInside()
        ' M003 is registered but never enters, so the mail reaches only the two people inside.
        AddMember("M003", "鈴木 一郎", "suzuki@example.com")
        Reload()
        f.Regist("M001")
        f.Regist("M002")
        WhenShown(Of F_Douji_Mail)(Sub(d)
                                       d.TextBox_Subject.Text = "避難訓練"
                                       d.TextBox_Body.Text = "10時から避難訓練です"
                                       d.Button_Send.PerformClick()
                                   End Sub)
        f.Button_DoujiMail.PerformClick()
        Dim m As SmtpListener.Message = smtp.Messages.Single()
        ' The addresses are sorted by length only to give the comparison a fixed order.
        Assert.Equal({"yamada@example.com", "sato@example.com"}, m.Recipients.OrderByDescending(Function(r) r.Length).ToArray())
        Assert.Contains("10時から避難訓練です", m.Text())
    End Sub
End Class
