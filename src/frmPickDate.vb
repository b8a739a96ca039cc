Public Class frmPickDate

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region
    Private msModuleName As String = "frmPickDate"
    Private mbOK As Boolean = False
    Private mbMultiple As Boolean = False


    Function LoadTheForm(ByRef DateFrom As Date, ByRef DateTo As Date, ByVal FromStartDate As Boolean, ByRef MultipleSelected As Boolean, ByRef CallingForm As Form) As Boolean
        Dim bRetcode As Boolean = False
        Try
            ' Reset both flags so that a reused form does not carry over a previous OK or range; a
            ' range passed in stays a range until another date is picked, with the mouse or the keys.
            mbOK = False : mbMultiple = MultipleSelected

            If MultipleSelected Then
                MonthCalendar1.SetSelectionRange(DateFrom, DateTo)
            Else

                If FromStartDate = True Then
                    MonthCalendar1.SetDate(DateFrom)
                Else
                    MonthCalendar1.SetDate(DateTo)
                End If
            End If
            ' ShowDialog blocks until Close. Cancel or the window's close box leaves mbOK False,
            ' so the ByRef dates stay unchanged and the function returns False.
            Me.ShowDialog(CallingForm)
            If mbOK Then

                If mbMultiple Then
                    MultipleSelected = True

                    ' The round trip through the short date string keeps only the date part, with
                    ' the time at midnight.
                    DateFrom = CDate(MonthCalendar1.SelectionStart.ToShortDateString)
                    DateTo = CDate(MonthCalendar1.SelectionEnd.ToShortDateString)
                Else
                    MultipleSelected = False
                    ' With a single date, only the end named by FromStartDate is written back.
                    If FromStartDate Then
                        DateFrom = CDate(MonthCalendar1.SelectionStart.ToShortDateString)
                    Else
                        DateTo = CDate(MonthCalendar1.SelectionStart.ToShortDateString)
                    End If
                End If
                bRetcode = True
            End If
        Catch Excep As Exception
            ' Any failure is logged and the function returns False.
            Call WriteToErrorLog(msModuleName, "LoadTheForm", Excep.Message, Erl)
        End Try
        Return bRetcode
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        mbOK = True
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        ' The keyboard and code raise DateChanged only; the selection is checked as for the mouse.
        MonthCalendar1_DateSelected(sender, e)

    End Sub

    Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        ' Check the size of the date range. 
        If (Me.MonthCalendar1.SelectionRange.End > Me.MonthCalendar1.SelectionRange.Start) Then
            ' A later End means more than one day is selected.
            mbMultiple = True
        Else
            mbMultiple = False
        End If
    End Sub
End Class
