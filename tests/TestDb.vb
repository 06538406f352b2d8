Imports System.Diagnostics
Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A database of each test's own: made through the Firebird server as briladex, then the program
''' itself (SafetyManager6.exe, started on it with host:path) creates and seeds its tables.
''' </summary>
Public Module TestDb
    Public ReadOnly Root As String = "/tmp/sm6-tests"

    ''' <summary>
    ''' Makes a fresh folder with a random 8-character suffix. The folder is owned by the firebird
    ''' user, so the server can create the file there. It then creates an empty database; its tables
    ''' come from the program's first start.
    ''' </summary>
    Public Function NewDatabase(ByVal name As String) As String
        Dim dir As String = Path.Combine(Root, name & "-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(dir)
        Run("chown", "firebird:firebird " & dir)
        Dim db As String = Path.Combine(dir, "BRILADEX.fdb")
        ' Run passes "-q" as the argument and the create statement as one line of standard input.
        Run("isql-fb", "-q", "create database 'localhost:" & db & "' user 'briladex' password 'DB_PASSWORD' DEFAULT CHARACTER SET SJIS_0208;")
        Return db
    End Function

    ''' <summary>Starts the program on db (and args), waits until ready (by default: its start has stored FIRSTDATE), runs whileRunning, and ends it.</summary>
    Public Function StartProgram(ByVal db As String, Optional ByVal whileRunning As Action = Nothing, Optional ByVal args As String = "", Optional ByVal ready As Func(Of Boolean) = Nothing) As String
        ' By default, the test is ready once the start has written the FIRSTDATE row.
        If ready Is Nothing Then ready = Function() Count("select count(*) from t_config where key1 = 'LICENSE' and key2 = 'FIRSTDATE'") > 0
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SafetyManager6.exe")
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", exe & " localhost:" & db & " " & args) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Path.GetDirectoryName(exe)})
        Dim output As New System.Text.StringBuilder
        ' Output arrives on another thread, so appending and the final read both lock the builder.
        AddHandler p.OutputDataReceived, Sub(s, e)
                                             SyncLock output
                                                 output.AppendLine(e.Data)
                                             End SyncLock
                                         End Sub
        p.BeginOutputReadLine()
        ' Points G_cst at this database, so the ready check and whileRunning query it.
        UseDatabase(db)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Try
            ' Polls every 500 ms for up to 90 s. Errors raised before the tables exist are
            ' swallowed and the check is tried again. A timeout ends the loop without failing.
            Do While sw.Elapsed.TotalSeconds < 90
                Threading.Thread.Sleep(500)
                Try
                    If ready() Then
                        ' Gives the start another 1.5 s beyond the ready point before whileRunning
                        ' acts on the program.
                        Threading.Thread.Sleep(1500)
                        If whileRunning IsNot Nothing Then whileRunning()
                        Exit Do
                    End If
                Catch ex As Exception
                End Try
            Loop
        Finally
            ' The program is always ended, even when it never got ready or whileRunning threw.
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
        End Try
        SyncLock output
            Return output.ToString()
        End SyncLock
    End Function

    Public Sub UseDatabase(ByVal db As String)
        ' The connection string read by the program's database code and by Exec.
        G_cst = "SERVER=localhost; DATABASE=localhost:" & db & ";CHARSET=SJIS_0208;UID=briladex; PWD=DB_PASSWORD"
    End Sub

    ''' <summary>A started database, with the program's arrays loaded as its start loads them.</summary>
    Public Function LoadedDatabase(ByVal name As String) As String
        ' Started once so the program creates and seeds the tables. The arrays are then loaded in
        ' this test process.
        Dim db As String = NewDatabase(name)
        StartProgram(db)
        UseDatabase(db)
        Reload()
        Return db
    End Function

    Public Sub Reload()
        ' settings that no row of t_config sets go back to their start values, as in a new process
        For Each f As Reflection.FieldInfo In GetType(F_Parent).Assembly.GetType("SafetyManager6.Define").GetFields()
            ' Sets every non-constant, non-array field of Define back to Nothing. G_cst is kept so
            ' the current database stays selected. Arrays are refilled below instead.
            If Not f.IsLiteral And Not f.FieldType.IsArray And f.Name <> "G_cst" Then f.SetValue(Nothing, Nothing)
        Next
        InitialDataGet()
        ' GetExeAppPath() is "" under the test runner: the texts come from the exe's own Label.ini
        Dim ini As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Label.ini")
        ' Loads 50 messages (M00–M49) and 1000 labels (L000–L999).
        For i As Integer = 0 To 49
            G_MessageArry(i) = GetIni("MESSAGE", "M" & i.ToString("00"), "", ini)
        Next
        For i As Integer = 0 To 999
            G_LabelArry(i) = GetIni("LABEL", "L" & i.ToString("000"), "", ini)
        Next
        G_Menu_Setting = GetIni("SYSTEM", "S07", "", ini)
        ' Uses And rather than AndAlso, so every loader runs, and all of them must return True.
        Assert.True(GetPlace() And GetMember() And GetTarget() And GetGroup() And GetGen() And GetAffiliation())
    End Sub

    Public Sub Settings(ByVal key1 As String, ByVal ParamArray keyValues() As String)
        ' Takes key2 and value pairs, so keyValues needs an even length. It reloads afterward so
        ' the arrays see the new settings.
        For i As Integer = 0 To keyValues.Length - 1 Step 2
            Assert.True(SetConfig(key1, keyValues(i), keyValues(i + 1), ""))
        Next
        Reload()
    End Sub

    Public Function Exec(ByVal sql As String) As ADODB.Recordset
        Dim cn As New ADODB.Connection
        cn.Open(G_cst)
        Try
            Return cn.Execute(sql)
        Finally
            cn.Close()
        End Try
    End Function

    Public Function Count(ByVal sql As String) As Integer
        ' Reads the column by the name "count", so queries must leave count(*) without an alias.
        Return CInt(Exec(sql).Fields("count").Value)
    End Function

    Public Function Scalar(ByVal sql As String) As String
        ' Prepends "select", so callers alias the wanted value as v.
        Dim rs As ADODB.Recordset = Exec("select " & sql)
        ' Returns Nothing when no row matches.
        Return If(rs.EOF, Nothing, rs.Fields("V").Value.ToString())
    End Function

    Private Sub Run(ByVal file As String, ByVal args As String, Optional ByVal input As String = Nothing)
        ' Standard input is redirected only when there is input to write.
        Dim p As Process = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardInput = input IsNot Nothing})
        If input IsNot Nothing Then
            p.StandardInput.WriteLine(input)
            p.StandardInput.Close()
        End If
        p.WaitForExit()
    End Sub
End Module

''' <summary>A generation of this year, a group with both mail templates and two members in it.</summary>
Friend Module Roster
    Public Sub AddRoster()
        ' The generation runs from 10 days ago to 300 days ahead, so today always falls inside it.
        Exec("insert into t_generation values ('G1', '2026年度', 'True', '" & Now.AddDays(-10).ToString("yyyy/MM/dd") & "', '" & Now.AddDays(300).ToString("yyyy/MM/dd") & "')")
        ' A group with both entry/exit templates and both not-yet-entered templates, using
        ' placeholders in braces.
        Exec("insert into t_group values ('GR1', '作業班', '{NAME}さん{IO}', '{DATE} {TIME} {I:入室しました}{O:退室しました} 滞在{STAY}分 {POINT}点', '未入室 {NAME}', '{NAME}さんは本日まだ入室していません')")
        AddMember("M001", "山田 太郎", "yamada@example.com")
        AddMember("M002", "佐藤 花子", "sato@example.com")
    End Sub

    Public Sub AddMember(ByVal id As String, ByVal name As String, ByVal mail As String)
        Exec("insert into t_member (Generation_Code, Personal_ID, name, Mail_Address, Birthday, Mail_Trans_Division, Title, Title_Position, Total_Stamp, limit_time, ruiseki_time, chouka_time) " &
             "values ('G1', '" & id & "', '" & name & "', '" & mail & "', '1990/01/01', 'True', '', 'False', 0, 600, 0, 0)")
        Exec("insert into t_affiliation values ('GR1', 'G1', '" & id & "', 'True')")
    End Sub

    Public Function Member(ByVal id As String) As Struct_Member
        ' Indexes G_MemberArray with SearchMember's result minus one.
        Return G_MemberArray(SearchMember("G1", id) - 1)
    End Function
End Module

''' <summary>Answers a modal dialog: a timer ticks inside its message loop and hands the dialog to answer.</summary>
Public Module Dialogs
    ''' <summary>
    ''' Call this before showing the modal dialog. The WinForms timer ticks inside the dialog's
    ''' message loop every 100 ms. The first tick that finds a visible form of type T stops the
    ''' timer and calls answer once. If no such form appears, the timer keeps ticking.
    ''' </summary>
    Public Sub WhenShown(Of T As Form)(ByVal answer As Action(Of T))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(d) d.Visible)
                                   If dialog Is Nothing Then Exit Sub
                                   timer.Stop()
                                   answer(dialog)
                               End Sub
        timer.Start()
    End Sub
End Module
