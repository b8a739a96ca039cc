Imports System.Data.OleDb
Public Class frmMFA
    'Error Handling
    Private msModuleName As String = "frmMFA"

    ''' <summary>
    ''' Controls are translated before the list is filled, and the top-up to 100 rows runs only
    ''' after a successful load.
    ''' </summary>
    Private Sub frmMFA_Load(sender As Object, e As EventArgs) Handles Me.Load
        TranslateMyControl(ToolStrip1, Me)
        TranslateMyControl(ListView1, Me)
        If LoadTheList(ListView1) Then
            ' Top up only when the table, read in full, holds fewer than 100 rows.
            If ListView1.Items.Count < 100 Then MakeSureWeHave100Rows()
        End If
    End Sub
    ''' <summary>
    ''' Clears the list, then reads every tblMFA row in Row order into three columns (ID as the item
    ''' text, then Row and Code) and shows the item count in lblListCount. It returns True only when
    ''' the read finishes. Any exception is logged and leaves the function's default of False, so
    ''' callers skip their follow-up steps.
    ''' </summary>
    Private Function LoadTheList(ByRef MyList As ListView) As Boolean
        Dim cmd As New OleDbCommand
        Dim dtr As OleDbDataReader
        LoadTheList = False
        Cursor = Cursors.WaitCursor
        Try
            MyList.Items.Clear()

            Dim sSQL As String = ""

            sSQL = sSQL & " SELECT *  "
            sSQL = sSQL & " FROM tblMFA "
            sSQL = sSQL & " ORDER BY Row "


            cmd = New OleDbCommand(sSQL, db)
            dtr = cmd.ExecuteReader

            ' An empty table leaves the list empty and the count at 0, which on form load is below
            ' 100 and starts the top-up.
            If dtr.HasRows Then
                Do While dtr.Read
                    Dim lvItem As New ListViewItem
                    lvItem.Text = dtr("ID").ToString  'put your first field as the listview's main column  
                    lvItem.SubItems.Add(dtr("Row").ToString)
                    lvItem.SubItems.Add(dtr("Code").ToString)
                    MyList.Items.Add(lvItem)
                Loop
            End If
            lblListCount.Text = MyList.Items.Count
            Return True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheList", ex.Message, 0)
        Finally
            ' Restores the cursor and closes the reader whether the read succeeded or failed.
            Cursor = Cursors.Default
            If dtr IsNot Nothing Then dtr.Close()
            dtr = Nothing
            cmd.Dispose()
            cmd = Nothing
        End Try
    End Function

    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        Try
            If ListView1.SelectedItems.Count > 0 Then
                ' Column positions come from LoadTheList: SubItems(1) is Row and SubItems(2) is
                ' Code. Row text is converted implicitly to an Integer.
                Dim iRow As Integer = ListView1.SelectedItems(0).SubItems(1).Text
                Dim sCode As String = ListView1.SelectedItems(0).SubItems(2).Text
                Dim sNewCode As String
                sNewCode = InputBox("New Code For # " & iRow, "New Code", sCode)
                ' InputBox returns an empty string on Cancel, so Cancel and an unchanged code both
                ' end here without saving. The list reloads only after a successful save.
                If sNewCode <> sCode And sNewCode <> "" Then
                    If SaveMyMFA(iRow, sNewCode) Then
                        LoadTheList(ListView1)
                    End If
                End If
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ListView1_DoubleClick", ex.Message, Erl)
        End Try
    End Sub

    Private Sub OpenToolStripButton1_Click(sender As Object, e As EventArgs) Handles OpenToolStripButton1.Click
        ' The double-click handler ignores its arguments, so passing Nothing reuses it to edit the
        ' first selected row.
        ListView1_DoubleClick(Nothing, Nothing)
    End Sub

    Private Sub MakeSureWeHave100Rows()

        Try
            SetStatus("Building List...", Color.Yellow)
            ' Writes "00000000" only to the rows from 1 to 100 that are missing, so a row deleted
            ' anywhere comes back and the codes of the others are kept.
            For I As Integer = 1 To 100
                If GetMyMFA(I) = "" AndAlso SaveMyMFA(I, "00000000") Then
                    ' Lets the form process pending messages between inserts while the yellow
                    ' "Building List..." status shows.
                    My.Application.DoEvents()
                End If
            Next I
            ' Reloads so the rows just added appear in the list.
            LoadTheList(ListView1)
            SetStatus("Done", Nothing)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MakeSureWeHave100Rows", ex.Message, Erl)
        End Try
    End Sub

    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        ' The list reloads only when the import form reports success.
        If frmMFAImport.LoadTheForm(Me) Then
            LoadTheList(ListView1)
        End If
    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        ListView1_DoubleClick(Nothing, Nothing)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            Dim lngID As Integer
            Dim blnRefresh As Boolean = False
            If ListView1.SelectedItems.Count > 0 Then
                For Each EachLine As ListViewItem In ListView1.SelectedItems
                    ' SubItems(0) is the item text, which is the ID. Each selected row is deleted
                    ' in turn, and one success is enough to refresh once afterwards.
                    lngID = EachLine.SubItems(0).Text
                    If DeleteMyRow("tblMFA", lngID, "ID") Then blnRefresh = True
                Next
            End If
            If blnRefresh Then
                LoadTheList(ListView1)
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DeleteToolStripMenuItem_Click", ex.Message, Erl)
        End Try
    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        SortMyListViewByColumn(ListView1, e.Column, False)
    End Sub
End Class
