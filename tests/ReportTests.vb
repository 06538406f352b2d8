''' <summary>F_Report's list of members and visits, and its CSV export.</summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>
    ''' The form under test. xUnit builds a new instance of this class for each fact, so each fact
    ''' gets its own form, and Dispose closes it.
    ''' </summary>
    Private ReadOnly f As New F_Report

    ''' <summary>
    ''' Each fact starts from this setup. It makes a started database, adds two members, reloads the
    ''' arrays and inserts three visits. Then it searches a period of today only. As a result,
    ''' M002's visit on a fixed earlier day falls outside the period.
    ''' </summary>
    Public Sub New()
        LoadedDatabase("report")
        AddRoster()
        ' Reload runs after AddRoster so that the member, group and affiliation arrays hold the
        ' rows just inserted.
        Reload()
        Dim today As String = Now.ToString("yyyy/MM/dd")
        ' Gives target '01' a known name, so the first row's target column can be compared
        ' exactly.
        Exec("update T_TARGET set Target_Name = '点検' where Target_Code = '01'")
        ' A visit from 08:00 to 09:35 is a 95-minute stay, which is the value expected in the
        ' first row.
        Exec("insert into T_RECORD (Generation_Code, Personal_ID, Record_Date, Enters_Date, Exit_Date, Target_Code, Stamp) values ('G1', 'M001', '" & today & "', '" & today & " 08:00:00', '" & today & " 09:35:00', '01', 6)")
        ' A visit with no exit and no target, so the member is still inside.
        Exec("insert into T_RECORD (Generation_Code, Personal_ID, Record_Date, Enters_Date, Exit_Date, Stamp) values ('G1', 'M001', '" & today & "', '" & today & " 13:00:00', null, 0)")
        Exec("insert into T_RECORD (Generation_Code, Personal_ID, Record_Date, Enters_Date, Exit_Date, Stamp) values ('G1', 'M002', '2026/01/05', '2026/01/05 08:00:00', '2026/01/05 09:00:00', 4)")
        f.Show()
        f.DateTimePicker_From.Value = Today
        f.DateTimePicker_To.Value = Today
        ' Clicking search here means every fact starts from a grid that is already filled.
        f.Button_Search.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
    End Sub

    Private Function Row(ByVal r As Integer) As String
        ' Joins one grid row's cell values with commas. Convert.ToString turns null cells into
        ' empty strings, so rows compare directly with CSV lines.
        Return String.Join(",", f.DataGridView_Report.Rows(r).Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value)))
    End Function

    <Fact>
    Public Sub ListHoldsVisitsOfThePeriodAndMembersWithout()
        Dim today As String = Now.ToString("yyyy/MM/dd")
        ' The grid holds M001's two visits in the period, plus one line for M002, who has no visit
        ' in it.
        Assert.Equal(3, f.DataGridView_Report.Rows.Count)
        Assert.Equal("G1,M001,山田 太郎,作業班,,,," & today & "," & today & " 08:00:00," & today & " 09:35:00,95,点検,6,0", Row(0))
        ' For the open visit, the exit, stay and target cells are empty and its stamp is 0.
        Assert.Equal("G1,M001,山田 太郎,作業班,,,," & today & "," & today & " 13:00:00,,,,0,0", Row(1))
        Assert.Equal("G1,M002,佐藤 花子,作業班,,,,,,,,,,0", Row(2))
    End Sub

    <Fact>
    Public Sub ExportWritesHeaderAndRows()
        ' A unique file name under Root, so that exports from separate runs never overwrite each
        ' other.
        Dim file As String = IO.Path.Combine(Root, "export-" & Guid.NewGuid().ToString("N") & ".csv")
        f.ExportCsv(file)
        Dim lines() As String = IO.File.ReadAllLines(file)
        ' One header line plus the three grid rows.
        Assert.Equal(4, lines.Length)
        Assert.Equal("世代,個人ID,氏名,グループ,会社名,部課,担当業務,記録日,入室,退室,滞在(分),対象,スタンプ,累計スタンプ", lines(0))
        ' Each CSV line must equal its grid row joined by commas, so this data must need no
        ' quoting.
        Assert.Equal(Row(0), lines(1))
        Assert.Equal(Row(2), lines(3))
    End Sub
End Class
