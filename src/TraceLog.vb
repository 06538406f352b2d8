''' <summary>
''' トレースログ：F_Parent のステータスバーに示すフォルダ (実行フォルダ\Log) の日別ファイルに追記する。
''' </summary>
Module TraceLog
    Private ReadOnly LockObj As New Object

    Public Sub WriteTraceLog(ByVal Message As String, Optional ByVal ex As Exception = Nothing)
        Try
            ' BaseDirectory ends with a separator, so this is the Log folder beside the program.
            ' CreateDirectory does nothing when the folder already exists.
            Dim wDir As String = AppDomain.CurrentDomain.BaseDirectory & "Log"
            IO.Directory.CreateDirectory(wDir)
            Dim wLine As String = Now.ToString("yyyy/MM/dd HH:mm:ss.fff") & " " & Message
            If ex IsNot Nothing Then wLine = wLine & " " & ex.ToString
            SyncLock LockObj
                ' The lock keeps appends from different threads apart. The file name takes the
                ' date at write time, so each day's lines go to a new file.
                IO.File.AppendAllText(IO.Path.Combine(wDir, "TraceLog_" & Now.ToString("yyyyMMdd") & ".log"), wLine & vbCrLf)
            End SyncLock
        Catch
            ' ログ出力の失敗で業務処理を止めない
        End Try
    End Sub
End Module

''' <summary>
''' SetMenuAuth のモード
''' </summary>
Public Enum ManagerLevel
    e_NONE = 0 '初期状態
    e_privilege = 2 'パスワードチェック
    e_MANAGER = 4 'ログイン画面表示中 (S07 のメニューのみ)
End Enum
