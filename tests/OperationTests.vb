''' <summary>F_Operation's registration of entry and exit.</summary>
Public Class OperationTests
    Implements IDisposable

    Private ReadOnly f As New F_Operation

    Public Sub New()
        LoadedDatabase("operation")
        AddRoster()
        ' {I:...} and {O:...} blocks appear only at entry or only at exit, and {STAY} and {POINT}
        ' are filled at exit.
        Settings("OPERATION", "ENTERS_MESSAGE", "{NAME}さん {I:おはようございます}{O:おつかれさま}", "EXIT_MESSAGE", "{NAME}さん 滞在{STAY}分 {POINT}点",
                 "ENTERS_BGCOLOR", "0,128,255", "EXIT_BGCOLOR", "255,128,0")
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
    End Sub

    Private Function Visits(ByVal id As String) As Integer
        Return Count("select count(*) from T_RECORD where Personal_ID = '" & id & "'")
    End Function

    <Fact>
    Public Sub EntryThenExitWritesOneVisitWithItsStamps()
        f.Regist("M001")
        Assert.Equal("山田 太郎 さん おはようございます", f.Label_Result.Text)
        Assert.Equal(Color.FromArgb(0, 128, 255).ToArgb(), f.Label_Result.BackColor.ToArgb())
        ' The ID box is cleared after each registration, ready for the next card or code.
        Assert.Equal("", f.TextBox_ID.Text)
        ' The entry is moved 95 minutes back, so the exit shows a 95-minute stay and 6 points.
        Exec("update T_RECORD set Enters_Date = dateadd(-95 minute to Enters_Date)")
        f.Regist("M001")
        Assert.Equal("山田 太郎 さん 滞在95分 6点", f.Label_Result.Text)
        Assert.Equal(Color.FromArgb(255, 128, 0).ToArgb(), f.Label_Result.BackColor.ToArgb())
        Assert.Equal(1, Visits("M001"))
        ' The 6 points are stored on the visit, added to the member's Total_Stamp, and reflected
        ' in the in-memory member too.
        Assert.Equal("6", Scalar("Stamp as v from T_RECORD where Exit_Date is not null"))
        Assert.Equal("6", Scalar("Total_Stamp as v from T_MEMBER where Personal_ID = 'M001'"))
        Assert.Equal(6, Member("M001").Total_Stamp)
    End Sub

    <Fact>
    Public Sub UnknownIdIsRefusedUnlessNonMaster()
        ' An unknown ID gets the text of G_LabelArry(104) and no visit, until NONMASTER lets
        ' unknown IDs be recorded.
        f.Regist("X999")
        Assert.Equal(G_LabelArry(104), f.Label_Result.Text)
        Assert.Equal(0, Visits("X999"))
        Settings("OPERATION", "NONMASTER", "True")
        f.Regist("X999")
        Assert.Equal(1, Visits("X999"))
    End Sub

    <Fact>
    Public Sub NoGenerationOfTodayRecordsNothing()
        ' Every generation ended in 2020, so none covers today, and registration stops with
        ' G_LabelArry(103).
        Exec("update T_GENERATION set End_Date = '2020/01/01'")
        Reload()
        f.Regist("M001")
        Assert.Equal(G_LabelArry(103), f.Label_Result.Text)
        Assert.Equal(0, Visits("M001"))
    End Sub

    <Fact>
    Public Sub CountInsideFollowsEntriesAndExits()
        f.Regist("M001")
        f.Regist("M002")
        ' Label_Capa counts the people inside: 2 after two entries, then 1 after M001 leaves.
        Assert.Equal("2", f.Label_Capa.Text)
        f.Regist("M001")
        Assert.Equal("1", f.Label_Capa.Text)
    End Sub

    <Fact>
    Public Sub ReplaceMessageKeepsTheBlockOfItsDirection()
        Dim m As Struct_Member = Member("M001")
        m.Title = "班長"
        m.Title_Position = "True"
        Dim text As String = "{NAME} {IO} {I:ようこそ}{O:またどうぞ} {DATE} {TIME} {STAY} {POINT}"
        ' With Title_Position "True", the title comes before the name. {IO} gives 入室 or 退室, and
        ' only the block of the given direction is kept: 540 minutes and 35 points at exit.
        Assert.Equal("班長 山田 太郎 入室 ようこそ 2026/12/15 08:00:00 0 0", ReplaceMessage(text, m, "I", "2026/12/15", "08:00:00", 0, 0, 0))
        Assert.Equal("班長 山田 太郎 退室 またどうぞ 2026/12/15 17:00:00 540 35", ReplaceMessage(text, m, "O", "2026/12/15", "17:00:00", 540, 35, 0))
        Assert.Equal("   入室 ようこそ", ReplaceMessage("{NAME} {POINT} {IO} {I:ようこそ}", m, "I", "", "", 0, 0, -1))
    End Sub
End Class
