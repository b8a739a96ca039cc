''' <summary>
''' Modal date-range picker. LoadTheForm resets mbOK, translates the captions, preloads both pickers
''' and shows the dialog. Only cmdOk sets mbOK before closing, and only then are the pickers' dates
''' copied back to the caller.
''' </summary>
Public Class frmDateRange
    Private msModuleName As String = "frmDateRange"
    Private mbOK As Boolean = False

    ''' <summary>
    ''' Shows both dates; on OK they are written back (date part only) and True is returned.
    ''' Cancel or the close box leaves them unchanged.
    ''' </summary>
    Public Function LoadTheForm(ByRef DateFrom As Date, ByRef DateTo As Date, ByRef CallingForm As Form) As Boolean
        Dim bReturnValue As Boolean = False
        Try
            ' Reset on each call so an OK from an earlier showing does not carry over.
            mbOK = False
            TranslateMyControl(Label_From, Me)
            TranslateMyControl(Label_To, Me)
            TranslateMyControl(cmdOk, Me)
            TranslateMyControl(cmdCancel, Me)
            ' A date at or before MinDate, such as an unset Date, is skipped. The picker then
            ' keeps its current value instead of rejecting it.
            If DateFrom > dtpFrom.MinDate Then dtpFrom.Value = DateFrom
            If DateTo > dtpTo.MinDate Then dtpTo.Value = DateTo
            Me.ShowDialog(CallingForm)
            If mbOK Then
                DateFrom = dtpFrom.Value.Date
                DateTo = dtpTo.Value.Date
                bReturnValue = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        End Try
        Return bReturnValue
    End Function

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        mbOK = True
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
