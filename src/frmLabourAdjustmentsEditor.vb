''' <summary>
''' Modal editor for one labour adjustment row held in a ListViewItem. LoadTheForm fills the account
''' combos from the accounts XML file and copies the row's columns into the controls. It then blocks
''' on ShowDialog until Save or Cancel closes the form. The shared flag mbOK carries the outcome
''' back, and only a validated Save writes the edited values into the same item. Either date picker
''' changing recomputes the hours box.
''' </summary>
Public Class frmLabourAdjustmentsEditor
    Private msModuleName As String = "frmLabourAdjustmentsEditor"
    Private mbOK As Boolean

    Private Sub AddupTimeWorked()
        Dim dHours As Double

        Try
            ' Hours come from the minute difference divided by 60, so 08:00 to 09:30 gives 90 / 60
            ' = 1.5, shown as "1.50". A To time earlier than From gives a negative result.
            dHours = DateDiff(DateInterval.Minute, dpFrom.Value, dpTo.Value) / 60
            txtHours.Text = FormatNumber(dHours, 2, , , TriState.True)

        Catch ex As Exception
            Call WriteToErrorLog(msModuleName, "AddupTimeWorked", ex.Message, Erl)
        End Try

    End Sub

    Private Function ValidateControls() As Boolean
        ' Stays False if an exception is raised, so a failed check never lets Save close the form.
        Dim bReturn As Boolean = False
        Dim iEmpties As Integer = 0

        Try
            If cboChargeTo.Text.Trim = "" Then
                cboChargeTo.BackColor = Color.LightPink
                iEmpties += 1
            Else
                ' Resetting to the normal colour clears pink left by an earlier failed Save once
                ' the field is filled.
                cboChargeTo.BackColor = SystemColors.Window
            End If
            If cboFrom.Text.Trim = "" Then
                cboFrom.BackColor = Color.LightPink
                iEmpties += 1
            Else
                cboFrom.BackColor = SystemColors.Window
            End If
            If cboEmployee.Text.Trim = "" Then
                cboEmployee.BackColor = Color.LightPink
                iEmpties += 1
            Else
                cboEmployee.BackColor = SystemColors.Window
            End If
            If txtHours.Text.Trim = "" Then
                txtHours.BackColor = Color.LightPink
                iEmpties += 1
            Else
                txtHours.BackColor = SystemColors.Window
            End If
            If txtCost.Text.Trim = "" Then
                txtCost.BackColor = Color.LightPink
                iEmpties += 1
            Else
                txtCost.BackColor = SystemColors.Window
            End If
            ' True only when all five fields are non-blank; contents are not checked.
            bReturn = (iEmpties = 0)

        Catch ex As Exception
            Call WriteToErrorLog(msModuleName, "ValidateControls", ex.Message, Erl)
        End Try

        Return bReturn
    End Function

    Private Sub frmLabourAdjustmentsEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub PopulateComboBoxes()
        Dim ds As DataSet
        Dim i As Short

        Try
            'populate charge to nominals
            cboChargeTo.Items.Clear()
            ' The employee combo is cleared but never filled here, so its text comes only from the
            ' row or from typing.
            cboEmployee.Items.Clear()
            cboFrom.Items.Clear()
            ds = New DataSet
            ds.ReadXml(gsAcombaAccountsXmlPath)    'this should be open from mdi form load and kept open so many datsets referring to it might be saved
            If ds.Tables(0).Rows.Count > 0 Then
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    ' Both account combos get the same entries, built from columns 3 and 2 of the
                    ' file's first table.
                    cboChargeTo.Items.Add(New ComboBoxItem(ds.Tables(0).Rows(i).Item(3).ToString, ds.Tables(0).Rows(i).Item(2).ToString))
                    cboFrom.Items.Add(New ComboBoxItem(ds.Tables(0).Rows(i).Item(3).ToString, ds.Tables(0).Rows(i).Item(2).ToString))
                Next
            End If

        Catch ex As Exception
            Call WriteToErrorLog(msModuleName, "PopulateComboBoxes", ex.Message, Erl)
        End Try


    End Sub

    Public Function LoadTheForm(ByRef li As ListViewItem, ByRef CallingForm As Form) As Boolean
        Dim bReturn As Boolean = False

        Try
            ' Reset on every call so closing the window without Save or Cancel still reports no
            ' change.
            mbOK = False
            ' Both pickers start at the current time before the row's times are applied.
            dpFrom.Value = Now
            dpTo.Value = Now

            ' Runs before the row is copied, since clearing the items would otherwise wipe the
            ' text set below.
            PopulateComboBoxes()

            cboChargeTo.Text = li.SubItems(LabourColumns.ChargeTo).Text
            cboFrom.Text = li.SubItems(LabourColumns.From).Text
            cboEmployee.Text = li.SubItems(LabourColumns.Employee).Text
            txtHours.Text = li.SubItems(LabourColumns.Hours).Text
            ' Setting a picker fires ValueChanged, which rewrites txtHours from the two times, so
            ' the Hours column gives way to computed hours. A CDate failure is caught and the
            ' dialog never opens.
            dpFrom.Value = CDate(li.SubItems(LabourColumns.TimeFrom).Text)
            ' While dpFrom alone has been set, the hours briefly use the old dpTo; this line
            ' brings them into step.
            dpTo.Value = CDate(li.SubItems(LabourColumns.TimeTo).Text)
            txtCost.Text = li.SubItems(LabourColumns.Cost).Text

            ' Execution waits here until cmdSave or cmdCancel closes the dialog.
            Me.ShowDialog(CallingForm)

            If mbOK = True Then
                'change on the entry list
                li.SubItems(LabourColumns.ChargeTo).Text = cboChargeTo.Text
                li.SubItems(LabourColumns.From).Text = cboFrom.Text
                li.SubItems(LabourColumns.Employee).Text = cboEmployee.Text
                li.SubItems(LabourColumns.Hours).Text = txtHours.Text
                ' Times are written back in a fixed sortable layout, whatever format the row had
                ' before.
                li.SubItems(LabourColumns.TimeFrom).Text = Format(dpFrom.Value, "yyyy-MM-dd HH:mm:ss")
                li.SubItems(LabourColumns.TimeTo).Text = Format(dpTo.Value, "yyyy-MM-dd HH:mm:ss")
                li.SubItems(LabourColumns.Cost).Text = txtCost.Text
                ' The caller gets True only when the item was actually changed.
                bReturn = True
            End If

        Catch ex As Exception
            Call WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        End Try

        Return bReturn
    End Function

    Private Sub dpFrom_ValueChanged(sender As Object, e As EventArgs) Handles dpFrom.ValueChanged
        Call AddupTimeWorked()
    End Sub

    Private Sub dpTo_ValueChanged(sender As Object, e As EventArgs) Handles dpTo.ValueChanged
        Call AddupTimeWorked()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        ' On failure the form stays open with the blank fields shown in pink.
        If ValidateControls() = True Then
            mbOK = True
            Me.Close()
        End If

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        mbOK = False
        Me.Close()
    End Sub


End Class
