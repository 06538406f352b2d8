Imports System.Diagnostics

''' <summary>The start job, the login and the trial.</summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartCreatesTablesSeedsAndShowsLabels()
        Dim db As String = NewDatabase("start")
        Dim title As String = Nothing
        Dim output As String = StartProgram(db, Sub() title = Xdotool("getwindowname " & Xdotool("search --name ^SafetyManager6")))
        Assert.StartsWith("SafetyManager6 入退室管理", title)
        Assert.Equal(12, Count("select count(*) from RDB$RELATIONS where RDB$SYSTEM_FLAG = 0"))
        Assert.Equal(40, Count("select count(*) from t_target"))
        Assert.Equal("MANAGER", Scalar("value1 as v from t_config where key1 = 'SYSTEM' and key2 = 'USER'"))
        Assert.Equal("FALSE", Scalar("value1 as v from t_config where key1 = 'OPERATION' and key2 = 'LIMIT_CHECK'"))
        Assert.Equal(Now.ToString("yyyy/MM/dd"), Scalar("value1 as v from t_config where key1 = 'LICENSE' and key2 = 'FIRSTDATE'"))
        Assert.Equal(1, Count("select count(*) from t_config where key1 = 'PLACE'"))
        Assert.Contains("T_PLACE", output)
    End Sub

    <Fact>
    Public Sub LoginEnablesEveryMenuAndWrongPasswordKeepsS07()
        LoadedDatabase("login")
        Dim f As F_Parent = SafetyManager6.My.MyProject.Forms.F_Parent
        SetMenuAuth(ManagerLevel.e_MANAGER, "MANAGER")
        Assert.False(f.ConfigMenu.Enabled)
        Assert.True(SetMenuAuth(ManagerLevel.e_privilege, "MANAGER"))
        Assert.True(f.ConfigMenu.Enabled And f.ReportMenu.Enabled And f.OperationMenu.Enabled)
        Assert.False(SetMenuAuth(ManagerLevel.e_privilege, "manager' or '1'='1"))
        Assert.True(f.ExitMenu.Enabled And f.OperationMenu.Enabled And f.HelpMenu.Enabled And f.LoginMenu.Enabled)
        Assert.False(f.ConfigMenu.Enabled Or f.ReportMenu.Enabled)
    End Sub

    <Fact>
    Public Sub TrialOverKeepsMenusRestricted()
        LoadedDatabase("trial")
        Assert.Equal(0, CheckLicense())
        Assert.Equal(30, G_TrialDayCount)
        SetConfig("LICENSE", "FIRSTDATE", Now.AddDays(-40).ToString("yyyy/MM/dd"), "")
        Assert.Equal(-10, CheckLicense())
        Assert.False(G_License)
    End Sub

    <Fact>
    Public Sub HelpMenuHandsTheHelpAddressToTheOpener()
        Dim log As String = IO.Path.Combine(IO.Path.GetTempPath(), "xdg-open-test.log")
        IO.File.Delete(log)
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", log)
        SafetyManager6.My.MyProject.Forms.F_Parent.HelpMenu.PerformClick()
        For i As Integer = 1 To 50
            If IO.File.Exists(log) AndAlso IO.File.ReadAllText(log) <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("http://help.example/SafetyManager6/help/help600.pdf", IO.File.ReadAllText(log).Trim())
    End Sub

    Private Function Xdotool(ByVal args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text.Trim()
    End Function
End Class
