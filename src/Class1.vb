Public Class Class1
    Function SmtpSend(ByVal a, ByVal b, ByVal c, ByVal d, ByVal e, ByVal f, ByVal g, ByVal h, ByVal i, ByVal j) As Boolean
        Return False
    End Function
    Function PopBeforeSmtp(ByVal a, ByVal b, ByVal c, ByVal d) As Boolean
        Return False
    End Function
End Class
