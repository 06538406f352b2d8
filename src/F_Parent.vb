' Runs the main MDI window of the program. At load it reads command-line switches to choose a
' local or remote Firebird database and an optional login code, builds the ADO connection string
' into the shared G_cst, creates the user, database and tables, and writes default settings. It
' then loads the shared master arrays and labels the menus. From the license check and the login
' switch it decides whether the menus stay locked, a login form opens or the operation form opens
' directly. A one-minute timer calls MonEntMailSend to mail group members who have not entered by
' the group's scheduled time, then marks the calendar row as done.
Imports ADODB


Public Class F_Parent

    Private Sub F_Parent_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The class and method names are read from the current stack frame only to prefix trace
        ' log lines.
        Dim stackTrace = New StackTrace(False)
        Dim sClass As String = stackTrace.GetFrame(0).GetMethod().ReflectedType.FullName
        Dim sFunc As String = stackTrace.GetFrame(0).GetMethod().Name
        Try

            'Admin用コマンドラインパラメタ
            Dim buf() As String

            ToolStripStatusLabel1.Text = " LogFile=" & AppDomain.CurrentDomain.BaseDirectory & "Log"

            'MACアドレス取得
            G_MacAddr = GetMac()
            G_Client_Mode = False
            G_LoginPass_Mode = False
            G_CmdHost = ""
            Dim i As Integer

            ' GetCommandLineArgs puts the program path at index 0, so the scan starts at 1. Any
            ' argument containing "/" turns on login pass mode and keeps the argument minus its
            ' first character as the login code. Any argument containing ":" turns on client mode
            ' and becomes the host path. One argument can set both, and a later match overwrites
            ' an earlier one.
            Dim CmdArrys As String() = System.Environment.GetCommandLineArgs()
            If UBound(CmdArrys) > 0 Then
                For i = 1 To UBound(CmdArrys)
                    If Not CmdArrys(i).IndexOf("/") < 0 Then
                        G_LoginPass_Mode = True
                        G_CmdLogin = CmdArrys(i).Substring(1, CmdArrys(i).Length - 1)
                    End If
                    If Not CmdArrys(i).IndexOf(":") < 0 Then
                        G_Client_Mode = True
                        G_CmdHost = CmdArrys(i)
                    End If
                Next
            End If

            If G_CmdHost = "" Then
                'ローカル
                G_cst = "DRIVER=Firebird/InterBase(r) driver; SERVER=localhost; DATABASE=localhost:" & GetExeAppPath() & "\database\BRILADEX.fdb;CHARSET=SJIS_0208;UID=briladex; PWD=DB_PASSWORD;Client=fbclient.dll"
            Else
                ' Split on ":" takes the server name from the text before the first colon, while
                ' the whole argument is passed as DATABASE. For example, "srv1:D:\data\x.fdb"
                ' gives SERVER=srv1 and DATABASE=srv1:D:\data\x.fdb.
                Dim buf2()
                buf2 = Split(G_CmdHost, ":")
                G_cst = "DRIVER=Firebird/InterBase(r) driver; SERVER=" & buf2(0) & "; DATABASE=" & G_CmdHost & ";CHARSET=SJIS_0208;UID=briladex; PWD=DB_PASSWORD;Client=fbclient.dll"
            End If
            ' The password part of the connection string is masked before it reaches the console
            ' or the trace log.
            Console.Write(Replace(G_cst, "PWD=DB_PASSWORD", "PWD=****") & vbCrLf)
            WriteTraceLog(sClass & "." & sFunc & " " & Replace(G_cst, "PWD=DB_PASSWORD", "PWD=****"), Nothing)

            'ユーザー作成
            Create_User()

            'データベース作成
            Create_DataBase()

            'テーブル作成
            Call CreateTable("T_RECORD")
            ' The tables are created after the user and the database and before the default
            ' settings below are written.
            Call CreateTable("T_CONFIG")
            Call CreateTable("T_MEMBER")
            Call CreateTable("T_TARGET")
            Call CreateTable("T_GROUP")
            Call CreateTable("T_GENERATION")
            Call CreateTable("T_AFFILIATION")
            Call CreateTable("T_MESSAGE")
            Call CreateTable("T_MAILTRANSLOG")
            Call CreateTable("T_DISRECORD")
            Call CreateTable("T_CALENDAR")
            Call CreateTable("T_PLACE")

            'デフォルト属性セット
            If SetConfig("PLACE", G_MacAddr, G_MacAddr, "", False) = False Then
                ' A failed write of a required default raises a bare exception, so startup drops
                ' to the Catch, which logs it and shows the first message.
                Throw New System.Exception
            End If

            ' Unlike the other defaults, the result of this write is ignored and a failure does
            ' not stop startup.
            SetConfig("LICENSE", "REGISTKEY", "", "", False)

            If SetConfig("SYSTEM", "USER", "MANAGER", "", False) = False Then
                Throw New System.Exception
            End If

            If SetConfig("OPERATION", "LIMIT_CHECK", "FALSE", "", False) = False Then
                Throw New System.Exception
            End If

            InitialDataGet()

            ' The loaders run in this fixed order. A False from any of them shows the first
            ' message and returns at once, which skips the menu captions, calendar, timer and
            ' login handling below.
            If GetPlace() = False Then
                MsgBox(G_MessageArry(0))
                Exit Sub
            End If

            If GetMember() = False Then
                MsgBox(G_MessageArry(0))
                Exit Sub
            End If

            ' A SetTarget failure is treated as a hard error and goes to the Catch, instead of the
            ' message-and-return path its neighbours use.
            If SetTarget() = False Then
                Throw New System.Exception

            End If

            If GetTarget() = False Then
                MsgBox(G_MessageArry(0))
                Exit Sub
            End If

            If GetGroup() = False Then
                MsgBox(G_MessageArry(0))
                Exit Sub
            End If

            If GetGen() = False Then
                MsgBox(G_MessageArry(0))
                Exit Sub
            End If

            If GetAffiliation() = False Then
                MsgBox(G_MessageArry(0))
                Exit Sub
            End If

            ' G_TitleArry needs at least six entries. A shorter array throws into the Catch below.
            Text = G_SystemArry(0)
            ExitMenu.Text = G_TitleArry(0)
            OperationMenu.Text = G_TitleArry(1)
            ReportMenu.Text = G_TitleArry(2)
            ConfigMenu.Text = G_TitleArry(3)
            HelpMenu.Text = G_TitleArry(4)
            LoginMenu.Text = G_TitleArry(5)

            CreateCalendar()

            ' The timer is armed only when today has non-entry checks, sending is enabled and this
            ' client is the configured sender. At 60 000 ms it ticks once a minute.
            Call GetTodayNonEnt()
            If TodayNonEnt = True Then
                Timer1.Interval = 1000 * 60
                If G_NotEntSend = True And G_NotEntSendClient = G_Client Then
                    Timer1.Start()
                End If
            End If

            ' A negative license result sets every menu to e_NONE, and neither a login form nor an
            ' operation form is opened.
            If Not CheckLicense() >= 0 Then
                'ライセンス認証NG
                MsgBox(G_MessageArry(3))
                Call SetMenuAuth(ManagerLevel.e_NONE, "")
            Else

                If G_LoginPass_Mode Then
                    ' ログインパスコード
                    Call SetMenuAuth(ManagerLevel.e_MANAGER, "MANAGER")
                    WriteTraceLog(sClass & "." & sFunc & " [F_Login_SKIP]ログイン", Nothing)
                    ' Login pass mode first grants manager level and then tries the command-line
                    ' code as a privilege login. The result of that second call decides G_License.
                    If False = SetMenuAuth(ManagerLevel.e_privilege, G_CmdLogin) Then

                        G_License = False
                        WriteTraceLog(sClass & "." & sFunc & " [F_Login_SKIP]入力されたパスワードは登録されていません", Nothing)
                        ' If the second comma-separated field of G_Menu_Setting is "1", the
                        ' operation form opens even though the code was not accepted. A setting
                        ' with no comma raises an index error that reaches the outer Catch.
                        buf = Split(G_Menu_Setting, ",")
                        If buf(1) = "1" Then
                            Dim frm As New F_Operation()
                            frm.MdiParent = Me
                            frm.Show()
                        End If
                    Else
                        G_License = True
                        Try
                            ' For an accepted code, the operation form opens only when
                            ' G_Initial_Function is also set. Any error here, such as a setting
                            ' without a comma, is swallowed by the inner Catch and startup still
                            ' ends normally.
                            buf = Split(G_Menu_Setting, ",")
                            If buf(1) = "1" Then
                                If G_Initial_Function Then
                                    Dim frm As New F_Operation()
                                    frm.MdiParent = Me
                                    frm.Show()
                                End If
                            End If

                        Catch ex As Exception

                        End Try
                    End If

                Else
                    ' 管理者認証
                    Call SetMenuAuth(ManagerLevel.e_MANAGER, "MANAGER")
                    ' Without a login switch, manager level is set and then the login form is
                    ' shown as an MDI child.
                    Dim frm As New F_Login()
                    frm.MdiParent = Me
                    frm.Show()
                End If

            End If
        Catch ex As Exception
            WriteTraceLog(sClass & "." & sFunc & " 起動エラー" & ex.ToString(), Nothing)
            MsgBox(G_MessageArry(0) & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub ExitMenu_Click(sender As Object, e As EventArgs) Handles ExitMenu.Click
        Try
            ' After OK, End stops the process at once without running the usual form closing
            ' events.
            If MsgBox(G_MessageArry(2), vbOKCancel) = vbOK Then
                End
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ConfigMenu_Click(sender As Object, e As EventArgs) Handles ConfigMenu.Click
        ' Every open child is closed before the new form is attached, so the window holds one
        ' child at a time. MdiChildren returns an array, so closing children inside the loop does
        ' not disturb the iteration, and the new form is not yet a child, so it is not closed.
        Dim frm As New F_Config()
        For Each child_form As Form In MdiChildren
            child_form.Close()
        Next
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub HelpMenu_Click(sender As Object, e As EventArgs) Handles HelpMenu.Click
        ' On Unix the help document is handed to xdg-open. Elsewhere the address itself is passed
        ' to Process.Start so the system handler opens it.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", "http://help.example/SafetyManager6/help/help600.pdf")
        Else
            System.Diagnostics.Process.Start("http://help.example/SafetyManager6/help/help600.pdf")
        End If
        Return
    End Sub

    Private Sub OperationMenu_Click(sender As Object, e As EventArgs) Handles OperationMenu.Click
        ' Follows the same single-child rule as the configuration menu.
        Dim frm As New F_Operation()
        For Each child_form As Form In MdiChildren
            child_form.Close()
        Next
        frm.MdiParent = Me
        frm.Show()
        Return
    End Sub

    Private Sub ReportMenu_Click(sender As Object, e As EventArgs) Handles ReportMenu.Click
        Dim frm As New F_Report()
        For Each child_form As Form In MdiChildren
            child_form.Close()
        Next
        frm.MdiParent = Me
        frm.Show()
        Return
    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim stackTrace = New StackTrace(False)
        Dim sClass As String = stackTrace.GetFrame(0).GetMethod().ReflectedType.FullName
        Dim sFunc As String = stackTrace.GetFrame(0).GetMethod().Name

        Dim sql1 As String
        Dim adoCN As Connection = Nothing
        Dim ret As Boolean
        Try

            ' One connection serves all updates of a tick and is closed in Finally, also after an
            ' error.
            adoCN = New ConnectionClass()
            ' The time is taken once, so every calendar update in this tick uses the same date,
            ' even if the loop runs past midnight.
            Dim From_DateTime As DateTime = System.DateTime.Now
            adoCN.Open(G_cst)
            adoCN.CursorLocation = CursorLocationEnum.adUseClient

            Dim i As Integer
            Debug.Print("未入室メール対象in")
            For i = 0 To UBound(wTodayNonEnt) - 1
                ' Times are compared as zero-padded "HHmm" strings, so the text order matches
                ' clock order, e.g. "0930" <= "1005". Send_Flg is set once a mail of the group
                ' has gone out, so a group whose mails all failed is tried again on the next tick.
                If wTodayNonEnt(i).hhmm <= Now.ToString("HHmm") And wTodayNonEnt(i).Send_Flg = False Then
                    Debug.Print("未入室メール対象" & wTodayNonEnt(i).Generation_Code & " " & wTodayNonEnt(i).Group_Id & " " & wTodayNonEnt(i).hhmm & " " & Now.ToString("HH:mm"))
                    ret = MonEntMailSend(wTodayNonEnt(i).Generation_Code, wTodayNonEnt(i).Group_Id)
                    If ret Then
                        wTodayNonEnt(i).Send_Flg = True
                        sql1 = ""
                        ' Quotes in the codes are doubled to keep each literal intact. ymd is
                        ' compared with the short date text of the current culture, so a row
                        ' matches only when its stored text has that same format.
                        sql1 = sql1 & "update t_calendar set Result_FLG = 'TRUE' where GENERATION_CODE='" & Replace(wTodayNonEnt(i).Generation_Code, "'", "''") & "' and group_id ='" & Replace(wTodayNonEnt(i).Group_Id, "'", "''") & "' and ymd ='" & From_DateTime.ToShortDateString() & "'"
                        Console.Write(sql1 & vbCrLf)
                        WriteTraceLog(sClass & "." & sFunc & " " & sql1, Nothing)
                        adoCN.Execute(sql1)
                    End If
                End If
            Next
        Catch ex As Exception
            WriteTraceLog(sClass & "." & sFunc & " [t_calendar]更新エラー" & ex.ToString(), Nothing)
        Finally
            If adoCN IsNot Nothing AndAlso adoCN.State = ObjectStateEnum.adStateOpen Then adoCN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The parameters have no type, so they arrive as Object and are turned into text with
    ''' Convert.ToString before quoting.
    ''' </summary>
    Function MonEntMailSend(Generation_Code, Group_Id) As Boolean
        '従事者一覧から[未入室]者にメール通知
        Dim tmp_sql As String
        Dim stackTrace = New StackTrace(False)
        Dim sClass As String = stackTrace.GetFrame(0).GetMethod().ReflectedType.FullName
        Dim sFunc As String = stackTrace.GetFrame(0).GetMethod().Name
        Dim adoCN As Connection
        Dim adoRS As Recordset
        Dim StructMember(1) As Struct_Member
        Dim r As Integer
        Dim ret As Boolean
        Dim wSent As Boolean = False
        Dim idx As Integer

        Dim From_DateTime As DateTime = Now

        ' The connection object is created before Try so that Finally can always read its State.
        adoCN = New ConnectionClass()

        Try

            adoCN.Open(G_cst)
            ' A client-side cursor makes RecordCount return the real row count, which both the
            ' loop and the return value rely on.
            adoCN.CursorLocation = CursorLocationEnum.adUseClient


            tmp_sql = ""
            tmp_sql = tmp_sql & "Select distinct "
            tmp_sql = tmp_sql & "T_GENERATION.GENERATION_CODE as GENERATION"
            tmp_sql = tmp_sql & ", T_MEMBER.PERSONAL_ID"
            tmp_sql = tmp_sql & " , T_MEMBER.NAME"
            tmp_sql = tmp_sql & " , T_GROUP.GROUP_NAME"
            tmp_sql = tmp_sql & " , T_MEMBER.COMPANY"
            tmp_sql = tmp_sql & " , T_MEMBER.POST"
            tmp_sql = tmp_sql & " , T_MEMBER.CHARGE"
            tmp_sql = tmp_sql & " , cast(max(T_RECORD.RECORD_DATE) as char(10)) as RECORD_DATE"
            tmp_sql = tmp_sql & " , cast(max(T_RECORD.ENTERS_DATE) as char(19)) as ENTERS_DATE"
            tmp_sql = tmp_sql & " , cast(max(T_RECORD.EXIT_DATE) as char(19)) as EXIT_DATE"
            tmp_sql = tmp_sql & " , max(T_TARGET.TARGET_NAME) as TARGET_NAME"
            tmp_sql = tmp_sql & ", '-' as STAMP"
            tmp_sql = tmp_sql & " , T_MEMBER.TOTAL_STAMP "
            tmp_sql = tmp_sql & "FROM "
            tmp_sql = tmp_sql & "T_AFFILIATION "
            tmp_sql = tmp_sql & "INNER JOIN T_GROUP "
            tmp_sql = tmp_sql & "ON T_AFFILIATION.GROUP_ID = T_GROUP.GROUP_ID "
            tmp_sql = tmp_sql & "INNER JOIN T_MEMBER "
            tmp_sql = tmp_sql & "ON T_AFFILIATION.PERSONAL_ID = T_MEMBER.PERSONAL_ID "
            tmp_sql = tmp_sql & "AND T_AFFILIATION.GENERATION_CODE = T_MEMBER.GENERATION_CODE "
            tmp_sql = tmp_sql & "INNER JOIN T_GENERATION "
            tmp_sql = tmp_sql & "ON T_GENERATION.GENERATION_CODE = T_MEMBER.GENERATION_CODE "
            tmp_sql = tmp_sql & "FULL JOIN T_RECORD "
            tmp_sql = tmp_sql & "ON T_MEMBER.GENERATION_CODE = T_RECORD.GENERATION_CODE "
            tmp_sql = tmp_sql & "AND T_MEMBER.PERSONAL_ID = T_RECORD.PERSONAL_ID "
            tmp_sql = tmp_sql & "LEFT JOIN T_TARGET "
            tmp_sql = tmp_sql & "ON T_RECORD.TARGET_CODE = T_TARGET.TARGET_CODE "
            tmp_sql = tmp_sql & "WHERE "
            ' The NOT EXISTS keeps only members who have no record with an entry time and either
            ' no exit time or an exit in the future, that is, members not inside right now. The
            ' remaining filters limit them to the given generation and group.
            tmp_sql = tmp_sql & "NOT EXISTS (SELECT 1 FROM T_RECORD R WHERE R.GENERATION_CODE = T_MEMBER.GENERATION_CODE AND R.PERSONAL_ID = T_MEMBER.PERSONAL_ID AND R.ENTERS_DATE IS NOT NULL AND (R.EXIT_DATE IS NULL OR R.EXIT_DATE >= CURRENT_TIMESTAMP)) and "
            tmp_sql = tmp_sql & "T_MEMBER.GENERATION_CODE = '" & Replace(Convert.ToString(Generation_Code), "'", "''") & "' and "
            tmp_sql = tmp_sql & "t_affiliation.Group_ID = '" & Replace(Convert.ToString(Group_Id), "'", "''") & "' "
            tmp_sql = tmp_sql & " GROUP BY "
            tmp_sql = tmp_sql & "T_GENERATION.GENERATION_CODE "
            tmp_sql = tmp_sql & ", T_GENERATION.GENERATION_NAME"
            tmp_sql = tmp_sql & ", T_MEMBER.PERSONAL_ID"
            tmp_sql = tmp_sql & ", T_MEMBER.NAME"
            tmp_sql = tmp_sql & " , T_GROUP.GROUP_NAME"
            tmp_sql = tmp_sql & ", T_MEMBER.COMPANY"
            tmp_sql = tmp_sql & ", T_MEMBER.POST"
            tmp_sql = tmp_sql & ", T_MEMBER.CHARGE"
            tmp_sql = tmp_sql & " , '-'"
            tmp_sql = tmp_sql & ", T_MEMBER.TOTAL_STAMP "
            Console.Write(tmp_sql & vbCrLf)
            WriteTraceLog(sClass & "." & sFunc & " " & tmp_sql, Nothing)

            adoRS = adoCN.Execute(tmp_sql)

            For r = 0 To adoRS.RecordCount - 1
                ' SearchMember's result is treated as one-based, so idx - 1 picks the array slot.
                ' A result of 0 would give index -1, which throws into the Catch.
                idx = SearchMember(adoRS.Fields("GENERATION").Value.ToString(), adoRS.Fields("PERSONAL_ID").Value.ToString())
                StructMember(0) = G_MemberArray(idx - 1)
                ' Only slot 0 of StructMember is filled and it is reused for each row. The start
                ' time of the call is passed as date and time text in yyyy/MM/dd and HH:mm:ss
                ' format.
                ret = Mail_Send(StructMember, "", "", "", From_DateTime.ToString("yyyy/MM/dd"), From_DateTime.ToString("HH:mm:ss"), 0, 0, "", "2")
                ' A failed mail does not stop the loop. Once one mail has gone out the result is
                ' True, so the caller flags the group and nobody is mailed twice; only when every
                ' mail failed is the group tried again on the next tick.
                If ret = True Then
                    wSent = True
                End If
                adoRS.MoveNext()
            Next
            ' No rows counts as success, so the group is flagged and not queried again. For
            ' example, 3 rows where only the second mail goes out return True, and 3 rows whose
            ' mails all fail return False.
            Return wSent Or adoRS.RecordCount = 0
        Catch ex As Exception
            ' Any error returns False, so the timer retries the group on the next minute, and this
            ' message box appears again on each failing tick.
            MonEntMailSend = False
            MsgBox(G_MessageArry(22))
            WriteTraceLog(sClass & "." & sFunc & " 自動未入室者メール通知エラー " & ex.ToString(), Nothing)
        Finally
            If adoCN.State = ObjectStateEnum.adStateOpen Then adoCN.Close()
        End Try

    End Function

    Private Sub MenuStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip.ItemClicked

    End Sub

    Private Sub StatusStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles StatusStrip.ItemClicked

    End Sub

    Private Sub LoginMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginMenu.Click

        ' Reopens the login form as the only child, like the other menu handlers.
        Dim frm As New F_Login()

        For Each child_form As Form In MdiChildren
            child_form.Close()
        Next
        frm.MdiParent = Me
        frm.Show()


    End Sub

End Class
