Imports System.IO
Imports System.Data.OleDb
Public Class frmCashSheet

    Private msModuleName As String = "frmCashSheet"
    Private sLastFile As String = ""

    Private Sub frmCashSheet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me)
    End Sub

    Private Sub frmCashSheet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadFormPosition(Me)

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmCashSheet_Load", ex.Message, Erl())
        End Try
    End Sub

    Private Sub cmdFile_Click(sender As Object, e As EventArgs) Handles cmdFile.Click
        Try
            If BrowseMeAFile(OpenFileDialog1, txtFile.Text, "*.xl*", sLastFile) Then
                'file was set/reset so load it into the datagrid
                LoadFileToDataGrid()
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdPayrollFile_Click", ex.Message, Erl())
        End Try

    End Sub

    Private Sub LoadFileToDataGrid()
        Dim oCon As New OleDbConnection
        Dim dtAdapter As New OleDbDataAdapter
        Dim dt As New DataTable

        Try
            ' A blank or missing path loads nothing and leaves the grid as it was.
            If txtFile.Text.Trim <> "" AndAlso
                System.IO.File.Exists(txtFile.Text) Then

                'initialize connection and read to read data
                oCon = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & txtFile.Text & ";Extended Properties=""Excel 12.0 Xml;HDR=YES"";")
                oCon.Open()
                ' The restriction array filters on TABLE_TYPE "TABLE" only; the three Nothing
                ' entries leave catalog, schema and table name unrestricted.
                Dim tableRows As DataTable = oCon.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                For i As Integer = 0 To tableRows.Rows.Count - 1
                Next

                'load the first sheet of the workbook
                dt = New DataTable()
                ' Column 2 of the schema row is TABLE_NAME; the list is sorted by name, so the
                ' workbook's first sheet is looked up. With no tables listed, Rows(0) throws and the
                ' error is logged.
                dtAdapter = New OleDbDataAdapter("select * from [" & tableRows.Rows(FirstSheetRow(txtFile.Text, tableRows))(2) & "]", oCon)
                ' HDR=YES makes the sheet's first row the column names rather than data.
                dtAdapter.Fill(dt)
                DataGridView1.DataSource = dt
                DataGridView1.AutoResizeColumns()
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdFile_Click", ex.Message, Erl())
        Finally
            ' This runs whether the read succeeds or fails, so the connection is always closed.
            If oCon Is Nothing Then
            Else
                oCon.Close()
                oCon.Dispose()
                oCon = Nothing
            End If
            If dtAdapter Is Nothing Then
            Else
                dtAdapter.Dispose()
                dtAdapter = Nothing
            End If
        End Try
    End Sub

End Class
