' Stand-in for SQL Server (not the real server): its sqlcmd. Runs a script file (batches separated
' by GO lines) or one query against a database of the data folder, printing result sets:
'   mono SqlServer.exe -S <data folder> [-d <database>] (-i <script file> | -Q "<query>")
' Stops at the first error with "Msg <number>, Level <class>, State <state>: <message>" and exit code 1.
Imports System.Text.RegularExpressions

Public Module SqlCmd

    Public Function Main(args() As String) As Integer
        Dim server As String = ".", db As String = "master", file As String = Nothing, query As String = Nothing
        For k As Integer = 0 To args.Length - 2
            Select Case args(k)
                Case "-S" : server = args(k + 1)
                Case "-d" : db = args(k + 1)
                Case "-i" : file = args(k + 1)
                Case "-Q", "-q" : query = args(k + 1)
            End Select
        Next
        If file Is Nothing AndAlso query Is Nothing Then
            Console.Error.WriteLine("usage: SqlServer.exe -S <data folder> [-d <database>] (-i <script file> | -Q ""<query>"")")
            Return 2
        End If
        Dim b As New DbConnectionStringBuilder()
        b("Data Source") = Path.GetFullPath(server)
        b("Initial Catalog") = db
        Try
            Using cn As New SqlServerConnection(b.ConnectionString)
                cn.Open()
                For Each batch In Batches(If(query, IO.File.ReadAllText(file)))
                    Using cmd = cn.CreateCommand()
                        cmd.CommandText = batch
                        Using r = cmd.ExecuteReader()
                            Do
                                If r.FieldCount > 0 Then
                                    Console.WriteLine(String.Join(vbTab, Enumerable.Range(0, r.FieldCount).Select(Function(i) r.GetName(i))))
                                    While r.Read()
                                        Console.WriteLine(String.Join(vbTab, Enumerable.Range(0, r.FieldCount).Select(Function(i) Convert.ToString(r.GetValue(i), CultureInfo.InvariantCulture))))
                                    End While
                                End If
                            Loop While r.NextResult()
                        End Using
                    End Using
                Next
            End Using
        Catch ex As SqlException
            Console.Error.WriteLine("Msg " & ex.Number & ", Level " & ex.Class & ", State " & ex.State & ": " & ex.Message)
            Return 1
        End Try
        Return 0
    End Function

    ''' <summary>Runs a script file, batch by batch, on an open connection.</summary>
    Public Sub RunScript(connection As DbConnection, file As String)
        For Each batch In Batches(IO.File.ReadAllText(file))
            Using cmd = connection.CreateCommand()
                cmd.CommandText = batch
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    ''' <summary>The batches of a script: the text between lines that hold only GO.</summary>
    Public Function Batches(text As String) As List(Of String)
        Return Regex.Split(text, "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase).
            Where(Function(x) x.Trim() <> "").ToList()
    End Function
End Module
