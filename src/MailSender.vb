Imports System.Net
Imports System.Net.Mail
Imports System.Net.Sockets

''' <summary>
''' メール送信 (SMTP) と POP before SMTP
''' </summary>
Public Class MailSender

    '******************************************************************
    Function SmtpSend(ByVal Server As String, ByVal Port As String, ByVal User As String, ByVal Password As String, ByVal MailFrom As String, _
                      ByVal Bcc As String, ByVal Subject As String, ByVal Body As String, ByVal Attach As String, ByVal Ssl As String) As Boolean
        '　機能：送信者から bcc (カンマ区切り) の全員へ 1 通送る
        '　戻値：True 成功 False 失敗
        '******************************************************************
        Dim st As New StackTrace(False)
        ' Frame 0 of the trace is this method, so the log prefix gets this class's full name and
        ' the method name at run time.
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Try
            Using msg As New MailMessage()
                msg.From = New MailAddress(MailFrom)
                For Each wAddr As String In Split(Bcc, ",")
                    If Trim(wAddr) <> "" Then msg.Bcc.Add(Trim(wAddr))
                Next
                msg.Subject = Subject
                msg.Body = Body
                msg.SubjectEncoding = System.Text.Encoding.UTF8
                msg.BodyEncoding = System.Text.Encoding.UTF8
                ' Attach is a file path; a missing file throws here and ends in the Catch as
                ' False.
                If Attach <> "" Then msg.Attachments.Add(New Attachment(Attach))
                ' Port is parsed inside the Try, so a non-numeric port is logged and gives False
                ' instead of throwing to the caller.
                Using client As New SmtpClient(Server, Integer.Parse(Port))
                    ' Only the exact text "True" turns SSL on; "TRUE" or "true" leave it off.
                    client.EnableSsl = (Ssl = "True")
                    ' User and Password are sent only when G_SMTPauth is set; otherwise they are
                    ' ignored.
                    If G_SMTPauth Then client.Credentials = New NetworkCredential(User, Password)
                    client.Send(msg)
                End Using
            End Using
            Return True
        Catch ex As Exception
            ' Every failure (address format, attachment, connection, refusal) is logged with the
            ' full exception and reported to the caller only as False.
            WriteTraceLog(wClassName & "." & wMethodName & " メール送信エラー " & ex.ToString)
            Return False
        End Try
    End Function

    '******************************************************************
    Function PopBeforeSmtp(ByVal Server As String, ByVal Port As String, ByVal User As String, ByVal Password As String) As Boolean
        '　機能：POP3 ログイン (USER, PASS, QUIT)
        '　戻値：True 認証成功
        '******************************************************************
        Dim st As New StackTrace(False)
        Dim wClassName As String = st.GetFrame(0).GetMethod.ReflectedType.FullName
        Dim wMethodName As String = st.GetFrame(0).GetMethod.Name
        Try
            ' The port is parsed as in SmtpSend. This is a plain TCP connection, so the POP3 login
            ' goes unencrypted.
            Using client As New TcpClient(Server, Integer.Parse(Port))
                Dim reader As New IO.StreamReader(client.GetStream())
                ' POP3 lines end in CRLF, and AutoFlush sends each command before its reply is
                ' read.
                Dim writer As New IO.StreamWriter(client.GetStream()) With {.NewLine = vbCrLf, .AutoFlush = True}
                ' A greeting not starting with +OK gives False before the user name is sent. If
                ' the server closes the stream, ReadLine gives Nothing and the call on it throws
                ' into the Catch.
                If Not reader.ReadLine().StartsWith("+OK") Then Return False
                ' USER is sent before PASS; the first reply without +OK ends the login with False.
                For Each wCmd As String In New String() {"USER " & User, "PASS " & Password}
                    writer.WriteLine(wCmd)
                    If Not reader.ReadLine().StartsWith("+OK") Then Return False
                Next
                writer.WriteLine("QUIT")
                ' The QUIT reply is read but not checked, so a successful PASS alone decides True.
                reader.ReadLine()
            End Using
            Return True
        Catch ex As Exception
            WriteTraceLog(wClassName & "." & wMethodName & " POP認証エラー " & ex.ToString)
            Return False
        End Try
    End Function
End Class
