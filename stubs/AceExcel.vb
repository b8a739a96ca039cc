' Stand-in for the ACE 12.0 OLE DB provider's "Excel 12.0 Xml" driver, used by the OleDb stand-in
' (OleDb.vb): a workbook read with ExcelDataReader, each sheet a table Name$ whose first row gives
' the column names (HDR=YES), and "select * from [Name$]".
Imports System.Text.RegularExpressions
Imports ExcelDataReader

Namespace Global.System.Data.OleDb
    Friend Module ExcelWorkbook
        Friend Function Load(ByVal path As String, ByVal hdr As Boolean) As Dictionary(Of String, DataTable)
            Dim sheets As New Dictionary(Of String, DataTable)(StringComparer.OrdinalIgnoreCase)
            Using s As IO.Stream = IO.File.Open(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), r As IExcelDataReader = ExcelReaderFactory.CreateReader(s)
                Do
                    Dim rows As New List(Of Object())
                    While r.Read()
                        Dim v(r.FieldCount - 1) As Object
                        For k As Integer = 0 To r.FieldCount - 1
                            v(k) = If(r.GetValue(k), DBNull.Value)
                        Next
                        If v.Any(Function(x) x IsNot DBNull.Value) Then rows.Add(v)
                    End While
                    Dim t As New DataTable(r.Name)
                    Dim data As List(Of Object()) = rows.Skip(If(hdr, 1, 0)).ToList
                    For col As Integer = 0 To r.FieldCount - 1
                        Dim k As Integer = col
                        Dim head As Object = If(hdr AndAlso rows.Count > 0, rows(0)(k), DBNull.Value)
                        ' A column takes its values' type when they share one, else text.
                        Dim types As List(Of Type) = data.Where(Function(x) x(k) IsNot DBNull.Value).Select(Function(x) x(k).GetType).Distinct.ToList
                        ' Here every data row decides a column's type, and any mix of types makes
                        ' the whole column String; ACE by default guesses from the first eight
                        ' rows and reads values that do not fit its guess as Null.
                        t.Columns.Add(If(head Is DBNull.Value, "F" & (k + 1), head.ToString), If(types.Count = 1, types(0), GetType(String)))
                    Next
                    For Each v As Object() In data
                        t.Rows.Add(v.Select(Function(x, k) If(x Is DBNull.Value OrElse t.Columns(k).DataType IsNot GetType(String), x, x.ToString)).ToArray)
                    Next
                    sheets(If(Regex.IsMatch(r.Name, "^\w+$"), r.Name & "$", "'" & r.Name & "$'")) = t
                Loop While r.NextResult()
            End Using
            Return sheets
        End Function

        Friend Function Query(ByVal sheets As Dictionary(Of String, DataTable), ByVal sql As String) As OleDbDataReader
            Dim m As Match = Regex.Match(sql, "^\s*select\s+\*\s+from\s+\[(.+)\]\s*;?\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New NotSupportedException("Only select * from [Sheet$] is served on a workbook.")
            If Not sheets.ContainsKey(m.Groups(1).Value) Then Throw Fail("The Microsoft Access database engine could not find the object '" & m.Groups(1).Value & "'.")
            Dim t As DataTable = sheets(m.Groups(1).Value)
            Return New OleDbDataReader(t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray, t.Columns.Cast(Of DataColumn).Select(Function(c) c.DataType).ToArray, t.Rows.Cast(Of DataRow).Select(Function(x) x.ItemArray).ToList, -1)
        End Function
    End Module
End Namespace
