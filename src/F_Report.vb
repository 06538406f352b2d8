''' <summary>
''' レポート画面：世代とグループのメンバーと期間内の入退室 (入室のないメンバーは 1 行)、CSV 出力
''' </summary>
Public Class F_Report

    Private Sub F_Report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label_Period.Text = G_LabelArry(200)
        Label_Gen.Text = G_LabelArry(201)
        Label_Group.Text = G_LabelArry(202)
        Button_Search.Text = G_LabelArry(203)
        Button_Export.Text = G_LabelArry(204)
        For i As Integer = 0 To UBound(G_GenArray) - 1
            ' Items are shown as "code|name". The search splits at "|" to get back the code.
            ComboBox_Gen.Items.Add(G_GenArray(i).Generation_Code & "|" & G_GenArray(i).Generation_Name)
        Next
        For i As Integer = 0 To UBound(G_GroupArray) - 1
            ComboBox_Group.Items.Add(G_GroupArray(i).Group_Code & "|" & G_GroupArray(i).Group_Name)
        Next
        If ComboBox_Gen.Items.Count > 0 Then ComboBox_Gen.SelectedIndex = 0
        If ComboBox_Group.Items.Count > 0 Then ComboBox_Group.SelectedIndex = 0
        '列見出し
        For i As Integer = 210 To 223
            DataGridView_Report.Columns.Add("C" & i, G_LabelArry(i))
        Next
    End Sub

    '******************************************************************
    Private Sub Button_Search_Click(sender As Object, e As EventArgs) Handles Button_Search.Click
        '　機能：一覧の表示
        '******************************************************************
        Dim st As New StackTrace(False)
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim cn As New ADODB.Connection
        Try
            ' The grid is cleared before the selection check, so a missing selection leaves it
            ' empty.
            DataGridView_Report.Rows.Clear()
            If ComboBox_Gen.SelectedIndex < 0 Or ComboBox_Group.SelectedIndex < 0 Then Exit Sub
            cn.Open(G_cst)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            Dim wSQL As String = ""
            wSQL = wSQL & "select a.Generation_Code, m.Personal_ID, m.Name, g.Group_Name, m.Company, m.Post, m.Charge, "
            wSQL = wSQL & "r.Record_Date, r.Enters_Date, r.Exit_Date, t.Target_Name, r.Stamp, m.Total_Stamp "
            wSQL = wSQL & "from T_AFFILIATION a "
            wSQL = wSQL & "inner join T_MEMBER m on m.Generation_Code = a.Generation_Code and m.Personal_ID = a.Personal_ID "
            wSQL = wSQL & "inner join T_GROUP g on g.Group_ID = a.Group_ID "
            ' The period filter sits in the left join's ON clause rather than in WHERE. A member
            ' with no record in the period therefore still appears, with NULL record fields.
            wSQL = wSQL & "left join T_RECORD r on r.Generation_Code = m.Generation_Code and r.Personal_ID = m.Personal_ID and r.Record_Date between ? and ? "
            wSQL = wSQL & "left join T_TARGET t on t.Target_Code = r.Target_Code "
            wSQL = wSQL & "where a.Generation_Code = ? and a.Group_ID = ? "
            wSQL = wSQL & "order by m.Personal_ID, r.Enters_Date"
            ' Parameters follow the order of the "?" placeholders: from date, to date, generation
            ' code, group ID. Both dates are reduced to their date part, and between includes both
            ' ends.
            Dim rs As ADODB.Recordset = ExecuteCommand(cn, wSQL, DateTimePicker_From.Value.Date, DateTimePicker_To.Value.Date,
                                                       Split(ComboBox_Gen.Text, "|")(0), Split(ComboBox_Group.Text, "|")(0))
            For r As Integer = 0 To rs.RecordCount - 1
                ' DateText returns "" for NULL, so rows without a record get empty entry and exit
                ' cells.
                Dim wEnters As String = DateText(rs.Fields("Enters_Date").Value, "yyyy/MM/dd HH:mm:ss")
                Dim wExit As String = DateText(rs.Fields("Exit_Date").Value, "yyyy/MM/dd HH:mm:ss")
                Dim wStay As Long = 0
                Dim wStamp As Long = 0
                ' CalcTime runs only when there is an entry time. For a visit that is still open,
                ' wExit is "" and the stay column stays blank.
                If wEnters <> "" Then CalcTime(wEnters, wExit, wStay, wStamp)
                DataGridView_Report.Rows.Add(rs.Fields("Generation_Code").Value.ToString, rs.Fields("Personal_ID").Value.ToString, rs.Fields("Name").Value.ToString,
                                             rs.Fields("Group_Name").Value.ToString, rs.Fields("Company").Value.ToString, rs.Fields("Post").Value.ToString,
                                             rs.Fields("Charge").Value.ToString, DateText(rs.Fields("Record_Date").Value, "yyyy/MM/dd"), wEnters, wExit,
                                             If(wExit = "", "", wStay.ToString), rs.Fields("Target_Name").Value.ToString, rs.Fields("Stamp").Value.ToString,
                                             rs.Fields("Total_Stamp").Value.ToString)
                rs.MoveNext()
            Next
            cn.Close()
        Catch ex As Exception
            If cn.State = ADODB.ObjectStateEnum.adStateOpen Then cn.Close()
            WriteTraceLog(wClassName & "." & wMethodName & " レポートエラー" & ex.ToString)
            MsgBox(G_MessageArry(0) & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub Button_Export_Click(sender As Object, e As EventArgs) Handles Button_Export.Click
        ' SetFileSave puts the chosen path into TextBox_File. An empty box means nothing was
        ' chosen.
        SetFileSave(TextBox_File, G_HomePath)
        If TextBox_File.Text <> "" Then ExportCsv(TextBox_File.Text)
    End Sub

    '******************************************************************
    Sub ExportCsv(ByVal wFile As String)
        '　機能：一覧を CSV に書き出す (見出し 1 行と 1 行ずつ)
        '******************************************************************
        Dim st As New StackTrace(False)
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Try
            Dim wLines As New List(Of String)
            Dim wCells As New List(Of String)
            For Each wColumn As DataGridViewColumn In DataGridView_Report.Columns
                wCells.Add(CsvField(wColumn.HeaderText))
            Next
            wLines.Add(String.Join(",", wCells))
            For Each wRow As DataGridViewRow In DataGridView_Report.Rows
                wCells.Clear()
                For Each wCell As DataGridViewCell In wRow.Cells
                    wCells.Add(CsvField(Convert.ToString(wCell.Value)))
                Next
                wLines.Add(String.Join(",", wCells))
            Next
            ' Lines are joined with CRLF and the file ends with a CRLF. Encoding.UTF8 writes a
            ' byte order mark at the start.
            IO.File.WriteAllText(wFile, String.Join(vbCrLf, wLines) & vbCrLf, System.Text.Encoding.UTF8)
            WriteTraceLog(wClassName & "." & wMethodName & " " & wFile)
        Catch ex As Exception
            WriteTraceLog(wClassName & "." & wMethodName & " CSV出力エラー" & ex.ToString)
            MsgBox(G_MessageArry(0) & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Function DateText(ByVal wValue As Object, ByVal wFormat As String) As String
        ' NULL and any other value that is not a date give "".
        If TypeOf wValue Is DateTime Then Return CDate(wValue).ToString(wFormat)
        Return ""
    End Function

    Private Function CsvField(ByVal wText As String) As String
        ' Fields are quoted only when needed, with embedded quotes doubled. For example, a,b
        ' becomes "a,b" and a"b becomes "a""b".
        If wText.IndexOfAny(New Char() {","c, """"c, vbCr, vbLf}) < 0 Then Return wText
        Return """" & wText.Replace("""", """""") & """"
    End Function
End Class
