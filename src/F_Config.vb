''' <summary>
''' 設定画面：t_config の設定と各テーブル
''' 入力欄の Tag は "KEY1/KEY2" (t_config のキー)、文言の Tag は "L###" (Label.ini)、両方なら "L###:KEY1/KEY2"。
''' 表の Tag は "テーブル=列,列:型,…" (型 B:True/False T:TRUE/FALSE D:日付 N:数値 0:数値(空なら0))。
''' </summary>
Public Class F_Config

    Private Sub F_Config_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each c As Control In AllControls(Me)
            If TypeOf c Is ComboBox Then SetFontSize(c)
            ' `c.Tag & ""` turns a Tag of Nothing into an empty string, so Split always returns at
            ' least one element. The Like pattern accepts only "L" followed by exactly three
            ' digits, and the digits are used as the index into G_LabelArry. For example, a Tag of
            ' "L012:KEY1/KEY2" sets the caption to G_LabelArry(12).
            Dim wLabel As String = Split(c.Tag & "", ":")(0)
            ' Captions are set here, before LoadAll runs. For a plain text control that carries
            ' both a label part and a key part, the loaded value then overwrites this caption.
            If wLabel Like "L###" Then c.Text = G_LabelArry(CInt(Mid(wLabel, 2)))
        Next
        LoadAll()
    End Sub

    '全コントロール
    Private Function AllControls(ByVal wParent As Control) As List(Of Control)
        ' Builds a depth-first list in which every control is followed by all of its descendants.
        ' This lets LoadAll and Save reach input fields and grids that sit inside panels or tab
        ' pages.
        Dim wList As New List(Of Control)
        For Each c As Control In wParent.Controls
            wList.Add(c)
            wList.AddRange(AllControls(c))
        Next
        Return wList
    End Function

    't_config のキー (PLACE はこの端末の MAC アドレス)
    Private Function ConfigKey(ByVal c As Control) As String()
        ' The key is taken from the last colon-separated part of the Tag, so both "KEY1/KEY2" and
        ' "L###:KEY1/KEY2" work. A Tag with no slash there returns Nothing, and callers use that
        ' to skip the control or to treat it as a grid.
        Dim wTag() As String = Split(c.Tag & "", ":")
        If InStr(wTag(UBound(wTag)), "/") = 0 Then Return Nothing
        Dim wKey() As String = Split(wTag(UBound(wTag)), "/")
        ' For the PLACE key, Key2 from the Tag is ignored and replaced by G_MacAddr, so each
        ' terminal reads and writes its own row.
        If wKey(0) = "PLACE" Then wKey(1) = G_MacAddr
        Return wKey
    End Function

    '******************************************************************
    Sub LoadAll()
        '　機能：設定値と表の読み込み
        '******************************************************************
        Dim st As New StackTrace(False)
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim cn As New ADODB.Connection
        Try
            cn.Open(G_cst)
            ' A client-side cursor makes RecordCount accurate. Both the loop below and the one in
            ' LoadGrid rely on RecordCount rather than testing for EOF.
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            Dim wConfig As New Dictionary(Of String, String)
            Dim rs As ADODB.Recordset = ExecuteCommand(cn, "select Key1, Key2, Value1 from t_config")
            For i As Integer = 0 To rs.RecordCount - 1
                ' Builds a lookup from "Key1/Key2" to Value1. If a key pair appears more than
                ' once, the last row read wins.
                wConfig(rs.Fields("Key1").Value.ToString & "/" & rs.Fields("Key2").Value.ToString) = rs.Fields("Value1").Value.ToString
                rs.MoveNext()
            Next
            For Each c As Control In AllControls(Me)
                ' A control whose Tag contains a key is filled from t_config. The grid branch is
                ' reached only by controls without a key, so a grid's Tag must contain no slash.
                Dim wKey() As String = ConfigKey(c)
                If wKey IsNot Nothing Then
                    Dim wValue As String = ""
                    ' On a miss, TryGetValue sets wValue to Nothing. SetValue then clears a
                    ' CheckBox, leaves a NumericUpDown at its designer value, and makes a ComboBox
                    ' fall back to 24.
                    wConfig.TryGetValue(wKey(0) & "/" & wKey(1), wValue)
                    SetValue(c, wValue)
                ElseIf TypeOf c Is DataGridView Then
                    LoadGrid(cn, c)
                End If
            Next
            cn.Close()
            ' This label is updated only when every read above has succeeded, because any
            ' exception jumps to the Catch block first.
            Label_Trial.Text = G_LabelArry(514) & G_TrialDayCount
        Catch ex As Exception
            ' The connection is closed only if it is open, so a failure inside cn.Open is also
            ' handled.
            If cn.State = ADODB.ObjectStateEnum.adStateOpen Then cn.Close()
            WriteTraceLog(wClassName & "." & wMethodName & " 設定読込エラー" & ex.ToString)
            MsgBox(G_MessageArry(0) & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub SetValue(ByVal c As Control, ByVal wValue As String)
        ' Type checks come before the name check, so the "*BGColor" rule applies only to controls
        ' that are not CheckBox, NumericUpDown or ComboBox.
        If TypeOf c Is CheckBox Then
            ' The comparison ignores case, so both "True" and "TRUE" check the box.
            CType(c, CheckBox).Checked = (UCase(wValue) = "TRUE")
        ElseIf TypeOf c Is NumericUpDown Then
            '設定の無い値はデザイナーの既定値のまま
            If IsNumeric(wValue) Then CType(c, NumericUpDown).Value = CDec(wValue)
        ElseIf TypeOf c Is ComboBox Then
            ' SelectedItem is matched by value against the items, so a stored "16" selects
            ' something only if the Integer 16 is in the list. A non-numeric value tries 24
            ' directly.
            CType(c, ComboBox).SelectedItem = If(IsNumeric(wValue), CInt(wValue), 24)
            ' If nothing ends up selected, for example on first load with a value that is not in
            ' the list, 24 is selected instead.
            If CType(c, ComboBox).SelectedIndex < 0 Then CType(c, ComboBox).SelectedItem = 24
        ElseIf c.Name Like "*BGColor" Then
            ' Reads the same "R,G,B" text that GetValue writes, so a colour survives a save and
            ' reload.
            c.BackColor = ToColor(wValue)
        Else
            c.Text = wValue
        End If
    End Sub

    Private Function GetValue(ByVal c As Control) As String
        If TypeOf c Is CheckBox Then
            Dim wValue As String = CType(c, CheckBox).Checked.ToString
            ' LIMIT_CHECK is stored as "TRUE"/"FALSE" to match the exact "TRUE" test in
            ' F_Operation.LimitTime. Every other checkbox stores Boolean.ToString, which gives
            ' "True"/"False".
            Return If(ConfigKey(c)(1) = "LIMIT_CHECK", UCase(wValue), wValue)
        ElseIf TypeOf c Is NumericUpDown Then
            ' CInt uses banker's rounding, so a control showing 2.5 is saved as "2" and 3.5 as
            ' "4".
            Return CInt(CType(c, NumericUpDown).Value).ToString
        ElseIf c.Name Like "*BGColor" Then
            ' Only red, green and blue are written, for example "255,255,255"; alpha is dropped.
            Return c.BackColor.R & "," & c.BackColor.G & "," & c.BackColor.B
        End If
        Return c.Text
    End Function

    '表の列 (名前, 型)
    Private Function GridColumns(ByVal wGrid As DataGridView) As String()
        ' A Tag of "T=A,B:D,C:0" gives {"A","B:D","C:0"}. The type suffix stays on each element,
        ' and callers split it off at ":".
        Return Split(Split(wGrid.Tag, "=")(1), ",")
    End Function

    Private Sub LoadGrid(ByVal cn As ADODB.Connection, ByVal wGrid As DataGridView)
        Dim wTable As String = Split(wGrid.Tag, "=")(0)
        Dim wNames As New List(Of String)
        ' Rows and columns are both cleared, so the reload after Save rebuilds the grid from
        ' scratch instead of appending to it.
        wGrid.Rows.Clear()
        wGrid.Columns.Clear()
        For Each wColumn As String In GridColumns(wGrid)
            Dim wName As String = Split(wColumn, ":")(0)
            ' Appending ":" guarantees that index 1 exists. A column with no suffix gets type ""
            ' and becomes a plain text column.
            Dim wType As String = Split(wColumn & ":", ":")(1)
            If wType = "B" Or wType = "T" Then
                wGrid.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = wName, .HeaderText = wName})
            Else
                wGrid.Columns.Add(wName, wName)
            End If
            wNames.Add(wName)
        Next
        ' The column list and table name come straight from the Tag. Rows are ordered by the first
        ' two listed columns.
        Dim rs As ADODB.Recordset = ExecuteCommand(cn, "select " & String.Join(", ", wNames) & " from " & wTable & " order by 1, 2")
        For r As Integer = 0 To rs.RecordCount - 1
            Dim wRow As Integer = wGrid.Rows.Add()
            For Each wColumn As DataGridViewColumn In wGrid.Columns
                Dim wValue As Object = rs.Fields(wColumn.Name).Value
                If TypeOf wColumn Is DataGridViewCheckBoxColumn Then
                    ' Both "TRUE" and "True" give a checked cell. A NULL value turns into ""
                    ' through ToString and gives an unchecked cell.
                    wGrid.Rows(wRow).Cells(wColumn.Index).Value = (UCase(wValue.ToString) = "TRUE")
                ElseIf TypeOf wValue Is DateTime Then
                    ' A date whose time of day is zero is shown as yyyy/MM/dd only. Any other date
                    ' also shows HH:mm:ss.
                    wGrid.Rows(wRow).Cells(wColumn.Index).Value = CDate(wValue).ToString(If(CDate(wValue).TimeOfDay.Ticks = 0, "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss"))
                Else
                    wGrid.Rows(wRow).Cells(wColumn.Index).Value = wValue.ToString
                End If
            Next
            rs.MoveNext()
        Next
    End Sub

    '表をテーブルに書き戻す (全行を入れ替える)
    Private Sub SaveGrid(ByVal cn As ADODB.Connection, ByVal wGrid As DataGridView)
        Dim wTable As String = Split(wGrid.Tag, "=")(0)
        Dim wColumns() As String = GridColumns(wGrid)
        ' wNames and wMarks are sized to the number of Tag columns, so the insert gets exactly one
        ' "?" per column.
        Dim wNames(UBound(wColumns)) As String
        Dim wMarks(UBound(wColumns)) As String
        For i As Integer = 0 To UBound(wColumns)
            wNames(i) = Split(wColumns(i), ":")(0)
            wMarks(i) = "?"
        Next
        ' Replaces the table's contents rather than merging them. Save runs this inside its
        ' transaction, so if any insert fails, the delete is rolled back as well.
        ExecuteCommand(cn, "delete from " & wTable)
        For Each wRow As DataGridViewRow In wGrid.Rows
            ' Skips the empty placeholder row that the grid shows for adding a new row.
            If wRow.IsNewRow Then Continue For
            Dim wValues(UBound(wColumns)) As Object
            For i As Integer = 0 To UBound(wColumns)
                ' Cells are read by position, which matches Tag order because LoadGrid built the
                ' columns in that order. Convert.ToString turns an unset cell into "".
                Dim wText As String = Convert.ToString(wRow.Cells(i).Value)
                Select Case Split(wColumns(i) & ":", ":")(1)
                    Case "B"
                        ' A checkbox cell holding True gives "True". Anything else, including an
                        ' untouched cell, is stored as "False".
                        wValues(i) = If(wText = "True", "True", "False")
                    Case "T"
                        wValues(i) = If(wText = "True", "TRUE", "FALSE")
                    Case "D"
                        ' Empty text becomes NULL. Text that CDate cannot parse throws, and Save's
                        ' Catch block then rolls back every grid.
                        wValues(i) = If(wText = "", DBNull.Value, CObj(CDate(wText)))
                    Case "N"
                        wValues(i) = If(wText = "", DBNull.Value, CObj(CDbl(wText)))
                    Case "0"
                        ' Unlike "N", an empty cell is stored as 0 rather than NULL. For example,
                        ' "" becomes 0 and "3.5" becomes 3.5.
                        wValues(i) = If(wText = "", 0, CDbl(wText))
                    Case Else
                        wValues(i) = wText
                End Select
            Next
            ExecuteCommand(cn, "insert into " & wTable & " (" & String.Join(", ", wNames) & ") values (" & String.Join(", ", wMarks) & ")", wValues)
        Next
    End Sub

    '******************************************************************
    Function Save() As Boolean
        '　機能：設定値と表の保存、プログラムが持つ値の再読込
        '　戻値：True 成功
        '******************************************************************
        Dim st As New StackTrace(False)
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Dim cn As New ADODB.Connection
        Try
            For Each c As Control In AllControls(Me)
                Dim wKey() As String = ConfigKey(c)
                If wKey IsNot Nothing Then
                    ' Settings are written one at a time through SetConfig. A False return ends
                    ' Save before any grid is touched.
                    If Not SetConfig(wKey(0), wKey(1), GetValue(c), "") Then Return False
                End If
            Next
            cn.Open(G_cst)
            cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' All grids are replaced in a single transaction, which is either committed together
            ' or undone by RollbackAndClose.
            cn.BeginTrans()
            For Each c As Control In AllControls(Me)
                If TypeOf c Is DataGridView Then SaveGrid(cn, c)
            Next
            cn.CommitTrans()
            cn.Close()
        Catch ex As Exception
            RollbackAndClose(cn)
            WriteTraceLog(wClassName & "." & wMethodName & " 設定保存エラー" & ex.ToString)
            MsgBox(G_MessageArry(0) & vbCrLf & ex.Message)
            Return False
        End Try
        InitialDataGet()
        ' The Get functions are joined with And, not AndAlso, so all six run even when an earlier
        ' one returns False.
        If Not (GetPlace() And GetMember() And GetTarget() And GetGroup() And GetGen() And GetAffiliation()) Then
            MsgBox(G_MessageArry(0))
            Return False
        End If
        CreateCalendar()
        ' Reloading shows the values as they were stored, for example NumericUpDown values after
        ' rounding and combos after the fallback to 24.
        LoadAll()
        Return True
    End Function

    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        ' A confirmation appears only on success, because Save already shows its own message on
        ' failure.
        If Save() Then MsgBox(G_MessageArry(25))
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    '参照・選択ボタン：同じ名前の入力欄に
    Private Sub Button_Select_Click(sender As Object, e As EventArgs) Handles Button_HomePath.Click, Button_EntersBGColor.Click, Button_ExitBGColor.Click,
            Button_DisBGColor.Click, Button_EntersSound.Click, Button_ExitSound.Click
        ' Mid(…, 8) drops the 7-character "Button_" prefix, so Button_ExitSound maps to
        ' TextBox_ExitSound. The search includes nested containers.
        Dim wBox As TextBox = CType(Controls.Find("TextBox_" & Mid(CType(sender, Control).Name, 8), True)(0), TextBox)
        ' The home path opens a folder picker and BGColor boxes open a colour picker. All other
        ' boxes pick a file, starting from G_HomePath.
        If wBox Is TextBox_HomePath Then
            SetFolderSelect(wBox)
        ElseIf wBox.Name Like "*BGColor" Then
            SetColor(wBox)
        Else
            SetFileSelect(wBox, G_HomePath)
        End If
    End Sub
End Class
