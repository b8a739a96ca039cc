''' <summary>
''' Shows itself as a modal dialog offering two choices, and on confirmation writes the checked
''' radio button's choice back to the caller's ByRef argument.
''' </summary>
Public Class frmLabourAdjustmentsChoice
    Private msModuleName As String = "frmLabourAdjustmentsChoice"
    Private mbOK As Boolean
    Public Function LoadTheForm(ByRef MyChoice As Integer, ByRef CallingForm As Form) As Boolean
        LoadTheForm = False
        Try
            ' Reset on every call, so a reused form instance returns False unless Confirm is
            ' clicked this time.
            mbOK = False
            Me.ShowDialog(CallingForm)
            ' MyChoice stays unchanged unless confirmed: LoadFromDate loads the selected date,
            ' ChangeExistingDate moves the active list.
            If mbOK Then
                LoadTheForm = True
                ' If neither button is checked, the function still returns True but leaves
                ' MyChoice unchanged.
                If rbLoadDate.Checked Then
                    MyChoice = LabourAdjustmentDateChangeChoice_e.LoadFromDate
                End If
                If rbChangeDate.Checked Then
                    MyChoice = LabourAdjustmentDateChangeChoice_e.ChangeExistingDate
                End If
            End If
        Catch ex As Exception
            ' After an exception is logged, the function returns False.
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        End Try
    End Function

    Private Sub cmdConfirm_Click(sender As System.Object, e As System.EventArgs) Handles cmdConfirm.Click
        ' Set before closing so LoadTheForm sees the confirmation once ShowDialog returns.
        mbOK = True
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
