' Stand-in for Microsoft's ADO COM library (ADODB) on machines without COM: only the members that
' SafetyManager6 calls, handing the work to the Firebird ADO.NET provider (FirebirdSql.Data.FirebirdClient).
Imports FirebirdSql.Data.FirebirdClient

Namespace ADODB

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    ''' <summary>
    ''' Open takes Options but never reads it, so it always connects synchronously, unlike ADO,
    ''' where adAsyncConnect returns before the connection is open.
    ''' </summary>
    Public Enum ConnectOptionEnum
        adConnectUnspecified = -1
        adAsyncConnect = 16
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Private cn As FbConnection
        Friend tr As FbTransaction
        ''' <summary>
        ''' CursorLocation is stored but has no effect. Every Recordset here is read in full,
        ''' whatever cursor ADO would have used.
        ''' </summary>
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer

        ' ODBC-style string: SERVER=host; DATABASE=host:path; UID=..; PWD=..; CHARSET=..
        Public Sub Open(ByVal ConnectionString As String, Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            Dim kv As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each part As String In ConnectionString.Split(";"c)
                Dim p As Integer = part.IndexOf("="c)
                If p > 0 Then kv(part.Substring(0, p).Trim()) = part.Substring(p + 1).Trim()
            Next
            Dim b As New FbConnectionStringBuilder()
            Dim db As String = If(kv.ContainsKey("DATABASE"), kv("DATABASE"), "")
            Dim c As Integer = db.IndexOf(":"c)
            b.DataSource = If(kv.ContainsKey("SERVER"), kv("SERVER"), "localhost")
            If c > 1 Then
                b.DataSource = db.Substring(0, c)
                db = db.Substring(c + 1)
            End If
            If db.StartsWith("/") Then db = db.Replace("\"c, "/"c)
            b.Database = db
            b.UserID = If(UserID <> "", UserID, If(kv.ContainsKey("UID"), kv("UID"), ""))
            b.Password = If(Password <> "", Password, If(kv.ContainsKey("PWD"), kv("PWD"), ""))
            If kv.ContainsKey("CHARSET") Then b.Charset = kv("CHARSET")
            cn = New FbConnection(b.ToString())
            cn.Open()
        End Sub

        Public Sub BeginTrans()
            tr = cn.BeginTransaction()
        End Sub

        Public ReadOnly Property State As Integer
            Get
                Return If(cn IsNot Nothing AndAlso cn.State = System.Data.ConnectionState.Open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        ' As ADO does, a closed connection refuses to end a transaction.
        Public Sub CommitTrans()
            If State = ObjectStateEnum.adStateClosed Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            If tr IsNot Nothing Then tr.Commit()
            tr = Nothing
        End Sub

        Public Sub RollbackTrans()
            If State = ObjectStateEnum.adStateClosed Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            If tr IsNot Nothing Then tr.Rollback()
            tr = Nothing
        End Sub

        Public Function Execute(ByVal CommandText As String) As Recordset
            Return Run(NewCommand(CommandText))
        End Function

        Friend Function NewCommand(ByVal sql As String) As FbCommand
            Return New FbCommand(sql, cn, tr)
        End Function

        Friend Shared Function Run(ByVal cmd As FbCommand) As Recordset
            Dim rs As New Recordset()
            Using rd As FbDataReader = cmd.ExecuteReader()
                For i As Integer = 0 To rd.FieldCount - 1
                    rs.names.Add(rd.GetName(i))
                Next
                While rd.Read()
                    Dim row(rd.FieldCount - 1) As Object
                    rd.GetValues(row)
                    rs.rows.Add(row)
                End While
            End Using
            Return rs
        End Function

        Public Sub Close()
            If tr IsNot Nothing Then tr.Rollback()
            tr = Nothing
            If cn IsNot Nothing Then cn.Close()
            cn = Nothing
        End Sub
    End Class

    Public Class ConnectionClass
        Inherits Connection
    End Class

    ' A client cursor: every row is read when the statement runs.
    Public Class Recordset
        Friend names As New List(Of String)
        Friend rows As New List(Of Object())
        Private pos As Integer

        ''' <summary>
        ''' This always gives the row count, where ADO gives -1 for a forward-only server-side
        ''' cursor.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Return rows.Count
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return pos >= rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Moving past the end only raises pos, unlike ADO, which raises an error when MoveNext is
        ''' called with EOF already True.
        ''' </summary>
        Public Sub MoveNext()
            pos += 1
        End Sub

        Public ReadOnly Property Fields(ByVal name As String) As Field
            Get
                Dim i As Integer = names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException(name)
                If EOF Then Throw New InvalidOperationException("EOF")
                Return New Field(rows(pos)(i))
            End Get
        End Property
    End Class

    Public Class Field
        Public ReadOnly Property Value As Object

        Friend Sub New(ByVal v As Object)
            Value = v
        End Sub
    End Class

    ' New SQL of the program: "?" marks a value, appended in order with Parameters.Append.
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New Parameters

        ''' <summary>
        ''' Only Value is kept. Name, Type, Direction and Size are dropped, where an ADO Parameter
        ''' keeps all five.
        ''' </summary>
        Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, ByVal Size As Integer, ByVal Value As Object) As Parameter
            Return New Parameter With {.Value = Value}
        End Function

        Public Function Execute() As Recordset
            Dim sql As String = CommandText
            Dim cmd As FbCommand = ActiveConnection.NewCommand("")
            Dim sb As New System.Text.StringBuilder()
            Dim n As Integer = 0
            For Each ch As Char In sql
                If ch = "?"c Then
                    n += 1
                    sb.Append("@p" & n)
                    Dim v As Object = Parameters.items(n - 1).Value
                    cmd.Parameters.AddWithValue("@p" & n, If(v Is Nothing, DBNull.Value, v))
                Else
                    sb.Append(ch)
                End If
            Next
            cmd.CommandText = sb.ToString()
            Return Connection.Run(cmd)
        End Function
    End Class

    Public Class Parameters
        Friend items As New List(Of Parameter)

        Public Sub Append(ByVal p As Parameter)
            items.Add(p)
        End Sub
    End Class

    Public Class Parameter
        Public Property Value As Object
    End Class

    Public Enum DataTypeEnum
        adVarChar = 200
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

End Namespace
