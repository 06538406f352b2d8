Module Common
    ''' <summary>
    ''' Holds the sound most recently started by PlaySound, so that the next PlaySound or a
    ''' StopSound call can stop and dispose it; it is Nothing whenever no player is active.
    ''' </summary>
    Private player As System.Media.SoundPlayer = Nothing
    '******************************************************************
    Function SetMenuAuth(ByVal Mode As Integer, Optional Passwd As String = "") As Boolean
        '　機能：権限設定
        '　引数：Mode=0:初期化状態 Mode=1:運用モード Mode=2:システムメニュー表示中
        '　　　：Mode=3:運用モード中の設定呼出し　Mode=4:初回起動
        '　戻値：True:成功
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        ' Modes 0 and 4 both apply SetMenu(2), mode 1 applies SetMenu(1) and mode 3 applies
        ' SetMenu(3); none of these assign the result, so they return False. Only mode 2 checks
        ' the password against the database and can return True, and any other Mode value changes
        ' nothing and returns False.
        Select Case Mode
            Case 0 '初期状態
                WriteTraceLog(wClassName & "." & wMethodName & " Mode=0")
                SetMenu(2)
            Case 1 '運用
                WriteTraceLog(wClassName & "." & wMethodName & " Mode=1")
                SetMenu(1)
            Case 2 'システムメニュー表示中
                WriteTraceLog(wClassName & "." & wMethodName & " Mode=2")
                ' The connection and recordset serve only the password check in this branch; any
                ' failure inside the Try lands in the Catch below, which undoes the transaction
                ' and closes the connection.
                Dim cn As New ADODB.Connection
                Dim rs As New ADODB.Recordset
                Try 'データベース接続
                    ' User and password are passed as empty strings, so everything needed to log
                    ' on to the database must be in the connection string G_cst.
                    cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
                    ' A client-side cursor makes RecordCount report the actual number of fetched
                    ' rows, which the match test below depends on; a server-side forward-only
                    ' cursor can report -1 instead.
                    cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                    ' The read is wrapped in a transaction so that success ends in CommitTrans and
                    ' any exception ends in RollbackAndClose, the same shape the other database
                    ' routines here follow.
                    cn.BeginTrans()
                    WriteTraceLog(wClassName & "." & wMethodName & " パスワードチェック")
                    Dim wSQL As String = ""
                    ' Single quotes in the typed password are doubled before it is placed inside
                    ' the SQL literal, so input a'b becomes 'a''b' and stays one string value; a
                    ' row matches only when Value1 equals the typed text exactly.
                    wSQL = wSQL & "select * from t_Config where Key1 = 'SYSTEM' and Key2 = 'USER' and Value1 = '" & Replace(Passwd, "'", "''") & "'"
                    ' A copy of the statement with the value replaced by asterisks is what goes to
                    ' the console and the trace log, so the typed password reaches neither.
                    Dim wLogSQL As String = "select * from t_Config where Key1 = 'SYSTEM' and Key2 = 'USER' and Value1 = '****'"
                    Console.Write(wLogSQL & vbCrLf)
                    WriteTraceLog(wClassName & "." & wMethodName & " " & wLogSQL)
                    rs = cn.Execute(wSQL)
                    ' The result starts as False and only a matching row below turns it True.
                    SetMenuAuth = False
                    ' Calls this function again with ManagerLevel.e_MANAGER as Mode, so the menu
                    ' layout of whichever branch that value selects is applied before the query
                    ' result is examined; a match then replaces it with the mode 1 layout.
                    SetMenuAuth(ManagerLevel.e_MANAGER) '入力回数制限なし
                    ' RecordCount counts the SYSTEM/USER rows whose Value1 equals the input; any
                    ' count above zero is treated as a correct password.
                    If rs.RecordCount > 0 Then
                        'パスワード一致
                        WriteTraceLog(wClassName & "." & wMethodName & "パスワードOK")
                        ' Mode 1 enables all six menus of F_Parent, replacing the layout applied
                        ' just before the test.
                        SetMenuAuth(1)
                        SetMenuAuth = True
                    End If
                    ' The transaction is committed and the connection closed before returning, on
                    ' both the match and the no-match path.
                    cn.CommitTrans()
                    cn.Close()
                    Return SetMenuAuth
                Catch ex As Exception
                    ' On any exception the open transaction is rolled back and the connection
                    ' closed, the menus get the same e_MANAGER layout as on a normal check, and
                    ' the user sees message 0 of G_MessageArry followed by the exception text.
                    RollbackAndClose(cn)
                    SetMenuAuth(ManagerLevel.e_MANAGER)
                    WriteTraceLog(wClassName & "." & wMethodName & ex.ToString)
                    MsgBox(G_MessageArry(0) & vbCrLf & ex.ToString)
                    Exit Function
                End Try
            Case 3 '運用モード中の設定メニュー表示
                WriteTraceLog(wClassName & "." & wMethodName & "Mode=3")
                SetMenu(3)
            Case 4 '初回起動
                WriteTraceLog(wClassName & "." & wMethodName & "Mode=4")
                SetMenu(2)
        End Select
    End Function
    '******************************************************************
    Sub SetMenu(ByVal wmode As Integer)
        '　機能：メニューの権限付与
        '　引数：メニュー設定順
        '　戻値：
        '******************************************************************
        Dim wAuth() As String = Split(G_Menu_Setting, ",")
        ' wAuth is split from G_Menu_Setting, which InitialDataGet loads from the ini file; only
        ' mode 2 reads it. Values of wmode other than 1, 2 and 3 leave every menu as it was.
        Select Case wmode
            Case 1 '運用中のメニュー
                F_Parent.ExitMenu.Enabled = True
                F_Parent.OperationMenu.Enabled = True
                F_Parent.ReportMenu.Enabled = True
                F_Parent.ConfigMenu.Enabled = True
                F_Parent.HelpMenu.Enabled = True
                F_Parent.LoginMenu.Enabled = True
            ' Every menu is first disabled and then re-enabled one by one from the flags, so a
            ' flag other than exactly "1" (for example "0", " 1" or empty) keeps its menu
            ' disabled. G_Menu_Setting needs at least six comma-separated entries here, otherwise
            ' indexing wAuth throws IndexOutOfRangeException.
            Case 2 '初期化時およびシステムメニュー一覧表示
                F_Parent.ExitMenu.Enabled = False
                F_Parent.OperationMenu.Enabled = False
                F_Parent.ReportMenu.Enabled = False
                F_Parent.ConfigMenu.Enabled = False
                F_Parent.HelpMenu.Enabled = False
                F_Parent.LoginMenu.Enabled = False
                ' The flag positions map in order to Exit, Operation, Report, Config, Help and
                ' Login: for example "1,0,0,1,1,0" enables only the Exit, Config and Help menus.
                If wAuth(0) = "1" Then F_Parent.ExitMenu.Enabled = True
                If wAuth(1) = "1" Then F_Parent.OperationMenu.Enabled = True
                If wAuth(2) = "1" Then F_Parent.ReportMenu.Enabled = True
                If wAuth(3) = "1" Then F_Parent.ConfigMenu.Enabled = True
                If wAuth(4) = "1" Then F_Parent.HelpMenu.Enabled = True
                If wAuth(5) = "1" Then F_Parent.LoginMenu.Enabled = True
            ' Mode 3 keeps Exit, Config and Help usable and locks Operation, Report and Login,
            ' whatever G_Menu_Setting says.
            Case 3 '運用中の設定メニューのみ表示
                F_Parent.ExitMenu.Enabled = True
                F_Parent.OperationMenu.Enabled = False
                F_Parent.ReportMenu.Enabled = False
                F_Parent.ConfigMenu.Enabled = True
                F_Parent.HelpMenu.Enabled = True
                F_Parent.LoginMenu.Enabled = False
        End Select
    End Sub
    '******************************************************************
    Function TableExsist() As Boolean
        '　機能：テーブル有無チェック
        '　引数：
        '　戻値：True：全てのテーブル有 
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        ' The result is set to True before any work and only the Catch sets it to False, so it
        ' reports whether the listing query and commit ran, not whether particular tables exist;
        ' the names found are only written to the console and the trace log.
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            TableExsist = True
            WriteTraceLog("TableExsist")
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wSQL As String = ""
            ' RDB$SYSTEM_FLAG = 0 restricts the catalog query to user-defined relations and leaves
            ' out the database's own system tables.
            wSQL = wSQL & "Select RDB$RELATION_NAME AS TableName from RDB$RELATIONS where RDB$SYSTEM_FLAG = 0 ORDER BY RDB$RELATION_NAME  "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            ' The loop runs RecordCount times and advances with MoveNext each pass; with no user
            ' tables it runs zero times and the result stays True.
            For i = 0 To rs.RecordCount - 1
                Console.Write(rs.Fields("TableName").Value.ToString & vbCrLf)
                WriteTraceLog(wClassName & "." & wMethodName & " " & rs.Fields("TableName").Value.ToString)
                rs.MoveNext()
            Next
            cn.CommitTrans()
            cn.Close()
        Catch ex As Exception
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & " [TableExsist]エラー" & ex.ToString)
            MsgBox(G_MessageArry(0) & vbCrLf & ex.ToString)
            TableExsist = False
            Exit Function
        End Try
    End Function
    '******************************************************************
    Function CheckLicense() As Integer
        '　機能：ライセンスチェック
        '　引数：
        '　戻値：1:制限なし 0:試用期間中 0未満:試用期間超過日数
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        ' The result defaults to 0, meaning inside the trial; it becomes 1 for a registered key or
        ' a negative number of days once the trial has run out.
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            WriteTraceLog("CheckLicense")
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wSQL As String = ""
            wSQL = wSQL & "select * from t_Config where Key1 = 'LICENSE' and Key2 = 'REGISTKEY' "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            ' With no LICENSE/REGISTKEY row, G_LicenseNo becomes empty and the trial branch is
            ' taken.
            If rs.EOF Then
                G_LicenseNo = ""
            Else
                G_LicenseNo = rs.Fields("VALUE1").Value.ToString
            End If
            ' The stored key must equal this fixed literal exactly, including letter case;
            ' anything else, including an empty key, is handled as unregistered and clears
            ' G_License.
            If G_LicenseNo = "SFPKP2W6" Then
                WriteTraceLog(wClassName & "." & wMethodName & "ライセンス登録済")
                G_License = True
                CheckLicense = 1
            Else
                WriteTraceLog(wClassName & "." & wMethodName & "ライセンス登録なし")
                G_License = False
                '初回起動日
                WriteTraceLog(wClassName & "." & wMethodName & "初回起動日取得")
                wSQL = ""
                wSQL = wSQL & "select * from t_Config where Key1 = 'LICENSE' and Key2 = 'FIRSTDATE' "
                Console.Write(wSQL & vbCrLf)
                WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
                rs = cn.Execute(wSQL)
                Dim wFirstDate As String
                ' The first start date is read from LICENSE/FIRSTDATE; when that row is missing,
                ' today's date in yyyy/MM/dd form is stored through SetConfig, which opens a
                ' separate connection and transaction of its own.
                If rs.RecordCount > 0 Then
                    wFirstDate = rs.Fields("VALUE1").Value.ToString
                    G_FirstDate = wFirstDate
                    WriteTraceLog(wClassName & "." & wMethodName & "初回起動日=" & G_FirstDate)
                Else
                    WriteTraceLog(wClassName & "." & wMethodName & "初回起動日 NotFound")
                    wFirstDate = Now.ToString("yyyy/MM/dd")
                    G_FirstDate = wFirstDate
                    ' A failed SetConfig is turned into an exception so the Catch below handles it
                    ' like any other failure.
                    If SetConfig("LICENSE", "FIRSTDATE", wFirstDate, "") = False Then
                        Throw New Exception
                    End If
                End If
                Dim wDateDiff
                WriteTraceLog(wClassName & "." & wMethodName & "経過日数計算")
                ' Both sides are parsed from date-only strings, so the difference is a whole
                ' number of calendar days regardless of the time of day; DateTime.Parse throws if
                ' the stored first date cannot be read, which sends control to the Catch.
                wDateDiff = DateDiff(DateInterval.Day, DateTime.Parse(wFirstDate), DateTime.Parse(Now.ToString("yyyy/MM/dd")))
                ' Only an overrun changes the result: after 35 days, 30 - 35 gives -5 and that is
                ' returned, while after 10 days the result stays 0.
                If 30 - wDateDiff < 0 Then
                    WriteTraceLog(wClassName & "." & wMethodName & "試用期間オーバー")
                    CheckLicense = 30 - wDateDiff
                End If
                '残り日数表示用
                G_TrialDayCount = 30 - wDateDiff
            End If
            cn.CommitTrans()
            cn.Close()
        Catch ex As Exception
            ' On any failure the menus are set as for a first start (mode 4, which applies the
            ' G_Menu_Setting flags) and the error is shown; the result keeps whatever value it had
            ' reached, normally 0.
            SetMenuAuth(4)
            WriteTraceLog(wClassName & "." & wMethodName & " [CheckLicense]エラー" & ex.ToString)
            MsgBox(G_MessageArry(0) & vbCrLf & ex.ToString)
            Exit Function
        End Try
    End Function
    '******************************************************************
    Function GetExeAppPath() As String
        '　機能：実行モジュールのパスを得る（末尾に「\」は無い）
        '　引数：なし
        '　戻値：実行モジュールの存在するフォルダのパス
        '******************************************************************
        '実行アセンブリ
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly()
        ' Frame 0 of a StackTrace built here is this method itself, so wClassName and wMethodName
        ' name the current routine; the same pattern at the top of the other routines labels their
        ' trace-log lines.
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        ' GetEntryAssembly returns Nothing when the process was not started from a managed
        ' executable; an empty string is returned in that case.
        If asm Is Nothing Then
            Return ""
        End If
        ' GetDirectoryName drops the file name and leaves no trailing backslash, which is why
        ' callers append paths that begin with "\".
        Return IO.Path.GetDirectoryName(asm.Location)
    End Function
    '******************************************************************
    Sub InitialDataGet()
        '　機能：初期データの読み込み
        '　引数：
        '　戻値：
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        WriteTraceLog(wClassName & "." & wMethodName & " Label.ini取得")
        ' Label.ini is read from the folder that holds the executable.
        Dim wfileName As String = GetExeAppPath() & "\Label.ini"
        Dim i As Int32
        ' Each loop stops at UBound - 1, so the last slot of every array is left unfilled. Keys
        ' are a section letter plus the index padded to two digits, e.g. index 7 gives "M07" and
        ' index 12 gives "M12"; Right keeps only the last two digits, so index 100 would give
        ' "M00".
        For i = 0 To UBound(G_MessageArry) - 1
            G_MessageArry(i) = GetIni("MESSAGE", "M" & Strings.Right("0" & CStr(i), 2), "", wfileName)
        Next
        For i = 0 To UBound(G_SystemArry) - 1
            G_SystemArry(i) = GetIni("SYSTEM", "S" & Strings.Right("0" & CStr(i), 2), "", wfileName)
        Next
        For i = 0 To UBound(G_TitleArry) - 1
            G_TitleArry(i) = GetIni("TITLE", "T" & Strings.Right("0" & CStr(i), 2), "", wfileName)
        Next
        For i = 0 To UBound(G_LabelArry) - 1
            Debug.Print(i)
            ' Label keys are padded to three digits instead: index 7 gives "L007" and index 123
            ' gives "L123".
            G_LabelArry(i) = GetIni("LABEL", "L" & Strings.Right("00" & CStr(i), 3), "", wfileName)
        Next
        ' The S07 entry becomes the comma-separated menu flag list that SetMenu mode 2 splits, so
        ' this routine must run before the menus are set in that mode.
        G_Menu_Setting = G_SystemArry(7)
        WriteTraceLog(wClassName & "." & wMethodName & " T_Config設定値取得")
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim wSQL As String
        Try
            ' No transaction is opened here because the routine only reads; the Catch therefore
            ' closes the connection without a rollback.
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            wSQL = ""
            ' Every t_config row is read once and routed first by KEY1 and then by KEY2; the
            ' string comparisons are exact and case-sensitive, and rows with keys not listed below
            ' are ignored.
            wSQL = wSQL & "select * from t_config "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            '初期設定
            G_Client = ""
            Dim Find_ClientID As Boolean = False
            G_Enters_BGColor = "255,255,255"
            G_Exit_BGColor = "255,255,255"
            G_Dis_BGColor = "255,255,255"
            ' The loop runs RecordCount times, which the client-side cursor makes exact, and moves
            ' to the next row at the end of each pass.
            For i = 0 To rs.RecordCount - 1
                Select Case rs.Fields("KEY1").Value.ToString
                    Case "MAIL"
                        '送信時の編集要
                        Select Case rs.Fields("KEY2").Value.ToString 'KEY1 = MAILの場合
                            Case "SMTPSERVER"
                                G_SmtpSrv = rs.Fields("VALUE1").Value.ToString
                            Case "SMTPPORT"
                                G_SmtpPort = rs.Fields("VALUE1").Value.ToString
                            Case "POPSERVER"
                                G_PopSrv = rs.Fields("VALUE1").Value.ToString
                            Case "POPPORT"
                                G_PopPort = rs.Fields("VALUE1").Value.ToString
                            Case "POPUSER"
                                G_PopUser = rs.Fields("VALUE1").Value.ToString
                            Case "POPPPASSWORD"
                                G_PopPassword = rs.Fields("VALUE1").Value.ToString
                            Case "MAILADDRESS"
                                G_MailAddr = rs.Fields("VALUE1").Value.ToString
                            Case "POPBEFORESMTP"
                                ' CType from String to Boolean accepts "True" or "False" in any
                                ' case and numeric strings (zero is False); any other text,
                                ' including an empty value, throws InvalidCastException, which
                                ' ends the loop in the Catch so the remaining rows and the
                                ' fallback values below are not applied. The same holds for every
                                ' Boolean conversion in this loop.
                                G_PopBeforeSMTP = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "AUTH"
                                G_SMTPauth = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "AUTHMD5"
                                G_CRSM_MD5 = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "AUTHUSER"
                                G_AuthUser = rs.Fields("VALUE1").Value.ToString
                            Case "AUTHPASSWORD"
                                G_AuthPassword = rs.Fields("VALUE1").Value.ToString
                            Case "SSL"
                                G_MailSSL = rs.Fields("VALUE1").Value.ToString
                        End Select
                    Case "SYSTEM"
                        '単一項目をここにまとめる
                        Select Case rs.Fields("KEY2").Value.ToString
                            Case "USER"
                                ' The SYSTEM/USER value is the same row that SetMenuAuth compares
                                ' the typed password against.
                                G_Password = rs.Fields("VALUE1").Value.ToString
                            Case "DATARANGE"
                                G_Retention = rs.Fields("VALUE1").Value.ToString
                            Case "PLACE"
                                'トランザクションログの保管場所
                            Case "HOMEPATH"
                                G_HomePath = rs.Fields("VALUE1").Value.ToString
                        End Select
                    Case "PLACE"
                        ' Only the first PLACE row whose KEY2 equals G_MacAddr sets the client
                        ' name from VALUE1 and stops further PLACE handling. Non-matching PLACE
                        ' rows met before it set G_Client to G_MacAddr, so when no row matches the
                        ' client name is the address itself, and when there are no PLACE rows it
                        ' stays empty.
                        If Find_ClientID = False Then
                            Select Case rs.Fields("KEY2").Value.ToString
                                Case G_MacAddr
                                    G_Client = rs.Fields("VALUE1").Value.ToString
                                    Find_ClientID = True
                                Case Else
                                    G_Client = G_MacAddr
                            End Select
                        End If
                    Case "OPERATION"
                        Select Case rs.Fields("KEY2").Value.ToString
                            Case "NONMASTER"
                                '名簿の無いメンバー
                                G_NonMaster = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "ENTERS_SOUND"
                                '入室
                                G_Enters_Sound = rs.Fields("VALUE1").Value.ToString
                            Case "EXIT_SOUND"
                                '退室
                                G_Exit_Sound = rs.Fields("VALUE1").Value.ToString
                            Case "ENTERS_MESSAGE"
                                '入室
                                G_Enters_Message = rs.Fields("VALUE1").Value.ToString
                            Case "EXIT_MESSAGE"
                                '退室
                                G_Exit_Message = rs.Fields("VALUE1").Value.ToString
                            Case "ENTERS_BGCOLOR"
                                '入室
                                G_Enters_BGColor = rs.Fields("VALUE1").Value.ToString
                            Case "EXIT_BGCOLOR"
                                '退室
                                G_Exit_BGColor = rs.Fields("VALUE1").Value.ToString
                            Case "ENTERS_FONTSIZE"
                                '入室
                                G_Enters_FontSize = rs.Fields("VALUE1").Value.ToString
                            Case "EXIT_FONTSIZE"
                                '退室
                                G_Exit_FontSize = rs.Fields("VALUE1").Value.ToString
                            Case "BIRTHDAY_MESSAGE_TRANS"
                                G_Birthday_Message_Trans = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "BIRTHDAY_MESSAGE"
                                G_Birthday_Message = rs.Fields("VALUE1").Value.ToString
                            Case "DIS_ENTERS_MODE"
                                G_Dis_Enters_Mode = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "DIS_ENTERS_MODE_BUTTON"
                                G_Dis_Enters_Mode_Button = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "DIS_ENTERS_MODE_CODE"
                                G_Dis_Enters_Mode_Code = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "DIS_ENTERS_MESSAGE"
                                '表示用メッセージ
                                G_Dis_Enters_Message = rs.Fields("VALUE1").Value.ToString
                            Case "DIS_EXIT_MESSAGE"
                                '表示用メッセージ
                                G_Dis_Exit_Message = rs.Fields("VALUE1").Value.ToString
                            Case "MAX_CAPA"
                                G_Max_Capa = rs.Fields("VALUE1").Value.ToString
                            Case "MAX_CAPA_REFUSED"
                                G_Max_Capa_Refused = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "MAX_CAPA_MESSAGE"
                                G_Max_Capa_Message = ""
                                G_Max_Capa_Message = rs.Fields("VALUE1").Value.ToString
                            Case "MAX_CAPA_WINDOW"
                                G_Max_Capa_Window = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "MAX_CAPA_CLOSE_SEC"
                                G_Max_Capa_Close_Sec = rs.Fields("VALUE1").Value.ToString
                            Case "DIS_BGCOLOR"
                                G_Dis_BGColor = rs.Fields("VALUE1").Value.ToString
                            Case "DIS_FONTSIZE"
                                G_Dis_FontSize = rs.Fields("VALUE1").Value.ToString
                            Case "DEFAULT_GEN"
                                G_Default_Gen = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "INITIAL_FUNCTION"
                                G_Initial_Function = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "REGIST_METHOD"
                                G_Regist_Method = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "ENTERS_MAIL_TRANS"
                                G_Enters_Mail_Trans = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "CHECKDIGIT"
                                G_CheckDigit = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "STAMP_TIMESPAN"
                                G_Stamp_TimeSpan = rs.Fields("VALUE1").Value.ToString
                            Case "STAMP_INTERVAL"
                                G_Stamp_Interval = rs.Fields("VALUE1").Value.ToString
                            Case "HISTORY"
                                G_History = rs.Fields("VALUE1").Value.ToString
                            Case "TIMESPAN"
                                G_TimeSpan = rs.Fields("VALUE1").Value.ToString
                            Case "REGIST_INTERVAL"
                                G_Regist_Interval = rs.Fields("VALUE1").Value.ToString
                                ' An empty REGIST_INTERVAL is stored as "0" rather than left
                                ' empty.
                                If G_Regist_Interval = "" Then G_Regist_Interval = "0"
                            Case "MESSAGE_FONTSIZE"
                                G_Message_FontSize = rs.Fields("VALUE1").Value.ToString
                            Case "MESSAGE"
                                'Message
                                G_Message = ""
                                G_Message = rs.Fields("VALUE1").Value.ToString
                            Case "CAPA_FONT"
                                '滞在人数ﾌｫﾝﾄのサイズ
                                G_Capa_FontSize = rs.Fields("VALUE1").Value.ToString
                            Case "TARGET_METHOD"
                                'タイトルの登録方式
                                G_Target_Method = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "TARGET_USE"
                                G_Target_Use = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                            Case "CLEAR_INTERVAL"
                                '取消可能間隔
                                G_Clear_Interval = rs.Fields("VALUE1").Value.ToString
                            Case "LIMIT_CHECK"
                                '上限差チェック
                                G_Limit_Check = rs.Fields("VALUE1").Value.ToString
                        End Select
                    Case "NOTENTMAIL"
                        '未入室お知らせメールの場合
                        Select Case rs.Fields("KEY2").Value.ToString
                            Case "CLIENT"
                                'クライアント
                                G_NotEntSendClient = rs.Fields("VALUE1").Value.ToString
                            ' Unlike the other Boolean keys, an empty SEND value is tolerated here
                            ' and means False; only a non-empty value goes through CType.
                            Case "SEND"
                                '送信する
                                G_NotEntSend = False
                                If Not rs.Fields("VALUE1").Value.ToString = "" Then
                                    G_NotEntSend = CType(rs.Fields("VALUE1").Value.ToString, Boolean)
                                End If
                        End Select
                End Select
                rs.MoveNext()
            Next
            ' Each fallback applies only when its variable was never assigned; a row whose VALUE1
            ' is empty sets an empty string, which is not Nothing, so the fallback is skipped for
            ' it. Example: with no ENTERS_FONTSIZE row at all, the entry font size becomes 24.
            If IsNothing(G_Enters_FontSize) Then G_Enters_FontSize = 24
            If IsNothing(G_Exit_FontSize) Then G_Exit_FontSize = 24
            If IsNothing(G_Max_Capa) Then G_Max_Capa = 9999
            If IsNothing(G_Max_Capa_Close_Sec) Then G_Max_Capa_Close_Sec = 3
            If IsNothing(G_Dis_FontSize) Then G_Dis_FontSize = 24
            If IsNothing(G_Stamp_TimeSpan) Then G_Stamp_TimeSpan = 15
            If IsNothing(G_Stamp_Interval) Then G_Stamp_Interval = 1
            If IsNothing(G_TimeSpan) Then G_TimeSpan = 1
            If IsNothing(G_Message_FontSize) Then G_Message_FontSize = 24
            If IsNothing(G_Capa_FontSize) Then G_Capa_FontSize = 24
            cn.Close()
        Catch ex As Exception
            ' The connection is closed only if it opened; the message box then shows message 0
            ' followed directly by the exception text.
            If cn.State = ADODB.ObjectStateEnum.adStateOpen Then cn.Close()
            WriteTraceLog(wClassName & "." & wMethodName & "T_Config設定値取得" & ex.ToString)
            MsgBox(G_MessageArry(0) & ex.ToString)
            Exit Sub
        End Try
    End Sub
    '******************************************************************
    Function SetTarget() As Boolean
        '　機能：登録メソッドとステータスの初期値登録
        '　引数：
        '　戻値：
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim wSQL As String
        Dim i As Int32
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            wSQL = ""
            wSQL = wSQL & "select count(*) as rec_cnt from t_target "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            ' rec_cnt counts the existing t_target rows; when there are already G_MAXTargetNum or
            ' more, nothing is inserted and True is returned.
            If rs.Fields("rec_cnt").Value >= G_MAXTargetNum Then
                cn.Close()
                Return True
            End If
            ' One row is inserted per slot with codes "01", "02" and so on up to G_MAXTargetNum,
            ' two digits wide (index 9 gives "10"), each with the same fixed font name, size 9.75,
            ' text color 0,0,0, background 135,206,250 and every flag and memo 'False'.
            For i = 0 To G_MAXTargetNum - 1
                wSQL = ""
                wSQL = wSQL & "insert into t_target (target_code,Font_NM,Font_SIZE,Font_Color,Font_Bold,Font_Italic,BG_Color,memo1,memo2,memo3,memo4,memo5) "
                wSQL = wSQL & "values('" & Strings.Right("0" & CStr(i + 1), 2) & "',"
                wSQL = wSQL & "'ＭＳ ゴシック',"
                wSQL = wSQL & "'9.75',"
                wSQL = wSQL & "'0,0,0',"
                wSQL = wSQL & "'False',"
                wSQL = wSQL & "'False',"
                wSQL = wSQL & "'135,206,250',"
                wSQL = wSQL & "'False','False','False','False','False')"
                Console.Write(wSQL & vbCrLf)
                WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
                cn.Execute(wSQL)
            Next
            cn.CommitTrans()
            cn.Close()
            Return True
        Catch ex As Exception
            ' If a code already exists, its insert fails on the primary key and control lands
            ' here. The transaction is then committed, not rolled back, so rows inserted before
            ' the failing one are kept and later slots are skipped; the log records the index i
            ' where it stopped. Every path of this routine returns True.
            WriteTraceLog(wClassName & "." & wMethodName & " [SetTarget]" & i & " " & "既に登録されていますので無視します" & ex.ToString)
            If cn.State = ADODB.ObjectStateEnum.adStateOpen Then
                cn.CommitTrans()
                cn.Close()
            End If
            Return True
        End Try
    End Function
    '******************************************************************
    Function SetConfig(ByVal Key1 As String, ByVal Key2 As String, ByVal Value1 As String, ByVal Value2 As String, Optional UpdateFlg As Boolean = True) As Boolean
        '　機能：t_Config値の登録更新
        '　引数：
        '　戻値：True成功 False失敗
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wSQL As String = ""
            ' Both keys have single quotes doubled so they stay inside their SQL literals; the row
            ' is found by the pair KEY1 and KEY2, which CreateTable makes the table's primary key.
            wSQL = wSQL & "select * from t_Config where Key1 = '" & Replace(Key1, "'", "''") & "' "
            wSQL = wSQL & " and Key2 = '" & Replace(Key2, "'", "''") & "' "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            wSQL = ""
            ' When the row exists it is updated only if UpdateFlg is True; with UpdateFlg False
            ' the existing values are kept and the call still returns True. When the row is
            ' missing it is always inserted, with the Comment column left empty.
            If rs.RecordCount > 0 Then
                If UpdateFlg = True Then
                    wSQL = wSQL & "update t_Config set value1='" & Replace(Value1, "'", "''") & "',value2='" & Replace(Value2, "'", "''") & "' where Key1 = '" & Replace(Key1, "'", "''") & "' "
                    wSQL = wSQL & " and Key2 = '" & Replace(Key2, "'", "''") & "' "
                    Console.Write(wSQL & vbCrLf)
                    WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
                    cn.Execute(wSQL)
                End If
            Else
                wSQL = wSQL & "insert into t_Config (key1,key2,value1,value2) values('" & Replace(Key1, "'", "''") & "','" & Replace(Key2, "'", "''") & "','" & Replace(Value1, "'", "''") & "','" & Replace(Value2, "'", "''") & "')"
                Console.Write(wSQL & vbCrLf)
                WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
                cn.Execute(wSQL)
            End If
            cn.CommitTrans()
            cn.Close()
            SetConfig = True
        Catch ex As Exception
            ' Any failure rolls back, closes the connection, shows message 0 with the exception
            ' text and returns False.
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & " [SetConfig]エラー" & ex.ToString)
            MsgBox(G_MessageArry(0) & vbCrLf & ex.ToString)
            SetConfig = False
        End Try
    End Function
    '******************************************************************
    Function IsDate(ByVal Str As String) As Boolean
        '　機能：日付チェック
        '　引数：日付文字列(yyyy/mm/dd)
        '　戻値：True 日付 False 日付ではない
        '******************************************************************
        Dim wOut As DateTime
        ' TryParse uses the current culture, so any date or date-time text that culture accepts
        ' passes, not only the yyyy/mm/dd form. Within this module, calls to IsDate resolve to
        ' this function rather than the Visual Basic one.
        If DateTime.TryParse(Str, wOut) Then
            Return True
        Else
            Return False
        End If
    End Function
    '******************************************************************
    Function Decode(ByVal wStr, ByVal Value, ByVal ChangeValue)
        '　機能：wStrとValueの値が一致すればChangeValueに変換
        '　引数：wStr  - 変換する元文字列
        '　　　：Value - 比較元文字列
        '　　　：ChangeValue - 変換先文字列
        '　戻値：変換後の値
        '******************************************************************
        If wStr = Value Then
            Decode = ChangeValue
        Else
            Decode = wStr
        End If
    End Function
    '******************************************************************
    Sub SetColor(ByVal wTextBox As System.Windows.Forms.TextBox)
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim dialog As New ColorDialog
        ' The dialog opens on the text box's current background color, and the chosen color is
        ' written back only when the user presses OK; Cancel leaves the box unchanged.
        dialog.Color = wTextBox.BackColor
        dialog.AllowFullOpen = True
        dialog.SolidColorOnly = False
        dialog.CustomColors = New Integer() {51, 102, 153, 204, 13056, 13107, 13158, 13209, 13260, 26112, 26163, 26214, 26265, 26316, 39168, 39219}
        If dialog.ShowDialog() = DialogResult.OK Then
            wTextBox.BackColor = dialog.Color
        End If
    End Sub
    '******************************************************************
    Sub SetFontSize(ByVal wComboBox As System.Windows.Forms.ComboBox)
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        ' The list is cleared first so repeated calls do not duplicate entries; the sizes are
        ' added as Integer items, not strings.
        wComboBox.Items.Clear()
        wComboBox.Items.Add(8)
        wComboBox.Items.Add(9)
        wComboBox.Items.Add(10)
        wComboBox.Items.Add(11)
        wComboBox.Items.Add(12)
        wComboBox.Items.Add(14)
        wComboBox.Items.Add(16)
        wComboBox.Items.Add(18)
        wComboBox.Items.Add(20)
        wComboBox.Items.Add(22)
        wComboBox.Items.Add(24)
        wComboBox.Items.Add(26)
        wComboBox.Items.Add(28)
        wComboBox.Items.Add(36)
        wComboBox.Items.Add(44)
        wComboBox.Items.Add(48)
        wComboBox.Items.Add(72)
        wComboBox.Items.Add(82)
    End Sub
    '******************************************************************
    Sub SetFileSelect(ByVal wTextBox As System.Windows.Forms.TextBox, Optional ByVal Dir As String = "")
        '機能：
        '引数：
        '戻値：
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        ' OpenFileDialog クラスのインスタンスを作成
        Dim ofdlg As New OpenFileDialog()
        ofdlg.ShowHelp = True
        ' An empty Dir opens the dialog in the user's documents folder; otherwise it opens in the
        ' given folder.
        If Dir = "" Then
            ofdlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal) 'マイドキュメント
        Else
            ofdlg.InitialDirectory = Dir '指定フォルダ
        End If
        ' The filter offers three choices in order: text files (.csv and .txt), wave sound files,
        ' and all files; the first is selected by default.
        ofdlg.Filter = "テキスト ファイル|*.csv;*.txt|サウンド ファイル|*.wav|すべてのファイル|*.*"
        ' RestoreDirectory puts the process's current directory back after the dialog closes, so
        ' browsing does not change how relative paths resolve elsewhere.
        ofdlg.RestoreDirectory = True
        ' ダイアログを表示する
        If ofdlg.ShowDialog() = DialogResult.OK Then
            ' Only OK writes the chosen full path into the text box; Cancel leaves it as it was.
            wTextBox.Text = ofdlg.FileName
        End If
        ofdlg.Dispose()
    End Sub
    '******************************************************************
    Sub SetFileSave(ByVal wTextBox As System.Windows.Forms.TextBox, Optional ByVal Dir As String = "")
        '機能：
        '引数：
        '戻値：
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        ' SaveFileDialog クラスのインスタンスを作成
        Dim ofdlg As New SaveFileDialog()
        If Dir = "" Then
            ofdlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal) 'マイドキュメント
        Else
            ofdlg.InitialDirectory = Dir '指定フォルダ
        End If
        ' The dialog proposes Export.csv and asks before replacing an existing file; as in
        ' SetFileSelect, only OK writes the path back.
        ofdlg.FileName = "Export.csv"
        ofdlg.Filter = "テキスト ファイル|*.csv;*.txt|すべてのファイル|*.*"
        ofdlg.OverwritePrompt = True
        ofdlg.RestoreDirectory = True
        ' ダイアログを表示する
        If ofdlg.ShowDialog() = DialogResult.OK Then
            wTextBox.Text = ofdlg.FileName
        End If
        ofdlg.Dispose()
    End Sub
    '******************************************************************
    Function GetMember() As Boolean
        '　機能：配列にメンバロード
        '　引数：
        '　戻値：結果
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim i As Integer
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wSQL As String
            wSQL = ""
            wSQL = wSQL & "select  "
            wSQL = wSQL & "m.Generation_Code, "
            wSQL = wSQL & "m.Personal_ID, "
            wSQL = wSQL & "m.name, "
            wSQL = wSQL & "m.Mail_Address, "
            ' The SQL decode returns null for a null Birthday and otherwise casts it to
            ' ten-character text, so an empty string in code means no birthday.
            wSQL = wSQL & "decode(m.Birthday,Null,Null,cast(Birthday as char(10))) as Birthday, "
            wSQL = wSQL & "m.Sex, "
            wSQL = wSQL & "m.Adress, "
            wSQL = wSQL & "m.Telphone1, "
            wSQL = wSQL & "m.Telphone2, "
            wSQL = wSQL & "m.Company, "
            wSQL = wSQL & "m.Post, "
            wSQL = wSQL & "m.Section, "
            wSQL = wSQL & "m.Charge, "
            wSQL = wSQL & "m.Mail_Trans_Division, "
            wSQL = wSQL & "m.Title, "
            wSQL = wSQL & "m.Title_Position, "
            wSQL = wSQL & "m.Total_Stamp, "
            wSQL = wSQL & "m.Memo1, "
            wSQL = wSQL & "m.Memo2, "
            wSQL = wSQL & "m.Memo3, "
            wSQL = wSQL & "m.Memo4, "
            wSQL = wSQL & "m.Memo5, "
            wSQL = wSQL & "t.GROUP_ID "
            ' The comma join with the WHERE conditions returns one row per member and affiliation
            ' marked as default (DEFAULT_DVN equal to TRUE in any letter case); members without
            ' such an affiliation are not loaded, and a member with two default affiliations
            ' appears twice.
            wSQL = wSQL & "from t_member m,T_AFFILIATION t "
            wSQL = wSQL & "where t.Generation_Code = m.Generation_Code and "
            wSQL = wSQL & "t.Personal_ID = m.Personal_ID and "
            wSQL = wSQL & "upper(t.DEFAULT_DVN) = 'TRUE' "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            ' The array starts with two slots and is grown to i + 1 for each row, so after N rows
            ' (N at least 1) its upper bound is N and the last slot stays empty; with no rows the
            ' upper bound is 1, and consumers that loop to UBound - 1 see one blank entry at index
            ' 0.
            ReDim G_MemberArray(1)
            For i = 0 To rs.RecordCount - 1
                ReDim Preserve G_MemberArray(i + 1)
                ' Every field is cleared before being filled, so Birthday stays Nothing when the
                ' column was null.
                G_MemberArray(i).Generation_Code = ""
                G_MemberArray(i).Personal_ID = ""
                G_MemberArray(i).name = ""
                G_MemberArray(i).Mail_Address = ""
                G_MemberArray(i).Birthday = Nothing
                G_MemberArray(i).Sex = ""
                G_MemberArray(i).Adress = ""
                G_MemberArray(i).Telphone1 = ""
                G_MemberArray(i).Telphone2 = ""
                G_MemberArray(i).Company = ""
                G_MemberArray(i).Post = ""
                G_MemberArray(i).Section = ""
                G_MemberArray(i).Charge = ""
                G_MemberArray(i).Mail_Trans_Division = ""
                G_MemberArray(i).Title = ""
                G_MemberArray(i).Title_Position = ""
                G_MemberArray(i).Total_Stamp = 0
                G_MemberArray(i).Memo1 = ""
                G_MemberArray(i).Memo2 = ""
                G_MemberArray(i).Memo3 = ""
                G_MemberArray(i).Memo4 = ""
                G_MemberArray(i).Memo5 = ""
                G_MemberArray(i).DefaultGroup = ""
                G_MemberArray(i).Generation_Code = rs.Fields("Generation_Code").Value.ToString
                G_MemberArray(i).Personal_ID = rs.Fields("Personal_ID").Value.ToString
                G_MemberArray(i).name = rs.Fields("name").Value.ToString
                G_MemberArray(i).Mail_Address = rs.Fields("Mail_Address").Value.ToString
                ' The ten-character text from the query is converted back to a Date with CType,
                ' which uses the current culture's date parsing.
                If Not rs.Fields("Birthday").Value.ToString = "" Then G_MemberArray(i).Birthday = CType(rs.Fields("Birthday").Value.ToString, Date)
                G_MemberArray(i).Sex = rs.Fields("Sex").Value.ToString
                G_MemberArray(i).Adress = rs.Fields("Adress").Value.ToString
                G_MemberArray(i).Telphone1 = rs.Fields("Telphone1").Value.ToString
                G_MemberArray(i).Telphone2 = rs.Fields("Telphone2").Value.ToString
                G_MemberArray(i).Company = rs.Fields("Company").Value.ToString
                G_MemberArray(i).Post = rs.Fields("Post").Value.ToString
                G_MemberArray(i).Section = rs.Fields("Section").Value.ToString
                G_MemberArray(i).Charge = rs.Fields("Charge").Value.ToString
                G_MemberArray(i).Mail_Trans_Division = rs.Fields("Mail_Trans_Division").Value.ToString
                G_MemberArray(i).Title = rs.Fields("Title").Value.ToString
                G_MemberArray(i).Title_Position = rs.Fields("Title_Position").Value.ToString
                ' Integer.Parse throws on a null Total_Stamp, whose text is empty, which aborts
                ' the load and returns False.
                G_MemberArray(i).Total_Stamp = Integer.Parse(rs.Fields("Total_Stamp").Value.ToString)
                G_MemberArray(i).Memo1 = rs.Fields("Memo1").Value.ToString
                G_MemberArray(i).Memo2 = rs.Fields("Memo2").Value.ToString
                G_MemberArray(i).Memo3 = rs.Fields("Memo3").Value.ToString
                G_MemberArray(i).Memo4 = rs.Fields("Memo4").Value.ToString
                G_MemberArray(i).Memo5 = rs.Fields("Memo5").Value.ToString
                G_MemberArray(i).DefaultGroup = rs.Fields("GROUP_ID").Value.ToString
                rs.MoveNext()
            Next
            cn.CommitTrans()
            cn.Close()
            Return True
        Catch ex As Exception
            'エラー時にトランザクション取り消し
            RollbackAndClose(cn)
            ' Failure is only logged, with no message box, and the caller gets False;
            ' G_MemberArray keeps the rows filled before the failure.
            WriteTraceLog(wClassName & "." & wMethodName & "GetMemberエラー" & ex.ToString)
            'エラー時にfalse
            Return False
        End Try
    End Function
    '******************************************************************
    Function GetPlace() As Boolean
        '　機能：場所マスタを配列にロード
        '　引数：
        '　戻値：結果
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim i As Integer
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wSQL As String
            wSQL = ""
            wSQL = wSQL & "select  "
            wSQL = wSQL & "Place_Code, "
            wSQL = wSQL & "Place_Name "
            wSQL = wSQL & "from t_Place "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            ' Same sizing as G_MemberArray: N rows give an upper bound of N with an empty last
            ' slot, and no rows give an upper bound of 1.
            ReDim G_PlaceArray(1)
            For i = 0 To rs.RecordCount - 1
                ReDim Preserve G_PlaceArray(i + 1)
                G_PlaceArray(i).Place_Code = rs.Fields("Place_Code").Value.ToString
                G_PlaceArray(i).Place_Name = rs.Fields("Place_Name").Value.ToString
                rs.MoveNext()
            Next
            cn.CommitTrans()
            cn.Close()
            Return True
        Catch ex As Exception
            'エラー時にトランザクション取り消し
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & "GetPlaceエラー" & ex.ToString)
            'エラー時にfalse
            Return False
        End Try
    End Function
    '******************************************************************
    Function GetTarget() As Boolean
        '　機能：ターゲットマスタを配列にロード
        '　引数：
        '　戻値：結果
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim i As Integer
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wSQL As String
            wSQL = ""
            wSQL = wSQL & "select  "
            wSQL = wSQL & "Target_Code, "
            wSQL = wSQL & "Target_Name "
            wSQL = wSQL & ", "
            wSQL = wSQL & "Font_NM, "
            wSQL = wSQL & "Font_SIZE, "
            wSQL = wSQL & "Font_Color, "
            wSQL = wSQL & "Font_Bold, "
            wSQL = wSQL & "Font_Italic, "
            wSQL = wSQL & "BG_Color, "
            wSQL = wSQL & "Memo1, "
            wSQL = wSQL & "Memo2, "
            wSQL = wSQL & "Memo3, "
            wSQL = wSQL & "Memo4, "
            wSQL = wSQL & "Memo5 "
            ' Rows come back sorted by target_code, so with the two-digit codes created by
            ' SetTarget the array runs "01", "02" and so on.
            wSQL = wSQL & "from t_target order by target_code "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            ReDim G_TargetArray(1)
            For i = 0 To rs.RecordCount - 1
                ReDim Preserve G_TargetArray(i + 1)
                G_TargetArray(i).Target_Code = rs.Fields("Target_Code").Value.ToString
                G_TargetArray(i).Target_Name = rs.Fields("Target_Name").Value.ToString
                G_TargetArray(i).Font_NM = rs.Fields("Font_NM").Value.ToString
                ' Font size, colors, bold and italic are kept as the text stored in t_target (for
                ' example '9.75', '0,0,0', 'False'), without conversion.
                G_TargetArray(i).Font_SIZE = rs.Fields("Font_SIZE").Value.ToString
                G_TargetArray(i).Font_Color = rs.Fields("Font_Color").Value.ToString
                G_TargetArray(i).Font_Bold = rs.Fields("Font_Bold").Value.ToString
                G_TargetArray(i).Font_Italic = rs.Fields("Font_Italic").Value.ToString
                G_TargetArray(i).BG_Color = rs.Fields("BG_Color").Value.ToString
                G_TargetArray(i).Memo1 = rs.Fields("Memo1").Value.ToString
                G_TargetArray(i).Memo2 = rs.Fields("Memo2").Value.ToString
                G_TargetArray(i).Memo3 = rs.Fields("Memo3").Value.ToString
                G_TargetArray(i).Memo4 = rs.Fields("Memo4").Value.ToString
                G_TargetArray(i).Memo5 = rs.Fields("Memo5").Value.ToString
                rs.MoveNext()
            Next
            cn.CommitTrans()
            cn.Close()
            Return True
        Catch ex As Exception
            'エラー時にトランザクション取り消し
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & "GetTargetエラー" & ex.ToString)
            'エラー時にfalse
            Return False
        End Try
    End Function
    '******************************************************************
    Function GetGroup() As Boolean
        '　機能：グループマスタを配列にロード
        '　引数：
        '　戻値：結果
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim i As Integer
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wSQL As String
            wSQL = ""
            wSQL = wSQL & "select  "
            wSQL = wSQL & "group_id, "
            wSQL = wSQL & "group_Name, "
            wSQL = wSQL & "Mail_Subject, "
            wSQL = wSQL & "Mail_Body "
            wSQL = wSQL & ",Mail_Subject_NotEnt, "
            wSQL = wSQL & "Mail_Body_NotEnt "
            wSQL = wSQL & "from t_group "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            ReDim G_GroupArray(1)
            For i = 0 To rs.RecordCount - 1
                ReDim Preserve G_GroupArray(i + 1)
                ' The group_id column goes into Group_Code, the field Mail_Send matches against a
                ' member's DefaultGroup and CreateCalendar writes into t_calendar.
                G_GroupArray(i).Group_Code = rs.Fields("group_id").Value.ToString
                G_GroupArray(i).Group_Name = rs.Fields("Group_Name").Value.ToString
                G_GroupArray(i).Mail_Subject = rs.Fields("Mail_Subject").Value.ToString
                G_GroupArray(i).Mail_Body = rs.Fields("Mail_Body").Value.ToString
                G_GroupArray(i).Mail_Subject_NotEnt = rs.Fields("Mail_Subject_NotEnt").Value.ToString
                G_GroupArray(i).Mail_Body_NotEnt = rs.Fields("Mail_Body_NotEnt").Value.ToString
                rs.MoveNext()
            Next
            cn.CommitTrans()
            cn.Close()
            Return True
        Catch ex As Exception
            'エラー時にトランザクション取り消し
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & "GetGroupエラー" & ex.ToString)
            'エラー時にfalse
            Return False
        End Try
    End Function
    '******************************************************************
    Function GetGen() As Boolean
        '　機能：世代マスタを配列にロード
        '　引数：
        '　戻値：結果
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim i As Integer
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wSQL As String
            wSQL = ""
            wSQL = wSQL & "select  "
            wSQL = wSQL & "Generation_Code, "
            wSQL = wSQL & "Generation_Name, "
            wSQL = wSQL & "Master_Division, "
            ' Casting the timestamp to DATE and then to char(10) drops the time, so Start_Date and
            ' End_Date arrive as date-only text; a null date arrives as an empty string.
            wSQL = wSQL & "CAST(CAST(Start_Date as DATE) as char(10)) as Start_Date, "
            wSQL = wSQL & "CAST(CAST(End_Date as DATE) as char(10)) as End_Date "
            wSQL = wSQL & "from T_Generation  "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            ReDim G_GenArray(1)
            For i = 0 To rs.RecordCount - 1
                ReDim Preserve G_GenArray(i + 1)
                '世代読込
                G_GenArray(i).Generation_Code = rs.Fields("Generation_Code").Value.ToString
                G_GenArray(i).Generation_Name = rs.Fields("Generation_Name").Value.ToString
                G_GenArray(i).Master_Division = rs.Fields("Master_Division").Value.ToString
                G_GenArray(i).Start_Date = rs.Fields("Start_Date").Value.ToString
                G_GenArray(i).End_Date = rs.Fields("End_Date").Value.ToString
                rs.MoveNext()
            Next
            cn.CommitTrans()
            cn.Close()
            Return True
        Catch ex As Exception
            'エラー時にトランザクション取り消し
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & "GetGenエラー" & ex.ToString)
            'エラー時にfalse
            Return False
        End Try
    End Function
    '******************************************************************
    Function GetAffiliation() As Boolean
        '　機能：T_Affiliation配列にロード
        '　引数：
        '　戻値：結果
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim i As Integer
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wSQL As String
            wSQL = ""
            wSQL = wSQL & "select  "
            wSQL = wSQL & "a.Generation_Code, "
            wSQL = wSQL & "a.Personal_ID, "
            wSQL = wSQL & "a.Group_ID, "
            wSQL = wSQL & "g.Group_Name, "
            ' The || operator concatenates, so Group_Key is the group ID, a vertical bar and the
            ' group name: a group with ID G1 named Sales gives "G1|Sales".
            wSQL = wSQL & "a.Group_ID || '|' || g.Group_Name as Group_Key,Default_Dvn "
            wSQL = wSQL & "from T_Affiliation a,T_Group g "
            ' The inner join keeps only affiliations whose group exists in T_Group.
            wSQL = wSQL & "where g.Group_ID = a.Group_ID   "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            ReDim G_AffiliationArray(1)
            For i = 0 To rs.RecordCount - 1
                '所属読込
                ReDim Preserve G_AffiliationArray(i + 1)
                G_AffiliationArray(i).Generation_Code = rs.Fields("Generation_Code").Value.ToString
                G_AffiliationArray(i).Personal_ID = rs.Fields("Personal_ID").Value.ToString
                G_AffiliationArray(i).Group_Code = rs.Fields("Group_ID").Value.ToString
                G_AffiliationArray(i).Group_Key = rs.Fields("Group_Key").Value.ToString
                ' A null or empty Default_Dvn is stored as the text "FALSE", so every loaded entry
                ' holds a non-empty value.
                If rs.Fields("Default_Dvn").Value.ToString = "" Then
                    G_AffiliationArray(i).Default_Dvn = "FALSE"
                Else
                    G_AffiliationArray(i).Default_Dvn = rs.Fields("Default_Dvn").Value.ToString
                End If
                Debug.Print(G_AffiliationArray(i).Personal_ID & " " & G_AffiliationArray(i).Default_Dvn)
                rs.MoveNext()
            Next
            cn.CommitTrans()
            cn.Close()
            Return True
        Catch ex As Exception
            'エラー時にトランザクション取り消し
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & "GetAffiliationエラー" & ex.ToString)
            'エラー時にfalse
            Return False
        End Try
    End Function
    '******************************************************************
    Public Sub PlaySound(ByVal waveFile As String)
        '******************************************************************
        '再生中なら止める
        If Not player Is Nothing Then
            ' A sound still held in the shared field is stopped and its player disposed before the
            ' new one is created.
            StopSound()
        End If
        'Waveファイルを開く
        player = New System.Media.SoundPlayer(waveFile)
        '再生する
        player.Play()
    End Sub
    '******************************************************************
    Public Sub StopSound()
        '******************************************************************
        'stopメソッドを呼ぶ
        If Not player Is Nothing Then
            ' Stop, Dispose and resetting the field to Nothing make a second StopSound call do
            ' nothing.
            player.[Stop]()
            'リソースを解放する
            player.Dispose()
            player = Nothing
        End If
    End Sub
    '******************************************************************
    Function CalcTime(ByVal wStartTime As String, ByVal wEndTime As String, ByRef wTime As Long, ByRef wStamp As Long) As Boolean
        '******************************************************************
        '　機能：経過時間とスタンプの計算
        '　引数：開始日時,終了日時,経過時間(分),スタンプ数
        '　戻値：True 終了日時なし
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        WriteTraceLog(wClassName & "." & wMethodName & " (1)wStartTime=" & wStartTime & " wEndTime=" & wEndTime & " G_Stamp_TimeSpan=" & G_Stamp_TimeSpan)
        ' An empty or "0" stamp span is replaced by "1" in the global itself, so the division
        ' below never divides by zero on that value, and the change stays for later calls.
        If (G_Stamp_TimeSpan = "") Or (G_Stamp_TimeSpan = "0") Then
            G_Stamp_TimeSpan = "1"
        End If
        ' With no end time both outputs are set to 0 and True is returned; when an end time is
        ' given the result is never assigned and stays False.
        If (wEndTime = "") Then
            wTime = 0
            wStamp = 0
            CalcTime = True
            WriteTraceLog(wClassName & "." & wMethodName & " (2)Exit Function")
            Exit Function
        End If
        Dim StartTime As DateTime
        Dim EndTime As DateTime
        ' DateTime.Parse throws on text it cannot read, and nothing here catches it, so the
        ' exception reaches the caller.
        StartTime = DateTime.Parse(wStartTime)
        EndTime = DateTime.Parse(wEndTime)
        Dim tUntil As TimeSpan
        tUntil = New TimeSpan(EndTime.Subtract(StartTime).Ticks)
        WriteTraceLog(wClassName & "." & wMethodName & " (3)" & StartTime)
        WriteTraceLog(wClassName & "." & wMethodName & " (4)" & EndTime)
        ' Only whole minutes count: the days, hours and minutes of the difference are summed and
        ' seconds are dropped, so 1 hour and 59 seconds gives 60; an end before the start gives a
        ' negative value.
        wTime = tUntil.Days * 24 * 60 + tUntil.Hours * 60 + tUntil.Minutes
        WriteTraceLog(wClassName & "." & wMethodName & " (4)" & wTime)
        'スタンプ計算
        WriteTraceLog(wClassName & "." & wMethodName & " (5)スタンプ計算")
        Dim wAns As Long
        ' wAns is the number of complete spans in the stay, by integer division: 100 minutes with
        ' a span of 15 give 100 \ 15 = 6.
        wAns = wTime \ Integer.Parse(G_Stamp_TimeSpan)
        WriteTraceLog(wClassName & "." & wMethodName & " (6)スタンプ計算 wAns=" & wAns)
        ' Stamps are the minutes left after subtracting one interval per complete span, divided by
        ' span minus interval. With span 15, interval 1 and 100 minutes: (100 - 6 × 1) \ (14) = 94
        ' \ 14 = 6; with 14 minutes: (14 - 0) \ 14 = 1. The span must differ from the interval,
        ' otherwise the divisor is 0 and DivideByZeroException is thrown, and both globals must
        ' hold integer text for Integer.Parse.
        wStamp = ((wTime - wAns * Integer.Parse(G_Stamp_Interval)) \ (Integer.Parse(G_Stamp_TimeSpan) - Integer.Parse(G_Stamp_Interval)))
        WriteTraceLog(wClassName & "." & wMethodName & " (7)スタンプ計算 wStamp=" & wStamp)
        Debug.Print(StartTime, EndTime, wTime, G_Stamp_TimeSpan, wAns)
        Debug.Print(wStamp & " = ( " & wTime & "-" & wAns & "*" & Integer.Parse(G_Stamp_Interval) & ") / (" & Integer.Parse(G_Stamp_TimeSpan) & "-" & Integer.Parse(G_Stamp_Interval) & ")")
    End Function
    '******************************************************************
    Function ToRoundUp(ByVal dValue As Double, ByVal iDigits As Integer) As Double
        '******************************************************************
        '　機能：指定桁数で切り上げる
        '　引数：
        '　戻値：
        '******************************************************************
        Dim dCoef As Double = System.Math.Pow(10, iDigits)
        ' Rounding is away from zero at the given number of decimals: ToRoundUp(1.231, 2) gives
        ' 1.24 and ToRoundUp(-1.231, 2) gives -1.24; zero takes the Floor branch and stays zero.
        If dValue > 0 Then
            Return System.Math.Ceiling(dValue * dCoef) / dCoef
        Else
            Return System.Math.Floor(dValue * dCoef) / dCoef
        End If
    End Function
    '******************************************************************
    Function SearchMember(ByVal wGenCode As String, ByVal wMemberCode As String) As Integer
        '******************************************************************
        '　機能：メンバー検索
        '　引数：
        '　戻値：配列位置+1　0：該当なし
        '******************************************************************
        Dim wIndex As Integer
        Dim bFind As Boolean = False '検索に一致した場合はTrue
        ' The scan covers indexes 0 to UBound - 1, matching the spare last slot GetMember leaves;
        ' both codes must match exactly, including letter case.
        For wIndex = 0 To UBound(G_MemberArray) - 1
            Debug.Print(wIndex & " " & G_MemberArray(wIndex).Generation_Code & " " & G_MemberArray(wIndex).Personal_ID)
            If wGenCode = G_MemberArray(wIndex).Generation_Code And wMemberCode = G_MemberArray(wIndex).Personal_ID Then
                bFind = True
                Exit For
            End If
        Next
        ' The index is returned plus one so that 0 can mean not found: a match at index 0 returns
        ' 1 and a match at index 4 returns 5.
        If bFind Then
            Return wIndex + 1
        Else
            Return 0
        End If
    End Function
    '******************************************************************
    Function IsNumeric(ByVal stTarget As String) As Boolean
        '******************************************************************
        '　機能：数値判断
        '　引数：
        '　戻値：
        '******************************************************************
        Dim objResult As Double
        ' No format provider is given, so the current culture applies, and the allowed styles
        ' accept thousands separators, a currency symbol, parentheses, exponents and leading or
        ' trailing signs and spaces: "1,000", "(12)", "12-" and "1e3" all count as numeric, while
        ' an empty string does not. Within this module, calls to IsNumeric resolve here.
        Return [Double].TryParse(stTarget, _
                                 Globalization.NumberStyles.AllowExponent + _
                                 Globalization.NumberStyles.AllowTrailingSign + _
                                 Globalization.NumberStyles.AllowDecimalPoint + _
                                 Globalization.NumberStyles.AllowLeadingSign + _
                                 Globalization.NumberStyles.AllowLeadingWhite + _
                                 Globalization.NumberStyles.AllowThousands + _
                                 Globalization.NumberStyles.AllowTrailingWhite + _
                                 Globalization.NumberStyles.AllowParentheses + _
                                 Globalization.NumberStyles.AllowCurrencySymbol, _
                                 Nothing, _
                                 objResult)
    End Function
    '******************************************************************
    Public Function Mail_Send(ByVal wIDArray() As Struct_Member, ByVal Subject As String, ByVal Body As String, Optional wIO As String = "I", _
                              Optional wDate As String = "", Optional wTime As String = "", Optional wStay As Integer = 0, _
                              Optional wPoint As Integer = 0, Optional Attach As String = "", Optional Dvn As String = "") As Boolean
        '******************************************************************
        '　機能：メール送信
        '　引数：対象配列,件名,メール文（Body),入退室区分,日付,時間,滞在時間,点数,添付ファイル,区分
        '　戻値：True 成功 False 失敗
        '******************************************************************
        'メール送信
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        ' One MailSender instance serves every batch sent by this call.
        Dim oMail As New MailSender
        Dim RetVal As Boolean
        Dim i As Integer
        RetVal = True
        Dim wCount As Integer = 0
        Try
            Dim bcc As String
            Dim wSubject As String = ""
            Dim wBody As String = ""
            'BCC人数
            For i = 0 To UBound(wIDArray) - 1
                If Not wIDArray(i).Personal_ID = "" Then
                    wCount = wCount + 1
                End If
            Next
            ' With more than one recipient the subject and body are used exactly as given, with no
            ' placeholder replacement; with one recipient or none, the text is personalised for
            ' wIDArray(0) below.
            If wCount > 1 Then
                wSubject = Subject
                wBody = Body
            Else
                ' When both subject and body are empty, the templates of the group whose
                ' Group_Code equals the first member's DefaultGroup are used: Dvn "2" selects the
                ' not-entered subject and body, any other value the normal ones. If no group
                ' matches, both stay empty. This needs G_GroupArray loaded by GetGroup.
                If Subject = "" And Body = "" Then
                    For i = 0 To UBound(G_GroupArray) - 1
                        If wIDArray(0).DefaultGroup = G_GroupArray(i).Group_Code Then
                            If Dvn = "2" Then
                                wSubject = G_GroupArray(i).Mail_Subject_NotEnt
                                wBody = G_GroupArray(i).Mail_Body_NotEnt
                            Else
                                wSubject = G_GroupArray(i).Mail_Subject
                                wBody = G_GroupArray(i).Mail_Body
                            End If
                            Exit For
                        End If
                    Next
                Else
                    wSubject = Subject
                    wBody = Body
                End If
                ' Member index 0 rather than -1 requests full member substitution; wStay and
                ' wPoint are passed as numbers and converted to text by the call.
                wSubject = ReplaceMessage(wSubject, wIDArray(0), wIO, wDate, wTime, wStay, wPoint, 0)
                wBody = ReplaceMessage(wBody, wIDArray(0), wIO, wDate, wTime, wStay, wPoint, 0)
                Debug.Print("[" & wBody & "]")
            End If
            wCount = 0
            bcc = ""
            ' The second pass joins the addresses of eligible members into a comma-terminated BCC
            ' list, with wCount reused as the size of the current batch.
            For i = 0 To UBound(wIDArray) - 1
                ' In Visual Basic a String compared with Nothing also equals the empty string, so
                ' entries with a blank Personal_ID are skipped too.
                If wIDArray(i).Personal_ID = Nothing Then
                    Continue For
                End If
                ' A member is mailed only when Mail_Trans_Division converts to True and an address
                ' is present; a blank or non-Boolean Mail_Trans_Division throws, which aborts the
                ' whole send with False.
                If CType(wIDArray(i).Mail_Trans_Division, Boolean) = True And Not wIDArray(i).Mail_Address = "" Then
                    WriteTraceLog(wClassName & "." & wMethodName & " メール送信対象:" & wIDArray(i).Generation_Code & " " & wIDArray(i).Personal_ID)
                    bcc = bcc & wIDArray(i).Mail_Address & ","
                    wCount = wCount + 1
                    '50人制限対応
                    If wCount = 50 Then
                        If G_PopBeforeSMTP = True Then
                            ' Here the PopBeforeSmtp result is not examined; the final batch after
                            ' the loop does check it.
                            oMail.PopBeforeSmtp(G_PopSrv, G_PopPort, G_PopUser, G_PopPassword)
                        End If
                        ' A failed send or log write raises an exception, so batches already sent
                        ' stay sent while the call returns False.
                        If Not oMail.SmtpSend(G_SmtpSrv, G_SmtpPort, G_AuthUser, G_AuthPassword, G_MailAddr, bcc, wSubject, wBody, Attach, G_MailSSL) Then
                            Throw New Exception()
                        End If
                        If Not SetMailLog(bcc, wSubject, wBody) Then
                            Throw New Exception()
                        End If
                        WriteTraceLog(wClassName & "." & wMethodName & " メール送信終了")
                        wCount = 0
                        bcc = ""
                    End If
                End If
            Next
            ' Sends the leftover partial batch, if any; when no member is eligible nothing is sent
            ' and True is still returned.
            If bcc <> "" Then
                If G_PopBeforeSMTP = True Then
                    If oMail.PopBeforeSmtp(G_PopSrv, G_PopPort, G_PopUser, G_PopPassword) = False Then
                        WriteTraceLog(wClassName & "." & wMethodName & " PopBeforeSmtp失敗")
                        Throw New Exception()
                    End If
                End If
                If Not oMail.SmtpSend(G_SmtpSrv, G_SmtpPort, G_AuthUser, G_AuthPassword, G_MailAddr, bcc, wSubject, wBody, Attach, G_MailSSL) Then
                    WriteTraceLog(wClassName & "." & wMethodName & " SmtpSend失敗")
                    Throw New Exception()
                End If
                If Not SetMailLog(bcc, wSubject, wBody) Then
                    WriteTraceLog(wClassName & "." & wMethodName & " SetMailLog失敗")
                    Throw New Exception()
                End If
                WriteTraceLog(wClassName & "." & wMethodName & " メール送信終了")
            End If
            RetVal = True
        Catch ex As Exception
            ' Any failure only writes the exception message to the trace log and returns False; no
            ' message box is shown.
            RetVal = False
            WriteTraceLog(wClassName & "." & wMethodName & " メール送信失敗" & ex.Message)
        Finally
        End Try
        Mail_Send = RetVal
        Exit Function
    End Function
    '******************************************************************
    Function ReplaceMessage(ByVal Str As String, ByVal MemberArray As Struct_Member, ByVal Mode As String, _
                            ByVal wDate As String, ByVal wTime As String, ByVal wStay As String, ByVal wPoint As String, ByVal wMember_Index As Integer) As String
        '******************************************************************
        '機能：変換文字の置き換え
        '引数：対象文字列,メンバー,入退室区分,日付,時間,滞在時間,点数,メンバー位置(-1:即時通知)
        '戻値：置換後の文字列
        '******************************************************************

        '変換文字
        '①{NAME} 
        '②{DATE}
        '③{TIME}
        '④{STAY}
        '⑤{POINT}
        '⑥{IO}
        '⑦{POST}
        '⑧{COMPANY}
        '⑨{I:入室}
        '⑩{O:退室}
        Dim wStr As String
        wStr = Str
        Debug.Print(wStr)
        ' Index -1 marks the immediate-notification case, where {NAME} is removed; otherwise
        ' Title_Position, converted to Boolean, puts the title first ("T N" for title T and name
        ' N) or last ("N T"). A blank or non-Boolean Title_Position throws InvalidCastException to
        ' the caller.
        If Not wMember_Index = -1 Then
            If CType(MemberArray.Title_Position, Boolean) Then
                wStr = wStr.Replace("{NAME}", MemberArray.Title & " " & MemberArray.name)
            Else
                wStr = wStr.Replace("{NAME}", MemberArray.name & " " & MemberArray.Title)
            End If
        Else
            '即時通知用
            wStr = wStr.Replace("{NAME}", "")
        End If
        ' {DATE}, {TIME} and {STAY} are replaced in both cases, and String.Replace substitutes
        ' every occurrence of each.
        wStr = wStr.Replace("{DATE}", wDate)
        wStr = wStr.Replace("{TIME}", wTime)
        wStr = wStr.Replace("{STAY}", wStay)
        If Not wMember_Index = -1 Then
            wStr = wStr.Replace("{POINT}", wPoint)
            wStr = wStr.Replace("{POST}", MemberArray.Post)
            wStr = wStr.Replace("{COMPANY}", MemberArray.Company)
        Else
            ' In the immediate case the point, post and company markers become a single space
            ' rather than disappearing.
            wStr = wStr.Replace("{POINT}", " ")
            wStr = wStr.Replace("{POST}", " ")
            wStr = wStr.Replace("{COMPANY}", " ")
        End If

        Dim wWork As String
        wWork = ""
        ' Mode "I" fills {IO} with message 48; any other Mode, not only "O", is handled as an exit
        ' and gets message 49.
        If Mode = "I" Then '入室処理の時
            wStr = wStr.Replace("{IO}", G_MessageArry(48))
            ' An {I:text} marker keeps its text for an entry: the loop collects characters after
            ' "{I:" up to the first "}" and replaces the whole marker with them, so
            ' "Hi{I:welcome}{O:bye}" becomes "Hiwelcome". Each scan handles only the first marker
            ' of its kind; Replace then changes every identical copy of it.
            If InStr(wStr, "{I:") Then
                ' InStr is 1-based and returns the position of the opening brace, so adding 3
                ' starts the scan at the first character after "{I:".
                For i As Integer = InStr(wStr, "{I:") + 3 To Len(wStr)
                    If Mid(wStr, i, 1) = "}" Then
                        Exit For
                    End If
                    wWork = wWork & Mid(wStr, i, 1)
                Next
                wStr = wStr.Replace("{I:" & wWork & "}", wWork)
                Debug.Print(wStr)

                wWork = ""
                For i As Integer = InStr(wStr, "{O:") + 3 To Len(wStr)
                    If Mid(wStr, i, 1) = "}" Then
                        Exit For
                    End If
                    wWork = wWork & Mid(wStr, i, 1)
                Next
                wStr = wStr.Replace("{O:" & wWork & "}", "")
                Debug.Print(wStr)
            End If
            ' The {O:...} removal runs again whether or not an {I:...} marker was found. When
            ' "{O:" is absent InStr returns 0, the scan starts at position 3, and the marker it
            ' builds normally matches nothing, leaving the text unchanged.
            wWork = ""
            For i As Integer = InStr(wStr, "{O:") + 3 To Len(wStr)
                If Mid(wStr, i, 1) = "}" Then
                    Exit For
                End If
                wWork = wWork & Mid(wStr, i, 1)
            Next
            wStr = wStr.Replace("{O:" & wWork & "}", "")
            Debug.Print(wStr)
        Else
            wStr = wStr.Replace("{IO}", G_MessageArry(49))
            ' Mirror of the entry case: {O:text} keeps its text and {I:...} markers are removed,
            ' so "Hi{I:welcome}{O:bye}" becomes "Hibye".
            If InStr(wStr, "{O:") Then
                For i As Integer = InStr(wStr, "{O:") + 3 To Len(wStr)
                    If Mid(wStr, i, 1) = "}" Then
                        Exit For
                    End If
                    wWork = wWork & Mid(wStr, i, 1)
                Next
                wStr = wStr.Replace("{O:" & wWork & "}", wWork)
                Debug.Print(wStr)
                wWork = ""
                For i As Integer = InStr(wStr, "{I:") + 3 To Len(wStr)
                    If Mid(wStr, i, 1) = "}" Then
                        Exit For
                    End If
                    wWork = wWork & Mid(wStr, i, 1)
                Next
                wStr = wStr.Replace("{I:" & wWork & "}", "")
            End If
            wWork = ""
            For i As Integer = InStr(wStr, "{I:") + 3 To Len(wStr)
                If Mid(wStr, i, 1) = "}" Then
                    Exit For
                End If
                wWork = wWork & Mid(wStr, i, 1)
            Next
            wStr = wStr.Replace("{I:" & wWork & "}", "")
        End If
        Return wStr
    End Function
    '******************************************************************
    Function SetMailLog(ByVal bcc As String, ByVal subject As String, ByVal body As String) As Boolean
        '　機能：メール送信履歴
        '　引数：
        '　戻値：Boolean
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim cn As New ADODB.Connection
        Dim wSQL As String
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            wSQL = ""
            ' Trans_Date receives the string 'Now', which the database turns into the current
            ' timestamp on insert; bcc, subject and body have single quotes doubled. Trans_Date is
            ' the table's primary key, so a second insert with the same timestamp fails and this
            ' returns False.
            wSQL = wSQL & "insert into T_MailTransLog (Trans_Date,bcc,subject,body) values(" & "'" & "Now" & "'" & " ," & "'" & Replace(bcc, "'", "''") & "'" & "," & "'" & Replace(subject, "'", "''") & "'" & "," & "'" & Replace(body, "'", "''") & "'" & ")"
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            cn.Execute(wSQL)
            cn.CommitTrans()
            cn.Close()
            Return True
        Catch ex As Exception
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & " [SetMailLog]エラー" & ex.ToString)
            Return False
        End Try
    End Function
    '******************************************************************
    Function FeliCa_Open() As String
    '******************************************************************
        '　機能：初期化
        '　引数：なし
        '　戻値：エラー：“エラーメッセージ”/なし
        '******************************************************************
        Try
            ' RWｱｸｾｽﾗｲﾌﾞﾗﾘの初期化
            Dim intReturnCode As Integer = Felica.InitializeLibrary()
            ' A return code of 0 from the library means failure; the function returns a message
            ' for the user, and returns an empty string only after both the library and the reader
            ' opened.
            If (intReturnCode = 0) Then
                Return "FeliCaﾗｲﾌﾞﾗﾘの初期化に失敗しました(1)。"
            End If
            ' RWｵｰﾌﾟﾝ
            intReturnCode = Felica.OpenReaderWriterAuto() 'Usbポートを自動的に探す
            If (intReturnCode = 0) Then
                Return "FeliCaﾘｰﾀﾞｰのｵｰﾌﾟﾝに失敗しました。"
            End If
        Catch ex As Exception
            ' Any exception from the library calls returns the "(2)" message instead of
            ' propagating.
            Return "FeliCaﾘｰﾀﾞｰのｵｰﾌﾟﾝに失敗しました(2)。"
        End Try
        Return ""
    End Function
    '******************************************************************
    Function FeliCa_Close() As String
        '******************************************************************
        '　機能：終了
        '　引数：なし
        '　戻値：エラー：“エラーメッセージ”/なし
        '******************************************************************
        FeliCa_Close = ""
        ' Closing runs in reverse order of opening, reader first and then the library; the first
        ' failure returns its message at once.
        Try
            ' RWｸﾛｰｽﾞ
            Dim intReturnCode As Integer = Felica.CloseReaderWriter() 'ドライバを閉じる
            If (intReturnCode = 0) Then
                ' 失敗
                Return "FeliCaﾘｰﾀﾞｰのｸﾛｰｽﾞに失敗しました。"
            End If
            ' RWｱｸｾｽﾗｲﾌﾞﾗﾘの終了
            intReturnCode = Felica.DisposeLibrary()
            If (intReturnCode = 0) Then
                ' 失敗
                Return "FeliCaﾗｲﾌﾞﾗﾘの終了に失敗しました。"
            End If
        Catch ex As Exception
            'エラー処理
            FeliCa_Close = "FeliCaﾘｰﾀﾞｰのｸﾛｰｽﾞに失敗しました。"
        End Try
        ' The pinned buffers are released here only when neither Return above ran, that is after a
        ' clean close or after an exception; errors from releasing them are ignored.
        Try
            FelicaHandle.FreeHandle()
        Catch ex As Exception

        End Try
        Return FeliCa_Close
    End Function
    '******************************************************************
    Public Function PrintVector(ByRef strTitle As String, ByRef bytVector() As Byte, Optional ByRef lngVectorLength As Integer = Nothing) As String
        '******************************************************************
        '　機能：デバッグ用
        '　引数：
        '　戻値：
        '******************************************************************
        Dim CurrStr As String = strTitle 'ﾀｲﾄﾙとﾍﾞｸﾀの内容を表示
        ' An omitted length arrives as 0, the Integer value of Nothing, so passing 0 explicitly
        ' also prints the whole array. Any other length is turned into a last index, and because
        ' the parameter is ByRef the caller's variable is decremented by one as well.
        If (lngVectorLength = Nothing) Then
            lngVectorLength = UBound(bytVector)
        Else
            lngVectorLength = lngVectorLength - 1 '添字
        End If
        ' Each byte becomes two uppercase hex digits, padded with a leading zero: bytes 1 and 171
        ' give "01AB". The Int16 counter limits the printable range to index 32767.
        For intCount As Int16 = LBound(bytVector) To lngVectorLength
            CurrStr = CurrStr & VBStrings.Right("0" & Hex(bytVector(intCount)), 2)
        Next intCount
        Return CurrStr
    End Function
    '******************************************************************
    Function FeliCa_Polling()
        '　機能：ポーリング
        '　引数：なし
        '　戻値：IDm文字列/なし
        '******************************************************************
        Dim Result As Object = ""
        ' Any failure, whether a zero return code or an exception, leaves Result as an empty
        ' string; a successful read returns the eight-byte IDm as sixteen hex digits.
        Try
            ' ﾎﾟｰﾘﾝｸﾞ(1枚のみのｶｰﾄﾞにのみ対応する)
            Dim PollingInfo As StructurePolling 'ｺﾏﾝﾄﾞ発行時に情報を知りたいｶｰﾄﾞ一覧を格納する構造体
            Dim byttmpSystemCode(1) As Byte 'ｼｽﾃﾑｺｰﾄﾞを格納する配列
            ' ｼｽﾃﾑｺｰﾄﾞ()を取得
            byttmpSystemCode(0) = &HFF
            byttmpSystemCode(1) = &HFF
            ' 前回のﾎﾟｰﾘﾝｸﾞでﾋﾟﾝ止めしたﾊﾝﾄﾞﾙを解放する
            FelicaHandle.FreeHandle()
            ' ﾋﾟﾝ止めしないとGCの影響を受ける
            FelicaHandle.gchSystemCode = System.Runtime.InteropServices.GCHandle.Alloc(byttmpSystemCode, System.Runtime.InteropServices.GCHandleType.Pinned)
            ' 配列の先頭のメモリ番地を設定
            PollingInfo.lngSystemCode = FelicaHandle.gchSystemCode.AddrOfPinnedObject()
            ' 排他制御
            PollingInfo.bytTimeSlot = 0
            ' ｶｰﾄﾞｲﾝﾌｫﾒｰｼｮﾝ
            Dim intReturnCode As Integer
            ' A one-byte buffer whose single element is passed by reference to receive the card
            ' count.
            Dim bytCardCount As Byte() = New Byte(0) {}
            ' ｶｰﾄﾞ数
            Dim CardInformation As StructureCardInformation 'ｶｰﾄﾞ情報を格納する構造体
            Dim byttmpIdm(7) As Byte '変換されたIDm(1つのｶｰﾄﾞ)を格納する配列
            Dim byttmpPmm(7) As Byte '変換されたPMm(1つのｶｰﾄﾞ)を格納する配列
            FelicaHandle.gchCardIdm = System.Runtime.InteropServices.GCHandle.Alloc(byttmpIdm, System.Runtime.InteropServices.GCHandleType.Pinned)
            ' The addresses are IntPtr, so they stay whole in a 64-bit process.
            CardInformation.lngCardIdm = FelicaHandle.gchCardIdm.AddrOfPinnedObject()
            FelicaHandle.gchCardPmm = System.Runtime.InteropServices.GCHandle.Alloc(byttmpPmm, System.Runtime.InteropServices.GCHandleType.Pinned)
            CardInformation.lngCardPmm = FelicaHandle.gchCardPmm.AddrOfPinnedObject()
            'ｶｰﾄﾞﾊﾟﾗﾒｰﾀ
            intReturnCode = Felica.PollingAndGetCardInformation(PollingInfo, bytCardCount(0), CardInformation)
            If intReturnCode = 0 Then '失敗
            Else
                ' Only the IDm is turned into text; the PMm bytes are read but not returned.
                Result = PrintVector("", byttmpIdm)
                'GarbageCollectを促す()
                '再ハンドル取得し直すのに、古いハンドルが残っていると例外になる()
                GC.Collect()
            End If
        Catch ex As Exception

        End Try
        Return Result
    End Function
    '******************************************************************
    Function CreateTable(ByVal tablename As String) As Boolean
        '******************************************************************
        '　機能：テーブル作成
        '　引数：テーブル名
        '　戻値：正常 True
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wSQL As String = ""
            wSQL = wSQL & "Select RDB$RELATION_NAME AS TableName from RDB$RELATIONS "
            ' Relation names in the catalog are padded with spaces, hence the trim. Unquoted
            ' identifiers in the CREATE statements below are stored in uppercase, so tablename
            ' must be passed in uppercase, as in the Case labels, e.g. "T_RECORD"; a lowercase
            ' name is not found.
            wSQL = wSQL & "where RDB$SYSTEM_FLAG = 0 and trim(RDB$RELATION_NAME) = '" & Replace(tablename, "'", "''") & "' ORDER BY RDB$RELATION_NAME "
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            ' EOF means the table is missing and its CREATE statement is built. A name with no
            ' Case below leaves wSQL holding the catalog query, which is simply run again, so
            ' nothing is created and True is returned.
            If rs.EOF Then
                Select Case tablename
                    Case "T_RECORD" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table T_Record ( "
                        wSQL = wSQL & "Generation_Code	VARCHAR(4), "
                        wSQL = wSQL & "Personal_ID VARCHAR(50), "
                        wSQL = wSQL & "Record_Date DATE,"
                        wSQL = wSQL & "Enters_Date TIMESTAMP, "
                        wSQL = wSQL & "Exit_Date TIMESTAMP, "
                        wSQL = wSQL & "Target_Code VARCHAR(50), "
                        wSQL = wSQL & "Stamp INTEGER, "
                        wSQL = wSQL & "Record_Place VARCHAR(50), "
                        wSQL = wSQL & "Memo1      VARCHAR(200) ,"
                        wSQL = wSQL & "Memo2      VARCHAR(200) ,"
                        wSQL = wSQL & "Memo3      VARCHAR(200) ,"
                        wSQL = wSQL & "Memo4      VARCHAR(200) ,"
                        wSQL = wSQL & "Memo5      VARCHAR(200) ,"
                        ' A record is keyed by generation, person, record date and entry
                        ' timestamp, so one person can have several entries on the same day.
                        wSQL = wSQL & "PRIMARY KEY (Generation_Code,Personal_ID,Record_Date,Enters_Date) "
                        wSQL = wSQL & ") "
                    Case "T_CONFIG" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table t_Config ( "
                        wSQL = wSQL & "KEY1 Varchar(128), "
                        wSQL = wSQL & "KEY2 Varchar(128), "
                        wSQL = wSQL & "Value1 Varchar(255), "
                        wSQL = wSQL & "Value2 Varchar(255), "
                        wSQL = wSQL & "Comment Varchar(255), "
                        wSQL = wSQL & "PRIMARY KEY (KEY1,KEY2) "
                        wSQL = wSQL & ") "
                    Case "T_MEMBER" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table t_Member ( "
                        wSQL = wSQL & "Generation_Code VARCHAR(4), "
                        wSQL = wSQL & "Personal_ID VARCHAR(50), "
                        wSQL = wSQL & "name VARCHAR(100), "
                        wSQL = wSQL & "Mail_Address VARCHAR(100), "
                        ' Birthday is a DATE column, which GetMember turns back into text with its
                        ' decode expression.
                        wSQL = wSQL & "Birthday Date, "
                        wSQL = wSQL & "Sex CHAR(1), "
                        wSQL = wSQL & "Adress VARCHAR(255), "
                        wSQL = wSQL & "Telphone1 VARCHAR(20), "
                        wSQL = wSQL & "Telphone2 VARCHAR(20), "
                        wSQL = wSQL & "Company VARCHAR(100), "
                        wSQL = wSQL & "Post VARCHAR(100), "
                        wSQL = wSQL & "Section VARCHAR(100), "
                        wSQL = wSQL & "Charge VARCHAR(100), "
                        wSQL = wSQL & "Mail_Trans_Division VARCHAR(10), "
                        wSQL = wSQL & "Title VARCHAR(10), "
                        wSQL = wSQL & "Title_Position VARCHAR(10), "
                        wSQL = wSQL & "Total_Stamp INTEGER,	 "
                        wSQL = wSQL & "Memo1 VARCHAR(255), "
                        wSQL = wSQL & "Memo2 VARCHAR(255), "
                        wSQL = wSQL & "Memo3 VARCHAR(255), "
                        wSQL = wSQL & "Memo4 VARCHAR(255), "
                        wSQL = wSQL & "Memo5 VARCHAR(255), "
                        ' These three FLOAT columns hold the limit, cumulative and excess values
                        ' that GetRuikeiTime compares with stay minutes.
                        wSQL = wSQL & "limit_time FLOAT,	 "
                        wSQL = wSQL & "ruiseki_time FLOAT,	 "
                        wSQL = wSQL & "chouka_time FLOAT,	 "
                        wSQL = wSQL & "PRIMARY KEY (Generation_Code,Personal_ID) "
                        wSQL = wSQL & ") "
                    Case "T_TARGET" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table t_Target ( "
                        wSQL = wSQL & "Target_Code Varchar(50), "
                        wSQL = wSQL & "Target_Name Varchar(255), "
                        wSQL = wSQL & "Font_NM    VARCHAR(25) ,"
                        wSQL = wSQL & "Font_SIZE  VARCHAR(25) ,"
                        wSQL = wSQL & "Font_Color VARCHAR(25) ,"
                        wSQL = wSQL & "Font_Bold   VARCHAR(25) ,"
                        wSQL = wSQL & "Font_Italic VARCHAR(25) , "
                        wSQL = wSQL & "BG_Color   VARCHAR(25) ,"
                        wSQL = wSQL & "Memo1      VARCHAR(25) ,"
                        wSQL = wSQL & "Memo2      VARCHAR(25) ,"
                        wSQL = wSQL & "Memo3      VARCHAR(25) ,"
                        wSQL = wSQL & "Memo4      VARCHAR(25) ,"
                        wSQL = wSQL & "Memo5      VARCHAR(25) ,"
                        wSQL = wSQL & "PRIMARY KEY (Target_Code) "
                        wSQL = wSQL & ") "
                    Case "T_GROUP" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table T_Group ( "
                        wSQL = wSQL & "Group_ID Varchar(50), "
                        wSQL = wSQL & "Group_Name Varchar(255), "
                        wSQL = wSQL & "Mail_Subject VARCHAR(255), "
                        wSQL = wSQL & "Mail_Body VARCHAR(1000), "
                        wSQL = wSQL & "Mail_Subject_NotEnt VARCHAR(255), "
                        wSQL = wSQL & "Mail_Body_NotEnt VARCHAR(1000), "
                        wSQL = wSQL & "PRIMARY KEY (Group_ID) "
                        wSQL = wSQL & ") "
                    Case "T_GENERATION" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table T_Generation ( "
                        wSQL = wSQL & "Generation_Code VARCHAR(4), "
                        wSQL = wSQL & "Generation_Name VARCHAR(100), "
                        wSQL = wSQL & "Master_Division VARCHAR(10), "
                        wSQL = wSQL & "Start_Date TIMESTAMP, "
                        wSQL = wSQL & "End_Date TIMESTAMP, "
                        wSQL = wSQL & "PRIMARY KEY (Generation_Code) "
                        wSQL = wSQL & ") "
                    Case "T_AFFILIATION" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table T_Affiliation ( "
                        wSQL = wSQL & "Group_ID VARCHAR(50), "
                        wSQL = wSQL & "Generation_Code VARCHAR(4), "
                        wSQL = wSQL & "Personal_ID VARCHAR(50), "
                        wSQL = wSQL & "Default_Dvn VARCHAR(10), "
                        wSQL = wSQL & "PRIMARY KEY (Personal_ID,Group_ID,Generation_Code) "
                        wSQL = wSQL & ") "
                    Case "T_MESSAGE" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table T_Message ( "
                        wSQL = wSQL & "Generation_Code VARCHAR(4), "
                        wSQL = wSQL & "Personal_ID VARCHAR(50), "
                        wSQL = wSQL & "Message VARCHAR(1000), "
                        wSQL = wSQL & "FontSize INTEGER, "
                        wSQL = wSQL & "Regist_Date TIMESTAMP,	 "
                        wSQL = wSQL & "Read_Date TIMESTAMP,	 "
                        wSQL = wSQL & "PRIMARY KEY (Generation_Code,Personal_ID) "
                        wSQL = wSQL & ") "
                    Case "T_MAILTRANSLOG" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table T_MailTransLog ( "
                        wSQL = wSQL & "Trans_Date TIMESTAMP, "
                        wSQL = wSQL & "bcc VARCHAR(1000), "
                        wSQL = wSQL & "Subject VARCHAR(1000), "
                        wSQL = wSQL & "Body VARCHAR(2000), "
                        ' Trans_Date alone is the key, so the mail log holds at most one row per
                        ' timestamp.
                        wSQL = wSQL & "PRIMARY KEY (Trans_Date) "
                        wSQL = wSQL & ") "
                    Case "T_DISRECORD" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table T_DisRecord ( "
                        wSQL = wSQL & "Generation_Code VARCHAR(4), "
                        wSQL = wSQL & "Personal_ID VARCHAR(50), "
                        wSQL = wSQL & "Record_Date DATE, "
                        wSQL = wSQL & "Enters_Date TIMESTAMP, "
                        wSQL = wSQL & "Exit_Date TIMESTAMP, "
                        wSQL = wSQL & "PRIMARY KEY (Generation_Code,Personal_ID,Record_Date,Enters_Date) "
                        wSQL = wSQL & ") "
                    Case "T_CALENDAR" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table T_Calendar ( "
                        wSQL = wSQL & "Generation_Code	VARCHAR(4), "
                        wSQL = wSQL & "Group_ID VARCHAR(50), "
                        wSQL = wSQL & "ymd date, "
                        ' The flags are text columns holding 'TRUE' or 'FALSE', which
                        ' GetTodayNonEnt compares through upper().
                        wSQL = wSQL & "send_flg VARCHAR(5), "
                        wSQL = wSQL & "hhmm VARCHAR(5), "
                        wSQL = wSQL & "Result_flg VARCHAR(5), "
                        wSQL = wSQL & "PRIMARY KEY (Generation_Code,Group_ID,ymd) "
                        wSQL = wSQL & ") "
                    Case "T_PLACE" 'テーブル作成
                        wSQL = ""
                        wSQL = wSQL & "create table t_Place ( "
                        wSQL = wSQL & "place_Code Varchar(50), "
                        wSQL = wSQL & "place_Name Varchar(255), "
                        wSQL = wSQL & "PRIMARY KEY (place_Code) "
                        wSQL = wSQL & ") "
                End Select
                Console.Write(wSQL & vbCrLf)
                WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
                ' The DDL runs inside the transaction opened above and becomes permanent at the
                ' commit.
                cn.Execute(wSQL)
            Else
                Console.Write(tablename & " exsist" & vbCrLf)
                WriteTraceLog(wClassName & "." & wMethodName & " " & tablename & " exsist")
            End If
            cn.CommitTrans()
            cn.Close()
            Return True
        Catch ex As Exception
            ' A failure shows message 0 with the exception text and returns False.
            WriteTraceLog(wClassName & "." & wMethodName & " [CreateTable]エラー" & ex.ToString)
            MsgBox(G_MessageArry(0) & vbCrLf & ex.ToString)
            Return False
        End Try
    End Function
    '******************************************************************
    Function Create_User() As String
        '******************************************************************
        '　機能：briladexユーザー作成
        '　引数：
        '　戻値：
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        ' Runs gsec through the command shell, so gsec must be on PATH. Returns gsec's standard
        ' output. Error output is not redirected, so a failure shows only as missing text.
        ' The passwords stay off the command line: the administrator goes in gsec's environment
        ' (ISC_USER, ISC_PASSWORD) and the add command through its standard input.
        Create_User = ""
        Dim p As New System.Diagnostics.Process()
        p.StartInfo.FileName = System.Environment.GetEnvironmentVariable("ComSpec")
        p.StartInfo.UseShellExecute = False 'シェル機能を使用しない
        p.StartInfo.RedirectStandardOutput = True ' 標準出力をリダイレクト
        p.StartInfo.RedirectStandardInput = True ' 命令は標準入力から渡す
        p.StartInfo.CreateNoWindow = True ' コンソール枠の非表示
        p.StartInfo.EnvironmentVariables("ISC_USER") = "sysdba"
        p.StartInfo.EnvironmentVariables("ISC_PASSWORD") = "masterkey"
        p.StartInfo.Arguments = "/c " & "gsec"
        p.Start()
        p.StandardInput.WriteLine("add briladex -pw DB_PASSWORD")
        ' Closing standard input marks the end of input, so gsec finishes after the single command
        ' instead of waiting for more.
        p.StandardInput.Close()
        ' Output is read to the end before waiting for exit, so a large output cannot stall the
        ' child process on a full pipe.
        Dim result As String = p.StandardOutput.ReadToEnd()
        Console.Write(result & vbCrLf)
        WriteTraceLog(wClassName & "." & wMethodName & " " & result)
        p.WaitForExit()
        p.Close()
        Create_User = result
    End Function
    '******************************************************************
    Function Create_DataBase() As String
        '******************************************************************
        '　機能：ローカル用データベース作成
        '　引数：
        '　戻値：
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Create_DataBase = ""
        ' In client mode nothing is created and an empty string is returned; otherwise the
        ' database file is created under the executable's database folder only if it does not
        ' exist yet.
        If G_Client_Mode Then
        Else
            ' When the file already exists the routine only logs and returns an empty string.
            If System.IO.File.Exists(GetExeAppPath() & "\database\BRILADEX.fdb") Then
                Console.Write("BRILADEX.fdb already exist" & vbCrLf)
                WriteTraceLog(wClassName & "." & wMethodName & " BRILADEX.fdb already exist")
            Else
                ' The database folder is created first if it is missing, so the file path in the
                ' CREATE DATABASE statement points into an existing directory.
                If System.IO.Directory.Exists(GetExeAppPath() & "\database\") Then
                Else
                    System.IO.Directory.CreateDirectory(GetExeAppPath() & "\database\")
                End If
                'データーベース作成
                Dim p As New System.Diagnostics.Process()
                p.StartInfo.FileName = System.Environment.GetEnvironmentVariable("ComSpec")
                p.StartInfo.UseShellExecute = False 'シェル機能を使用しない
                p.StartInfo.RedirectStandardOutput = True ' 標準出力をリダイレクト
                p.StartInfo.RedirectStandardInput = True ' 命令は標準入力から渡す
                p.StartInfo.CreateNoWindow = True ' コンソール枠の非表示
                ' The CREATE DATABASE statement goes to isql's standard input, so neither the
                ' password nor the path is on the command line. SJIS_0208 as the default
                ' character set lets columns hold Japanese text.
                p.StartInfo.Arguments = "/c " & "isql -e -m "
                p.Start()
                p.StandardInput.WriteLine("create database " & "'" & GetExeAppPath() & "\database\BRILADEX.fdb' " & "user 'briladex' password 'DB_PASSWORD' " & " DEFAULT CHARACTER SET SJIS_0208;")
                p.StandardInput.Close()
                ' As in Create_User, output is read to the end before waiting for exit, so a large
                ' output cannot stall the child process.
                Dim result As String = p.StandardOutput.ReadToEnd()
                Console.Write(result & vbCrLf)
                WriteTraceLog(wClassName & "." & wMethodName & " " & result)
                p.WaitForExit()
                p.Close()
                Create_DataBase = result
                ' The first-run guidance is shown after isql returns, whatever its output says;
                ' each "|" marks where a line break is put in.
                Dim wMessageWork As String = "初期パスワードは MANAGER です。|最初にご利用の場合は、まず設定メニューから|[基本][操作画面][世代とグループ][メンバー]の設定を行ってください。|詳細はヘルプを参照してください。"
                MsgBox(Replace(wMessageWork, "|", vbCrLf))
            End If
        End If
    End Function
    '******************************************************************
    Sub SetFolderSelect(ByVal wTextBox As System.Windows.Forms.TextBox, Optional ByVal Dir As String = "")
        '機能：
        '引数：
        '戻値：
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim oFolder As New FolderBrowserDialog
        ' The dialog always opens on the executable's folder; the chosen path is written to the
        ' text box only on OK.
        oFolder.SelectedPath = GetExeAppPath()  '最初に表示するフォルダ 
        oFolder.ShowNewFolderButton = True      'newボタンの表示
        If oFolder.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            wTextBox.Text = oFolder.SelectedPath
        End If
        oFolder.Dispose()
    End Sub
    '******************************************************************
    Function GetMac()
        '******************************************************************
        Try
            ''すべてのネットワークインターフェイスの情報を取得する
            Dim adapters As System.Net.NetworkInformation.NetworkInterface() _
                = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            ''取得した情報をすべて表示する
            For Each adapter As System.Net.NetworkInformation.NetworkInterface In adapters

                '動作していないものは除く
                If adapter.OperationalStatus = System.Net.NetworkInformation.OperationalStatus.Up Then

                    ' For each adapter that is up, its name, description, unicast addresses,
                    ' gateways and physical address are written to the console.
                    Console.WriteLine(adapter.Name)
                    Console.WriteLine(adapter.Description)
                    ''IPアドレスなどの情報を取得した
                    Dim ipProps As System.Net.NetworkInformation.IPInterfaceProperties = adapter.GetIPProperties()

                    'ユニキャストアドレスを列挙する
                    Dim addrList As System.Net.NetworkInformation.UnicastIPAddressInformationCollection = ipProps.UnicastAddresses
                    For Each info As System.Net.NetworkInformation.UnicastIPAddressInformation In addrList
                        Console.WriteLine(info.Address.ToString())
                    Next

                    'ゲートウェイアドレスを列挙する
                    Dim gatewayList As System.Net.NetworkInformation.GatewayIPAddressInformationCollection = ipProps.GatewayAddresses
                    For Each info As System.Net.NetworkInformation.GatewayIPAddressInformation In gatewayList
                        Console.WriteLine(info.Address.ToString())
                    Next

                    '物理アドレスを表示する
                    Dim phyAddr As System.Net.NetworkInformation.PhysicalAddress = adapter.GetPhysicalAddress()
                    Console.WriteLine(phyAddr.ToString())

                    '物理アドレス
                    If "00000000000000E0" <> phyAddr.ToString() And "" <> phyAddr.ToString() Then
                        ' Reached only when the physical address, written as uppercase hex digits
                        ' without separators, is non-empty and differs from the fixed value tested
                        ' above. The loop never exits early, so the last qualifying adapter wins;
                        ' if none qualifies the function returns Nothing, and an exception returns
                        ' an empty string.
                        GetMac = phyAddr.ToString()
                    End If

                End If
            Next
        Catch ex As Exception
            Return ""
        End Try
    End Function
    '******************************************************************
    Function CreateCalendar() As Boolean
        '　機能：カレンダー再生成（１年間）
        '　引数：
        '　戻値：
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim wSQL As String
        Dim x, w, index1 As Integer
        Dim GenerateFlg As Boolean = False
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wDate As DateTime = DateTime.Now
            Dim wCreateDate As DateTime
            '再生成
            For x = 365 To 0 Step -1
                If GenerateFlg = True Then
                    Exit For
                End If
                '365日先まで生成（1年分）
                wCreateDate = wDate.AddDays(x)
                Debug.Print(wCreateDate.ToShortDateString)
                '世代分繰り返し
                For index1 = 0 To UBound(G_GenArray) - 1
                    If GenerateFlg = True Then
                        Exit For
                    End If
                    For w = 0 To UBound(G_GroupArray) - 1
                        wSQL = ""
                        ' The date goes into the SQL as the current culture's short date text,
                        ' which the database must be able to read as a date; codes have single
                        ' quotes doubled.
                        wSQL = wSQL & "select * from t_calendar where GENERATION_CODE = '" & Replace(G_GenArray(index1).Generation_Code, "'", "''") & "' and Group_ID = '" & Replace(G_GroupArray(w).Group_Code, "'", "''") & "' and ymd = '" & wCreateDate.ToShortDateString() & "'"
                        Console.Write(wSQL & vbCrLf)
                        WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
                        rs = cn.Execute(wSQL)
                        If rs.EOF Then
                            wSQL = ""
                            ' New rows start with send_flg and result_flg 'FALSE' and no hhmm
                            ' time.
                            wSQL = wSQL & "insert into t_calendar (Generation_Code,ymd,Group_id,send_flg,hhmm,result_flg) values ('" & Replace(G_GenArray(index1).Generation_Code, "'", "''") & "','" & wCreateDate.ToShortDateString() & "','" & Replace(G_GroupArray(w).Group_Code, "'", "''") & "','FALSE',Null,'FALSE')"
                            Console.Write(wSQL & vbCrLf)
                            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
                            cn.Execute(wSQL)
                        Else
                            ' Setting GenerateFlg and leaving the group loop makes the generation
                            ' loop and then the day loop exit at their next check.
                            GenerateFlg = True
                            Exit For
                        End If
                    Next
                Next
            Next
            ' All inserts are committed together; any failure rolls back every insert of this call
            ' and returns False.
            cn.CommitTrans()
            cn.Close()
            Return True
        Catch ex As Exception
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & " [CreateCalendar]エラー" & ex.ToString)
            Return False
        End Try
    End Function
    '******************************************************************
    Function GetTodayNonEnt() As Boolean
        '　機能：本日の未入室お知らせ送信対象を配列にロード
        '　引数：
        '　戻値：
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        ' The outcome is reported through TodayNonEnt and wTodayNonEnt rather than through the
        ' function's own return value; TodayNonEnt starts False and turns True at the first row.
        TodayNonEnt = False
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim wSQL As String
        Dim x As Integer
        Dim wCount As Integer
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wDate As DateTime = DateTime.Now
            wSQL = ""
            ' Selects today's calendar rows whose send flag is TRUE and whose result flag is
            ' FALSE, in any letter case; the date is written as the current culture's short date
            ' text.
            wSQL = wSQL & "select GENERATION_CODE,group_id,hhmm from t_calendar where ymd = '" & wDate.ToShortDateString() & "' and upper(send_flg) = 'TRUE' and upper(result_flg) ='FALSE'"
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            rs = cn.Execute(wSQL)
            For x = 0 To rs.RecordCount - 1
                TodayNonEnt = True
                wCount = wCount + 1
                ' wCount starts at 0 and the array is grown to wCount after each increment, so
                ' three rows leave entries 0 to 2 filled and an upper bound of 3. The array is not
                ' reset before the query, so when no row matches it keeps whatever an earlier call
                ' left in it.
                ReDim Preserve wTodayNonEnt(wCount)
                wTodayNonEnt(wCount - 1).Generation_Code = rs.Fields("GENERATION_CODE").Value.ToString
                wTodayNonEnt(wCount - 1).Group_Id = rs.Fields("group_id").Value.ToString
                wTodayNonEnt(wCount - 1).hhmm = rs.Fields("hhmm").Value.ToString
                wTodayNonEnt(wCount - 1).Send_Flg = False
                Debug.Print("送信対象:" & wTodayNonEnt(wCount - 1).Generation_Code & " " & wTodayNonEnt(wCount - 1).Group_Id & " " & wTodayNonEnt(wCount - 1).hhmm & " " & wTodayNonEnt(wCount - 1).Send_Flg)
                rs.MoveNext()
            Next
            cn.CommitTrans()
            cn.Close()
        Catch ex As Exception
            ' A failure rolls back, closes and logs only; no message box is shown.
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & " [GetTodayNonEnt]エラー" & ex.ToString)
        End Try
    End Function
    '******************************************************************
    Function GetRuikeiTime(ByVal wGen As String, ByVal wCode As String, ByVal StartTime As DateTime, ByVal EndTime As DateTime, ByRef RuikeiTime As Double, ByRef ChoukaTime As Double, ByRef LimitCheckFlg As Boolean, ByVal mode As Boolean) As Boolean
        '　機能：累積時間取得
        '　引数：
        '　戻値：  
        '******************************************************************
        Dim st As New StackTrace(False)
        '現在のメソッドクラス名の取得
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        '現在のメソッド名の取得
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim wSQL As String
        Try
            cn.Open(G_cst, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            cn.BeginTrans()
            Dim wDate As DateTime = DateTime.Now
            '累積時間取得
            wSQL = ""
            wSQL = wSQL & "select limit_time,ruiseki_time,chouka_time from t_member where "
            wSQL = wSQL & "Generation_Code ='" & Replace(wGen, "'", "''") & "' and "
            wSQL = wSQL & "Personal_ID ='" & Replace(wCode, "'", "''") & "'"
            Console.Write(wSQL & vbCrLf)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
            ' Reads the member's limit, cumulative and excess values; a missing member or a null
            ' value makes the reads below throw, which ends in the Catch and leaves the ByRef
            ' outputs as they were.
            rs = cn.Execute(wSQL)
            '上限時間チェック
            If mode = False Then
                If Double.Parse(rs.Fields("ruiseki_time").Value.ToString) >= Double.Parse(rs.Fields("limit_time").Value.ToString) Then
                    LimitCheckFlg = True
                Else
                    LimitCheckFlg = False
                End If
                cn.CommitTrans()
                cn.Close()
                Exit Function
            End If
            Dim tUntil As TimeSpan
            tUntil = New TimeSpan(EndTime.Subtract(StartTime).Ticks)
            Dim wTotalMin As Long
            ' The stay is counted in whole minutes, the same way CalcTime counts it.
            wTotalMin = tUntil.Days * 24 * 60 + tUntil.Hours * 60 + tUntil.Minutes
            WriteTraceLog(wClassName & "." & wMethodName & "GetRuikeiTime 入室時間:" & wTotalMin)
            Dim wResult As Double
            wResult = wTotalMin
            '累積加算値と上限時間を比較
            If Double.Parse(rs.Fields("ruiseki_time").Value.ToString) + wResult >= Double.Parse(rs.Fields("limit_time").Value.ToString) Then
                '超過時間あり
                ChoukaTime = wResult - (Double.Parse(rs.Fields("limit_time").Value.ToString) - Double.Parse(rs.Fields("ruiseki_time").Value.ToString))
                ' With a limit of 600, a cumulative 550 and an 80-minute stay, 550 + 80 = 630
                ' reaches the limit, so ChoukaTime = 80 - (600 - 550) = 30, RuikeiTime = 80 - 30 =
                ' 50 and the flag is True. RuikeiTime is the part of this stay within the limit,
                ' not a new total, and nothing is written back to t_member here.
                RuikeiTime = wResult - ChoukaTime
                LimitCheckFlg = True
            Else
                '超過時間なし
                RuikeiTime = wResult
                ' Below the limit the whole stay counts: a 20-minute stay in the same case gives
                ' RuikeiTime 20 and ChoukaTime 0.
                ChoukaTime = 0
                LimitCheckFlg = False
            End If
            cn.CommitTrans()
            cn.Close()
        Catch ex As Exception
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & " [GetRuikeiTime]エラー" & ex.ToString)
        End Try
    End Function
    '******************************************************************
    Function ToColor(ByVal wColor As String) As Color
        '　機能："R,G,B" の色 (読めなければ白)
        '******************************************************************
        Dim StrX() As String = Split(wColor & ",,", ",")
        ' Appending ",," guarantees at least three parts, so a short value such as "255,0" gives
        ' an empty third part, fails the numeric test and yields white, while "12,34,56" gives
        ' that RGB color. The module's IsNumeric accepts text such as "1.5" that Integer.Parse
        ' then rejects, and FromArgb throws ArgumentException outside 0 to 255, so each part must
        ' be an integer in that range.
        If Not (IsNumeric(StrX(0)) And IsNumeric(StrX(1)) And IsNumeric(StrX(2))) Then Return Color.White
        Return Color.FromArgb(Integer.Parse(StrX(0)), Integer.Parse(StrX(1)), Integer.Parse(StrX(2)))
    End Function
    '******************************************************************
    Sub RollbackAndClose(ByVal cn As ADODB.Connection)
        '　機能：エラー時、開いている接続ならトランザクションを取り消して閉じる
        '　引数：接続
        '******************************************************************
        If cn.State = ADODB.ObjectStateEnum.adStateOpen Then
            ' RollbackTrans requires a transaction begun on this connection, so this is meant for
            ' connections that called BeginTrans; a connection that never opened is left alone.
            cn.RollbackTrans()
            cn.Close()
        End If
    End Sub
    '******************************************************************
    Function ExecuteCommand(ByVal cn As ADODB.Connection, ByVal wSQL As String, ByVal ParamArray wValues() As Object) As ADODB.Recordset
        '　機能：パラメータ付きSQLの実行（値は ? の順に渡す）
        '　引数：接続,SQL,値
        '　戻値：結果
        '******************************************************************
        Dim st As New StackTrace(False)
        '呼出し元のクラス名とメソッド名
        Dim wClassName As String = st.GetFrame(1).GetMethod.ReflectedType.FullName
        ' Frame 1 is the caller, so the trace line carries the calling routine's name rather than
        ' ExecuteCommand's.
        Dim wMethodName As String = st.GetFrame(1).GetMethod.Name
        Console.Write(wSQL & vbCrLf)
        WriteTraceLog(wClassName & "." & wMethodName & " " & wSQL)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = wSQL
        ' Each value becomes an input parameter of type adVarChar with size 255, appended in
        ' order, so the values must follow the order of the ? markers in wSQL.
        For Each wValue As Object In wValues
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, wValue))
        Next
        ' The recordset comes from the caller's connection, and the caller still owns that
        ' connection, any transaction on it, and closing it.
        Return cmd.Execute()
    End Function
End Module
