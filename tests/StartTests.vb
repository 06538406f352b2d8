Imports System.Diagnostics

''' <summary>The start job, the login and the trial.</summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartCreatesTablesSeedsAndShowsLabels()
        Dim db As String = NewDatabase("start")
        Dim title As String = Nothing
        ' While the program runs, xdotool finds the window whose name starts with SafetyManager6,
        ' and that window id is passed to getwindowname.
        Dim output As String = StartProgram(db, Sub() title = Xdotool("getwindowname " & Xdotool("search --name ^SafetyManager6")))
        Assert.StartsWith("SafetyManager6 入退室管理", title)
        ' Counts user tables only, since a system flag of 0 leaves out Firebird's own relations.
        Assert.Equal(12, Count("select count(*) from RDB$RELATIONS where RDB$SYSTEM_FLAG = 0"))
        Assert.Equal(40, Count("select count(*) from t_target"))
        Assert.Equal("MANAGER", Scalar("value1 as v from t_config where key1 = 'SYSTEM' and key2 = 'USER'"))
        Assert.Equal("FALSE", Scalar("value1 as v from t_config where key1 = 'OPERATION' and key2 = 'LIMIT_CHECK'"))
        ' The first start stores today's date in yyyy/MM/dd format.
        Assert.Equal(Now.ToString("yyyy/MM/dd"), Scalar("value1 as v from t_config where key1 = 'LICENSE' and key2 = 'FIRSTDATE'"))
        Assert.Equal(1, Count("select count(*) from t_config where key1 = 'PLACE'"))
        ' The output is the program's standard output as captured by StartProgram.
        Assert.Contains("T_PLACE", output)
    End Sub

    <Fact>
    Public Sub LoginEnablesEveryMenuAndWrongPasswordKeepsS07()
        LoadedDatabase("login")
        Dim f As F_Parent = SafetyManager6.My.MyProject.Forms.F_Parent
        ' At manager level, ConfigMenu stays disabled.
        SetMenuAuth(ManagerLevel.e_MANAGER, "MANAGER")
        Assert.False(f.ConfigMenu.Enabled)
        ' Privilege level with the right password returns True and enables every menu.
        Assert.True(SetMenuAuth(ManagerLevel.e_privilege, "MANAGER"))
        Assert.True(f.ConfigMenu.Enabled And f.ReportMenu.Enabled And f.OperationMenu.Enabled)
        ' A password holding a quoted OR clause must be refused. After that, only the base menus
        ' stay enabled.
        Assert.False(SetMenuAuth(ManagerLevel.e_privilege, "manager' or '1'='1"))
        Assert.True(f.ExitMenu.Enabled And f.OperationMenu.Enabled And f.HelpMenu.Enabled And f.LoginMenu.Enabled)
        Assert.False(f.ConfigMenu.Enabled Or f.ReportMenu.Enabled)
    End Sub

    <Fact>
    Public Sub TrialOverKeepsMenusRestricted()
        LoadedDatabase("trial")
        ' A fresh start is inside the trial, with 30 trial days allowed.
        Assert.Equal(0, CheckLicense())
        Assert.Equal(30, G_TrialDayCount)
        ' Moves FIRSTDATE 40 days back. With 30 days allowed, CheckLicense returns 30 − 40 = −10
        ' and clears G_License.
        SetConfig("LICENSE", "FIRSTDATE", Now.AddDays(-40).ToString("yyyy/MM/dd"), "")
        Assert.Equal(-10, CheckLicense())
        Assert.False(G_License)
    End Sub

    <Fact>
    Public Sub HelpMenuHandsTheHelpAddressToTheOpener()
        Dim log As String = IO.Path.Combine(IO.Path.GetTempPath(), "xdg-open-test.log")
        ' The log is deleted first, so content left by an earlier run cannot satisfy the wait.
        IO.File.Delete(log)
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", log)
        SafetyManager6.My.MyProject.Forms.F_Parent.HelpMenu.PerformClick()
        ' Waits up to 5 seconds (50 × 100 ms) for the opener to write a non-empty log.
        For i As Integer = 1 To 50
            If IO.File.Exists(log) AndAlso IO.File.ReadAllText(log) <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("http://help.example/SafetyManager6/help/help600.pdf", IO.File.ReadAllText(log).Trim())
    End Sub

    <Fact>
    Public Sub PasscodeStartAndUserCreationKeepPasswordsOutOfLogAndCommandLine()
        ' A random passcode, so any appearance of it in the log can be detected.
        Dim passcode As String = "P" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim offset As Long = LogLength()
        ' A new database has no such password, so the test is ready once the log reports that the
        ' password is not registered.
        StartProgram(NewDatabase("passcode"), args:="/" & passcode, ready:=Function() LogSince(offset).Contains("[F_Login_SKIP]入力されたパスワードは登録されていません"))
        Assert.Contains("[F_Login_SKIP]ログイン", LogSince(offset))
        Assert.DoesNotContain(passcode, LogSince(offset))
        Dim dir As String = IO.Path.Combine(Root, "cmd-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        IO.Directory.CreateDirectory(dir)
        ' Writes a script that records its arguments and the ISC_USER and ISC_PASSWORD variables
        ' in args, and its standard input in input. ComSpec then points at it, so Create_User runs
        ' this script as its shell.
        IO.File.WriteAllText(dir & "/cmd", "#!/bin/sh" & vbLf & "echo ""$@ $ISC_USER $ISC_PASSWORD"" > " & dir & "/args; cat > " & dir & "/input" & vbLf)
        Process.Start("chmod", "+x " & dir & "/cmd").WaitForExit()
        Dim comSpec As String = Environment.GetEnvironmentVariable("ComSpec")
        Environment.SetEnvironmentVariable("ComSpec", dir & "/cmd")
        Try
            Create_User()
        Finally
            ' Restores ComSpec even if Create_User throws, so later tests use the normal shell
            ' again.
            Environment.SetEnvironmentVariable("ComSpec", comSpec)
        End Try
        ' The two ISC variables are empty here, so after Trim only the arguments remain.
        Assert.Equal("/c gsec sysdba masterkey", IO.File.ReadAllText(dir & "/args").Trim())
        ' The user to add and its password arrive on standard input, not on the command line.
        Assert.Equal("add briladex -pw DB_PASSWORD", IO.File.ReadAllText(dir & "/input").Trim())
    End Sub

    <Fact>
    Public Sub StartStepThatFailsIsLoggedAndShown()
        Dim db As String = NewDatabase("broken")
        UseDatabase(db)
        ' Creates T_CONFIG in advance with only KEY1, so the program's SetConfig fails during
        ' start.
        Exec("create table T_CONFIG (KEY1 varchar(10))")
        Dim offset As Long = LogLength()
        Dim shown As Boolean = False
        StartProgram(db, Sub()
                             ' Clicks the visible OK dialog. It then polls for up to 5 seconds
                             ' until both the start error is logged and an OK window is visible.
                             Xdotool("search --onlyvisible --name ^OK$ mousemove --window %1 10 10 click 1")
                             For i As Integer = 1 To 50
                                 shown = LogSince(offset).Contains("F_Parent_Load 起動エラー") AndAlso Xdotool("search --onlyvisible --name ^OK$") <> ""
                                 If shown Then Exit For
                                 Threading.Thread.Sleep(100)
                             Next
                         End Sub, ready:=Function() LogSince(offset).Contains("[SetConfig]エラー"))
        Assert.True(shown)
    End Sub

    ' the trace log of the program started by StartProgram (its folder is the test's own)
    Private ReadOnly TraceLogFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Log", "TraceLog_" & Now.ToString("yyyyMMdd") & ".log")

    Private Function LogLength() As Long
        ' The current log size is used as an offset, so LogSince returns only what was written
        ' after it.
        Return If(IO.File.Exists(TraceLogFile), New IO.FileInfo(TraceLogFile).Length, 0)
    End Function

    Private Function LogSince(ByVal offset As Long) As String
        Dim bytes() As Byte = IO.File.ReadAllBytes(TraceLogFile)
        ' The offset is converted to Integer, so it only works for logs under 2 GB. Offsets are
        ' file lengths, so they fall on character boundaries.
        Return Text.Encoding.UTF8.GetString(bytes, CInt(offset), bytes.Length - CInt(offset))
    End Function

    Private Function Xdotool(ByVal args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        ' Returns the trimmed standard output, which is empty when a search finds no window.
        Return text.Trim()
    End Function
End Class
