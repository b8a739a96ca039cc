''' <summary>
''' Modal editor for the category amounts of one invoice. LoadTheForm loads the invoice by ID into
''' mInvoice and lists its detail lines in the grid. cmdSave_Click writes each grid row back under
''' mInvoice.ID, using the row's own detail ID.
''' </summary>
Public Class frmMartinSyvanixInvoiceDetails
    Private msModuleName As String = "frmMartinSyvanixInvoiceDetails"
    Private mbOK As Boolean = False
    Private mInvoice As SyvanixInvoice_struc

    ''' <summary>
    ''' Shows the invoice's category lines; True when their amounts were saved.
    ''' </summary>
    Public Function LoadTheForm(ByRef ID As Long, ByRef CallingForm As Form) As Boolean
        Try
            mbOK = False
            ' Rows left from an earlier call are removed before new ones are added.
            DataGridView1.Rows.Clear()
            TranslateMyControl(cmdSave, Me)
            TranslateMyControl(cmdCancel, Me)

            mInvoice = New SyvanixInvoice_struc
            mInvoice.ID = ID
            ' If the invoice cannot be loaded, the dialog is not shown and False is returned.
            If GetMySyvanixInvoice(mInvoice) Then
                lblInvoice.Text = mInvoice.InvoiceNumber & "  " & Format(mInvoice.InvoiceDate, "yyyy-MM-dd") & "  " & Format(mInvoice.InvoiceTotal, "#,##0.00")
                For Each MyDetail As SyvanixInvoiceDetails_struc In mInvoice.Details
                    ' An invoice without lines still gives one empty entry, which is not shown.
                    If MyDetail.ID > 0 Then
                        DataGridView1.Rows.Add(MyDetail.ID, MyDetail.Category, Format(MyDetail.Amount, "0.00"))
                    End If
                Next
                Me.ShowDialog(CallingForm)
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        End Try
        Return mbOK
    End Function

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            Dim bAllSaved As Boolean = True
            For Each MyRow As DataGridViewRow In DataGridView1.Rows
                ' The amount cell goes through MakeZeroIfNull before saving, and the ID column
                ' names which detail line is updated.
                If Not SaveMySyvanixInvoiceDetails(mInvoice.ID, MyRow.Cells(colCategory.Index).Value.ToString, MakeZeroIfNull(MyRow.Cells(colAmount.Index).Value, ""), CLng(MyRow.Cells(colID.Index).Value)) Then
                    bAllSaved = False
                End If
            Next
            ' One failed row makes the result False, but the loop still tries to save every other
            ' row.
            mbOK = bAllSaved
            Me.Close()
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdSave_Click", ex.Message, Erl)
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
