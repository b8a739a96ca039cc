' Lists the GlImport export files found in each company's export folder so the user can open one
' in Notepad or delete the checked ones. Loading reads every row of tblCompanies over the shared
' db connection. It scans each company's export folder that exists and adds one row per file that
' has a numeric extension and is not already listed. Column 2 of each row holds the full path, and
' the duplicate check, delete and open code all read it from there. Deleting or refreshing
' rebuilds the list from disk, and the form position is restored on load and saved on close.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.IO
Imports VB = Microsoft.VisualBasic
Public Class frmExportedToAcomba
    Private msModuleName As String = "frmExportedToAcomba"
    Private mbOK As Boolean = False

    Private Sub TranslateThisForm()

        Try

            TranslateMyControl(cmdCheckAll, Me)
            TranslateMyControl(cmdDelete, Me)
            TranslateMyControl(cmdRefresh, Me)
            TranslateMyControl(cmdUncheck, Me)
            TranslateMyControl(ContextMenuStrip1, Me)
            TranslateMyControl(ListView1, Me)

        Catch ex As System.Exception
            WriteToErrorLog(msModuleName, "TranslateThisForm", ex.Message, Erl)
        End Try

    End Sub

    Private Sub frmExportedToAcomba_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        SaveFormPosition(Me)

    End Sub

    Private Sub frmExportedToAcomba_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Try
            Call Me.TranslateThisForm()

            LoadFormPosition(Me)

            mbOK = False

            LoadTheList(ListView1)

        Catch ex As System.Exception
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds MyList from scratch by walking the companies in Unique_Number order and adding the
    ''' qualifying files from each Path_Export folder. Folders that do not exist, including empty
    ''' paths, are skipped without a message. Any error is logged, and the rows added before it stay
    ''' in the list.
    ''' </summary>
    Private Function LoadTheList(ByRef MyList As ListView) As Boolean

        Dim sCompanyPath As String
        Dim sCompanyName As String
        Dim newitem As ListViewItem
        Dim sSQL As String
        Dim MyTxn As New OleDbCommand
        Dim MyTxnDR As OleDbDataReader


        Cursor = Cursors.WaitCursor

        Try
            MyList.Items.Clear()

            sSQL = ""
            sSQL = sSQL & " SELECT tblCompanies.Company_Name, tblCompanies.Path_Export  "
            sSQL = sSQL & " FROM tblCompanies "
            sSQL = sSQL & " ORDER BY tblCompanies.Unique_Number "

            ' Runs on the shared connection db, which must already be open when the form loads or
            ' refreshes.
            MyTxn = New OleDbCommand(sSQL, db)

            MyTxnDR = MyTxn.ExecuteReader
            If MyTxnDR.HasRows Then
                While MyTxnDR.Read()

                    sCompanyName = MyTxnDR.Item("Company_Name").ToString
                    sCompanyPath = MyTxnDR.Item("Path_Export").ToString

                    If Directory.Exists(sCompanyPath) Then

                        Dim DirInfo As DirectoryInfo
                        Dim AllFiles() As FileInfo
                        Dim MyFile As FileInfo

                        DirInfo = New DirectoryInfo(sCompanyPath)

                        ' Only files named GlImport with a numeric extension (the company's
                        ' unique number, then the day count or day) are listed; other files in the
                        ' folder are ignored.
                        AllFiles = DirInfo.GetFiles("GlImport.*")

                        For Each MyFile In AllFiles

                            newitem = New ListViewItem
                            ' A file is skipped when its path is already listed or the text after
                            ' the dot is not numeric; for example GlImport.0012 is added but
                            ' GlImport.txt is not. EntryExists searches ListView1 rather than
                            ' MyList, which gives the same result only because every caller passes
                            ' ListView1.
                            If EntryExists(MyFile.FullName) Or Not IsNumeric(MyFile.Extension.Substring(1)) Then

                            Else
                                ' The blank first column carries the check box, column 1 shows the
                                ' creation time and column 2 keeps the full path.
                                newitem.Text = ""
                                newitem.SubItems.Add(Format(MyFile.CreationTime, "yyyy-MM-dd HH:mm:ss"))
                                newitem.SubItems.Add(MyFile.FullName)

                                MyList.Items.Add(newitem)


                            End If

                        Next MyFile
                        DirInfo = Nothing
                    End If

                End While


            End If
            ' The integer count is turned into label text by the implicit conversion that Option
            ' Strict Off allows.
            lblCount.Text = MyList.Items.Count

        Catch ex As System.Exception
            WriteToErrorLog(msModuleName, "LoadTheList", ex.Message, Erl)

        Finally
            Cursor = Cursors.Default
            ' The reader is closed in Finally so the shared connection is free for the next
            ' command even when the scan fails partway.
            If MyTxnDR IsNot Nothing Then MyTxnDR.Close()
            MyTxnDR = Nothing
            MyTxn.Dispose()
            MyTxn = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Linear search of column 2 of ListView1, upper-casing both sides so that paths differing only
    ''' in case count as the same file. If the loop throws, the error is logged and False is
    ''' returned.
    ''' </summary>
    Private Function EntryExists(ByVal sPath As String) As Boolean

        Dim itmX As ListViewItem
        Dim bFoundIt As Boolean = False

        Try

            For Each itmX In ListView1.Items

                If itmX.SubItems(2).Text.ToUpper = sPath.ToUpper Then
                    bFoundIt = True
                    Exit For
                End If

            Next itmX

        Catch ex As System.Exception
            WriteToErrorLog(msModuleName, "EntryExists", ex.Message, Erl)

        End Try

        Return bFoundIt

    End Function


    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click, RefreshToolStripMenuItem.Click

        LoadTheList(ListView1)

    End Sub
    Private Sub cmdCheckAll_Click(sender As System.Object, e As System.EventArgs) Handles cmdCheckAll.Click, CheckAllToolStripMenuItem.Click

        CheckUnCheckAllListViewItems(ListView1, True)

    End Sub
    Private Sub cmdUncheck_Click(sender As System.Object, e As System.EventArgs) Handles cmdUncheck.Click, CheckNoneToolStripMenuItem.Click

        CheckUnCheckAllListViewItems(ListView1, False)

    End Sub

    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click

        Try

            ' Nothing is deleted unless ConfirmDeletion returns True.
            If ConfirmDeletion("") Then

                ' A file that cannot be deleted is logged and shown; the later checked files are
                ' still deleted and the list is reloaded.
                For Each itmX As ListViewItem In ListView1.Items
                    If itmX.Checked Then
                        Try
                            System.IO.File.Delete(itmX.SubItems(2).Text)
                        Catch exFile As System.Exception
                            WriteToErrorLog(msModuleName, "cmdDelete_Click", exFile.Message, Erl)
                            MsgBox(exFile.Message)
                        End Try
                    End If
                Next

                ' Reloading from disk drops the rows of deleted files and keeps the rows of files
                ' whose deletion failed.
                LoadTheList(ListView1)
            End If

        Catch ex As System.Exception
            WriteToErrorLog(msModuleName, "cmdDelete_Click", ex.Message, Erl)

        End Try

    End Sub

    Private Sub OpenInNotepadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenInNotepadToolStripMenuItem.Click

        Try
            ' Only the first selected row is opened; with no selection, or a file that no longer
            ' exists, nothing happens.
            If ListView1.SelectedItems.Count > 0 Then

                Dim sPath As String = ListView1.SelectedItems(0).SubItems(2).Text

                If File.Exists(sPath) Then
                    ' DoubleQuoteMyPath wraps the path in quotes so that a folder name with spaces
                    ' reaches Notepad as one argument; Shell returns without waiting for Notepad
                    ' to close.
                    Shell("notepad " & DoubleQuoteMyPath(sPath), AppWinStyle.NormalFocus)
                End If

            End If

        Catch ex As System.Exception
            WriteToErrorLog(msModuleName, "OpenInNotepadToolStripMenuItem_Click", ex.Message, Erl)
        End Try

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Reuses the button handler, which does not read its sender or event arguments.
        Call cmdDelete_Click(Nothing, Nothing)
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick

        ' Double-clicking a row opens the selected file, the same as the context menu item.
        Call OpenInNotepadToolStripMenuItem_Click(Nothing, Nothing)

    End Sub
End Class
