Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>A small SMTP server on 127.0.0.1 that keeps each message it receives.</summary>
Public Class SmtpListener
    Implements IDisposable

    ''' <summary>
    ''' Holds one SMTP transaction: the addresses from RCPT TO and the raw DATA lines, each ending
    ''' in CRLF.
    ''' </summary>
    Public Class Message
        Public Recipients As New List(Of String)
        Public Data As String

        ''' <summary>The message with its encoded subject and base64 or quoted-printable body decoded.</summary>
        Public Function Text() As String
            ' Replaces each UTF-8 encoded word with its text. B words are decoded from base64. In
            ' Q words, '_' becomes a space before the =XX escapes are decoded. The match ignores
            ' case.
            Dim t As String = System.Text.RegularExpressions.Regex.Replace(Data, "=\?utf-8\?([BQ])\?([^?]*)\?=",
                Function(x) If(x.Groups(1).Value.ToUpperInvariant() = "B", System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(x.Groups(2).Value)), Unquote(x.Groups(2).Value.Replace("_", " "))),
                System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' Splits the header from the body at the first blank line. Substring requires that
            ' such a line exists in Data.
            Dim split As Integer = t.IndexOf(vbCrLf & vbCrLf)
            Dim head As String = t.Substring(0, split), body As String = t.Substring(split + 4)
            ' The search covers the whole header, in lower case, so one base64 transfer encoding
            ' anywhere in it decodes the entire body.
            If head.ToLowerInvariant().Contains("transfer-encoding: base64") Then
                body = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(body.Replace(vbCrLf, "")))
            ElseIf head.ToLowerInvariant().Contains("quoted-printable") Then
                ' Removes soft line breaks (an '=' at the end of a line) before the escapes are
                ' decoded.
                body = Unquote(body.Replace("=" & vbCrLf, ""))
            End If
            Return head & vbCrLf & vbCrLf & body
        End Function

        ''' <summary>
        ''' Collects raw bytes and decodes them as UTF-8 once at the end, so a character spread over
        ''' several escapes joins correctly. For example, "=E3=81=82" yields three bytes and then
        ''' one character. Any other character adds its own UTF-8 bytes.
        ''' </summary>
        Private Shared Function Unquote(ByVal q As String) As String
            Dim bytes As New List(Of Byte)
            Dim i As Integer = 0
            While i < q.Length
                ' Requires two more characters after '='. An '=' near the end of the text is
                ' copied as it is.
                If q(i) = "="c AndAlso i + 2 < q.Length AndAlso Uri.IsHexDigit(q(i + 1)) Then
                    bytes.Add(Convert.ToByte(q.Substring(i + 1, 2), 16))
                    i += 3
                Else
                    bytes.AddRange(System.Text.Encoding.UTF8.GetBytes(q(i)))
                    i += 1
                End If
            End While
            Return System.Text.Encoding.UTF8.GetString(bytes.ToArray())
        End Function
    End Class

    ''' <summary>
    ''' Filled by the worker thread under SyncLock Messages, so readers should lock the same list.
    ''' </summary>
    Public ReadOnly Messages As New List(Of Message)
    ''' <summary>
    ''' Port 0 lets the system choose a free port, which Port reads once Start has run.
    ''' </summary>
    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)
    Private ReadOnly worker As Threading.Thread

    Public Sub New()
        listener.Start()
        ' A background thread, so a listener that is still waiting does not keep the test process
        ' alive.
        worker = New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        worker.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>
    ''' Serves one connection at a time. Each one is handled until QUIT or until the client closes
    ''' it, and only then is the next connection accepted.
    ''' </summary>
    Private Sub Serve()
        Try
            Do
                ' Blocks until a client connects. Once Dispose stops the listener, this call
                ' throws, which ends the loop through the empty Catch.
                Using client As TcpClient = listener.AcceptTcpClient()
                    Dim r As New StreamReader(client.GetStream())
                    Dim w As New StreamWriter(client.GetStream()) With {.NewLine = vbCrLf, .AutoFlush = True}
                    Dim m As New Message
                    w.WriteLine("220 test")
                    Do
                        Dim line As String = r.ReadLine()
                        If line Is Nothing Then Exit Do
                        Dim cmd As String = line.ToUpperInvariant()
                        ' The command is matched on an upper-cased copy, but the address comes
                        ' from the original line, after the 8 characters of "RCPT TO:". Spaces and
                        ' angle brackets are trimmed off.
                        If cmd.StartsWith("RCPT TO:") Then m.Recipients.Add(line.Substring(8).Trim(" "c, "<"c, ">"c))
                        If cmd = "DATA" Then
                            w.WriteLine("354 go")
                            Dim sb As New Text.StringBuilder
                            Do
                                Dim d As String = r.ReadLine()
                                ' A lone "." ends the data. Leading dots on other lines are kept
                                ' as sent.
                                If d Is Nothing OrElse d = "." Then Exit Do
                                sb.Append(d & vbCrLf)
                            Loop
                            m.Data = sb.ToString()
                            SyncLock Messages
                                Messages.Add(m)
                            End SyncLock
                            ' Starts a fresh message, so a further transaction on the same
                            ' connection does not add to the stored one.
                            m = New Message
                            w.WriteLine("250 ok")
                        ElseIf cmd = "QUIT" Then
                            w.WriteLine("221 bye")
                            Exit Do
                        Else
                            ' Any other command, such as HELO or MAIL FROM, is simply accepted.
                            w.WriteLine("250 ok")
                        End If
                    Loop
                End Using
            Loop
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub
End Class
