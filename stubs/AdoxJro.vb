' Stand-in for the COM libraries ADOX (Microsoft ADO Ext. for DDL and Security: Catalog.Create)
' and JRO (Jet and Replication Objects: JetEngine.CompactDatabase), on the SQLite files that the
' OleDb stand-in (OleDb.vb) opens as Jet databases.
Imports System.Data.OleDb
Imports Mono.Data.Sqlite

Namespace Global.ADOX
    Public Class Catalog
        ''' Creates the empty database file at the connection string's Data Source.
        Public Function Create(ByVal connectString As String) As Object
            Dim path As String = JetSql.DataSourceOf(connectString)
            If IO.File.Exists(path) Then Throw JetSql.Fail("Database already exists.")
            Using c As New SqliteConnection("Data Source=" & path & ";Version=3")
                c.Open()
                Using cmd As New SqliteCommand("VACUUM", c)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return Nothing
        End Function
    End Class
End Namespace

Namespace Global.JRO
    Public Class JetEngine
        ''' Writes a compacted copy of the source database at the destination, which must not exist.
        Public Sub CompactDatabase(ByVal sourceConnection As String, ByVal destConnection As String)
            Dim source As String = JetSql.DataSourceOf(sourceConnection), dest As String = JetSql.DataSourceOf(destConnection)
            If Not IO.File.Exists(source) Then Throw JetSql.Fail("Could not find file '" & source & "'.")
            If IO.File.Exists(dest) Then Throw JetSql.Fail("Database already exists.")
            Using c As New SqliteConnection("Data Source=" & source & ";Version=3")
                c.Open()
                Using cmd As New SqliteCommand("VACUUM INTO @p1", c)
                    cmd.Parameters.Add(New SqliteParameter("@p1", dest))
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class
End Namespace
