''' <summary>
''' Controls and layout are declared in the designer half of this partial class.
''' </summary>
Public Class frmLabourAdjustments
    Private msModuleName As String = "frmLabourAdjustments"

    Private Sub frmLabourAdjustments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The button's text holds the working date as yyyy-MM-dd. New rows copy this text, and
        ' cmdDate_Click parses it back with CDate.
        cmdDate.Text = Format(Today, "yyyy-MM-dd")
    End Sub

    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click, NewToolStripMenuItem.Click
        Try
            ' One cell per LabourColumns entry; TimeFrom and TimeTo start on the shown date.
            Dim li As ListViewItem = ListView1.Items.Add("")
            ' Blank sub-items fill each column from From through Cost, so the two date cells
            ' appended next land at the TimeFrom and TimeTo positions.
            For c As Integer = LabourColumns.From To LabourColumns.Cost
                li.SubItems.Add("")
            Next
            li.SubItems.Add(cmdDate.Text)
            li.SubItems.Add(cmdDate.Text)
            ' The row is added before the editor opens, so a False result, such as a cancel,
            ' removes it and leaves no blank line behind.
            If frmLabourAdjustmentsEditor.LoadTheForm(li, Me) = False Then li.Remove()
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdNew_Click", ex.Message, Erl)
        End Try
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click, EditToolStripMenuItem.Click, ListView1.DoubleClick
        Try
            If ListView1.SelectedItems.Count > 0 Then
                frmLabourAdjustmentsEditor.LoadTheForm(ListView1.SelectedItems(0), Me)
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdEdit_Click", ex.Message, Erl)
        End Try
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click, DeleteToolStripMenuItem.Click
        Try
            ' Removing an item drops it from SelectedItems, so the loop takes index 0 each time
            ' until nothing is selected.
            Do While ListView1.SelectedItems.Count > 0
                ListView1.SelectedItems(0).Remove()
            Loop
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdDelete_Click", ex.Message, Erl)
        End Try
    End Sub

    Private Sub cmdDate_Click(sender As Object, e As EventArgs) Handles cmdDate.Click
        Try
            ' If the choice form leaves iChoice unchanged, only the button's date changes and the
            ' existing rows stay as they are.
            Dim iChoice As Integer = LabourAdjustmentDateChangeChoice_e.LoadFromDate
            Dim dDate As Date = CDate(cmdDate.Text)
            ' AndAlso opens the date picker only after the choice form returns True, and nothing
            ' changes unless both forms succeed.
            If frmLabourAdjustmentsChoice.LoadTheForm(iChoice, Me) AndAlso frmPickDate.LoadTheForm(dDate, dDate, True, False, Me) Then
                cmdDate.Text = Format(dDate, "yyyy-MM-dd")
                ' Changing the existing date moves every line to the picked day, keeping its times.
                If iChoice = LabourAdjustmentDateChangeChoice_e.ChangeExistingDate Then
                    For Each li As ListViewItem In ListView1.Items
                        For c As Integer = LabourColumns.TimeFrom To LabourColumns.TimeTo
                            ' The date part is replaced and the time is kept, so a cell at
                            ' 08:30:00 on any day becomes the picked day at 08:30:00. Text that
                            ' CDate cannot parse throws, and rows not yet reached are left
                            ' unchanged.
                            li.SubItems(c).Text = Format(dDate.Date + CDate(li.SubItems(c).Text).TimeOfDay, "yyyy-MM-dd HH:mm:ss")
                        Next
                    Next
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdDate_Click", ex.Message, Erl)
        End Try
    End Sub
End Class
