' Stand-in for the vendor's REST service (the licence server) that modREST posts to, on any host:
'   /sugarcrm/rest/check.php     answers 2 (the service is up)
'   /sugarcrm/rest/bigget.php    runs the posted sSelect; answers the header row, then the rows, fields
'                                joined by ^%^% and rows by ^^%^ (NULL as empty text), as
'                                modREST.TextToDataTable splits them
'   <path>/insert.php            runs the posted INSERT; answers the new row's ID
'   <path>/update.php            runs the posted UPDATE or DELETE; answers the number of rows matched
' The SQL runs on MariaDB, schema garneren (stubs/garneren.sql, loaded by stubs/stand-ins). It is the
' licence server and always refuses: a write to tblentitlements is not run and answers 0, and that
' table refuses every insert, so no entitlement row is ever stored or returned.
Imports MySqlConnector

Public Class RestPages
    Implements IPages

    Public Const ConnectionString As String = "Server=127.0.0.1;Port=3306;User ID=garneren;Password=garneren-stand-in;Database=garneren;UseAffectedRows=false;TreatTinyAsBoolean=false"

    Public Function Serve(q As Request, oServer As Server) As Boolean Implements IPages.Serve
        If Not q.Path.Contains("/rest/") Then Return False
        Dim sSql As String = q.Param("sSelect")
        Select Case q.Path.Substring(q.Path.LastIndexOf("/") + 1)
            Case "check.php" : q.Reply("2", "text/plain")
            Case "bigget.php" : q.Reply(Run(sSql, AddressOf BigGet), "text/plain; charset=utf-8")
            Case "insert.php", "update.php"
                If sSql.IndexOf("tblentitlements", StringComparison.OrdinalIgnoreCase) >= 0 Then
                    q.Reply("0", "text/plain")
                ElseIf q.Path.EndsWith("insert.php") Then
                    q.Reply(Run(sSql, Function(c)
                                          c.ExecuteNonQuery()
                                          Return c.LastInsertedId.ToString()
                                      End Function, "0"), "text/plain")
                Else
                    q.Reply(Run(sSql, Function(c) c.ExecuteNonQuery().ToString(), "0"), "text/plain")
                End If
            Case Else : Return False
        End Select
        Return True
    End Function

    ''' <summary>The answer of fAnswer for the SQL on a new connection; sFailed (logged) when it fails.</summary>
    Private Shared Function Run(sSql As String, fAnswer As Func(Of MySqlCommand, String), Optional sFailed As String = "") As String
        Try
            Using cn As New MySqlConnection(ConnectionString), c As New MySqlCommand(sSql, cn)
                cn.Open()
                Return fAnswer(c)
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("REST stand-in: " & ex.Message & " in: " & sSql)
            Return sFailed
        End Try
    End Function

    Private Shared Function BigGet(c As MySqlCommand) As String
        Dim aRows As New List(Of String)
        Using r As MySqlDataReader = c.ExecuteReader()
            aRows.Add(String.Join("^%^%", Enumerable.Range(0, r.FieldCount).Select(Function(i) r.GetName(i))))
            While r.Read()
                aRows.Add(String.Join("^%^%", Enumerable.Range(0, r.FieldCount).Select(Function(i) Text(r, i))))
            End While
        End Using
        Return String.Join("^^%^", aRows)
    End Function

    ''' <summary>A value as MySQL prints it: NULL as empty text, dates as yyyy-MM-dd[ HH:mm:ss].</summary>
    Private Shared Function Text(r As MySqlDataReader, i As Integer) As String
        Dim v As Object = r.GetValue(i)
        If TypeOf v Is Date Then Return CDate(v).ToString(If(r.GetDataTypeName(i) = "DATE", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"))
        Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
