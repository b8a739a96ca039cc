' Stand-in for System.Data.OleDb with the Jet 4.0 and ACE 12.0 providers (Mono's own OleDb throws
' NotImplementedException, even from OleDbConnection's finalizer). Declared in the framework's
' namespace and compiled into GarneRen, these types replace the framework's for every caller.
' Only the members the program calls are here. A Jet file (Data Source) is a SQLite database,
' run through JetSql.vb; an "Excel 12.0 Xml" workbook is read with ExcelDataReader, its sheets
' being the tables Name$.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Enum OleDbType
        [Date] = 7
    End Enum

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnectionStringBuilder
        Inherits Common.DbConnectionStringBuilder
        Public Property Provider As String
            Get
                Return If(ContainsKey("Provider"), Me("Provider").ToString, "")
            End Get
            Set(ByVal value As String)
                Me("Provider") = value
            End Set
        End Property
        Public Property DataSource As String
            Get
                Return If(ContainsKey("Data Source"), Me("Data Source").ToString, "")
            End Get
            Set(ByVal value As String)
                Me("Data Source") = value
            End Set
        End Property
    End Class

    Public Class OleDbConnection
        Implements IDisposable
        Friend Sqlite As SqliteConnection
        Friend Sheets As Dictionary(Of String, DataTable)
        Public Property ConnectionString As String = ""

        Public Sub New()
        End Sub
        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Sqlite Is Nothing AndAlso Sheets Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection was not closed.")
            ' The Provider keyword is never read here, whereas the framework's connection throws
            ' ArgumentException when the connection string names no provider.
            Dim path As String = DataSourceOf(ConnectionString)
            If Not IO.File.Exists(path) Then Throw Fail("Could not find file '" & path & "'.")
            Dim b As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Dim ext As Object = ""
            If b.TryGetValue("Extended Properties", ext) AndAlso ext.ToString.IndexOf("Excel", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Sheets = ExcelWorkbook.Load(path, ext.ToString.IndexOf("HDR=NO", StringComparison.OrdinalIgnoreCase) < 0)
            Else
                Dim c As New SqliteConnection("Data Source=" & path & ";Version=3")
                c.Open()
                Using cmd As New SqliteCommand("PRAGMA foreign_keys=ON", c)
                    cmd.ExecuteNonQuery()
                End Using
                Sqlite = c
            End If
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
            Sheets = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' The workbook's sheets, as ACE lists them: TABLE_NAME (column 2) is Name$, by name.
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            If Sheets Is Nothing OrElse schema <> OleDbSchemaGuid.Tables Then Throw New NotSupportedException("Only a workbook's table list is served.")
            Dim t As New DataTable("Tables")
            ' Only the first four columns of the OLE DB TABLES rowset are built here; the
            ' framework's table also has TABLE_GUID, DESCRIPTION, TABLE_PROPID, DATE_CREATED and
            ' DATE_MODIFIED.
            For Each name As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                t.Columns.Add(name, GetType(String))
            Next
            For Each name As String In Sheets.Keys.OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase)
                Dim row As Object() = {Nothing, Nothing, name, "TABLE"}
                If restrictions Is Nothing OrElse Enumerable.Range(0, Math.Min(4, restrictions.Length)).All(Function(k) restrictions(k) Is Nothing OrElse Equals(restrictions(k), row(k))) Then t.Rows.Add(row)
            Next
            Return t
        End Function
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits ObjectModel.Collection(Of OleDbParameter)
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(p)
            Return p
        End Function
        ' The value is bound as it comes (a Date as a Jet date), whatever type is named.
        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return AddWithValue(parameterName, Nothing)
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' Every result is read in full at once, so readers left open never hold the file.
        Public Function ExecuteReader() As OleDbDataReader
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            If Connection.Sheets IsNot Nothing Then Return ExcelWorkbook.Query(Connection.Sheets, CommandText)
            Return Run(Connection.Sqlite, CommandText, Parameters)
        End Function

        Public Function ExecuteNonQuery() As Integer
            Dim r As OleDbDataReader = ExecuteReader()
            Return If(r Is Nothing, 0, r.RecordsAffected)
        End Function

        Public Function ExecuteScalar() As Object
            Dim r As OleDbDataReader = ExecuteReader()
            If r Is Nothing OrElse r.Rows.Count = 0 OrElse r.Names.Length = 0 Then Return Nothing
            Return r.Rows(0)(0)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Friend ReadOnly Names As String(), Types As Type(), Rows As List(Of Object()), RecordsAffected As Integer
        Private mRow As Integer = -1

        Friend Sub New(ByVal names As String(), ByVal types As Type(), ByVal rows As List(Of Object()), ByVal recordsAffected As Integer)
            Me.Names = names : Me.Types = types : Me.Rows = rows : Me.RecordsAffected = recordsAffected
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Rows.Count > 0
            End Get
        End Property

        ''' <summary>
        ''' Read keeps working after Close here, whereas the framework's reader throws
        ''' InvalidOperationException once it is closed.
        ''' </summary>
        Public Function Read() As Boolean
            mRow += 1
            Return mRow < Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim k As Integer = Array.FindIndex(Names, Function(x) String.Equals(x, name, StringComparison.OrdinalIgnoreCase))
                If k < 0 Then Throw New IndexOutOfRangeException(name)
                If mRow < 0 OrElse mRow >= Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
                Return Rows(mRow)(k)
            End Get
        End Property

        ' The result was read in full when the command ran, so closing frees nothing.
        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Private ReadOnly mSelect As OleDbCommand

        Public Sub New()
        End Sub
        Public Sub New(ByVal selectCommand As OleDbCommand)
            mSelect = selectCommand
        End Sub
        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            mSelect = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' Adds the rows to dt, adding the columns it lacks.
        Public Function Fill(ByVal dt As DataTable) As Integer
            ' The connection must already be open here, whereas the framework's Fill opens a
            ' closed connection itself and closes it again afterwards; an adapter made with no
            ' select command fails here with NullReferenceException instead of the framework's
            ' InvalidOperationException.
            Dim r As OleDbDataReader = mSelect.ExecuteReader()
            For k As Integer = 0 To r.Names.Length - 1
                If Not dt.Columns.Contains(r.Names(k)) Then dt.Columns.Add(r.Names(k), r.Types(k))
            Next
            For Each values As Object() In r.Rows
                Dim row As DataRow = dt.NewRow()
                For k As Integer = 0 To r.Names.Length - 1
                    row(r.Names(k)) = values(k)
                Next
                dt.Rows.Add(row)
            Next
            Return r.Rows.Count
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
