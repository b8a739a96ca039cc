' Shows the cash deposits and donations recorded under one accounting summary ID in a modal
' dialog. The caller uses LoadTheForm, which builds the list columns, fills the deposit list,
' checks its sum against an expected total, fills the donation list and then opens the dialog over
' the calling form. Opening the dialog raises Load, which translates the labels and lists; by then
' the columns already exist. Both loaders read through the shared connection db and close their
' reader in Finally. Errors are logged rather than raised.
#Region "Imports"

Imports System.Data.OleDb

#End Region

Public Class frmAccountingSummaryDeposits

#Region "Variables"

    ''' <summary>
    ''' Passed to WriteToErrorLog so logged errors name this form.
    ''' </summary>
    Private msModuleName As String = "frmAccountingSummaryDeposits"

#End Region

    ''' <summary>
    ''' Sets the listviews
    ''' </summary>
    Private Sub SetLists()
        ' The column order must match the order in which the loaders add subitems, because a
        ' ListView matches subitems to columns by position. Each Tag holds the database field name
        ' shown in that column.
        Try
            With Me.lstDeposits
                .Items.Clear()
                .Columns.Clear()
                .View = View.Details
                .FullRowSelect = True

                ' A width of 0 hides the record ID, which each row still carries as its item Text.
                .Columns.Add("ID", 0, HorizontalAlignment.Center).Tag = "ID"
                .Columns.Add("Seq.", 50, HorizontalAlignment.Center).Tag = "SequenceNumber"
                .Columns.Add("Cash", 66, HorizontalAlignment.Center).Tag = "Cash"
                .Columns.Add("Foreign", 58, HorizontalAlignment.Center).Tag = "ForeignCash"
                .Columns.Add("Total", 61, HorizontalAlignment.Center).Tag = "Total"
                .Columns.Add("Bag Code", 92, HorizontalAlignment.Center).Tag = "BagLabelCode"
                .Columns.Add("Prepared By", 120, HorizontalAlignment.Center).Tag = "PreparedBy"
            End With

            With Me.lstDonations
                .Items.Clear()
                .Columns.Clear()
                .View = View.Details
                .FullRowSelect = True

                ' The donation list also starts with a hidden ID column, matching the Text set in
                ' LoadTheDonationList.
                .Columns.Add("ID", 0, HorizontalAlignment.Center).Tag = "ID"
                .Columns.Add("Desc.", 120, HorizontalAlignment.Center).Tag = "Description"
                .Columns.Add("Cashier", 80, HorizontalAlignment.Center).Tag = "Cashier"
                .Columns.Add("Num", 60, HorizontalAlignment.Center).Tag = "CashNumber"
                .Columns.Add("Total", 70, HorizontalAlignment.Right).Tag = "Total"
            End With

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SetLists", ex.Message, Erl)
        End Try
    End Sub

    Private Sub TranslateThisForm()
        Try
            TranslateMyControl(Me.lstDeposits, Me)
            TranslateMyControl(Me.lstDonations, Me)

            TranslateMyControl(Me.Label_ListCount, Me)
            TranslateMyControl(Me.Label_Total, Me)
            TranslateMyControl(Me.Label_Difference, Me)

            TranslateMyControl(Me.Label_ListCount_Donation, Me)
            TranslateMyControl(Me.Label_Total_Donation, Me)
            TranslateMyControl(Me.Label_Difference_Donation, Me)

            ' The form itself is translated last, passed as both the control and its owner.
            TranslateMyControl(Me, Me)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TranslateThisForm", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' Reads Name and Text late-bound through Object. If any property access throws, the error is
    ''' logged and a partly filled record is returned.
    ''' </summary>
    Private Function AddMyControl(ByVal MyControl As Object) As ControlToTranslate_struc
        Dim Result As New ControlToTranslate_struc

        Try
            Result.ControlName = MyControl.Name
            Result.oObject = MyControl
            Result.English = MyControl.Text
            Result.FormName = Me.Name
            Result.ParentName = ReturnParentName(MyControl)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "AddMyControl", ex.Message, Erl)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Uses the form's name when Parent.Name cannot be read, for example when Parent is Nothing.
    ''' The exception is swallowed on purpose.
    ''' </summary>
    Private Function ReturnParentName(ByVal oObject As Object) As Object
        Dim ReturnValue As String = Me.Name

        Try
            ReturnValue = oObject.Parent.Name
        Catch ex As Exception

        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Populates the deposit list
    ''' </summary>
    Private Function LoadTheDepositList(ByVal ID As Long, dTotalShouldBe As Double) As Boolean
        Dim ReturnValue As Boolean = False
        Dim cmdGetData As New OleDbCommand
        Dim rsData As OleDbDataReader

        ' The wait cursor is restored in Finally whether or not loading succeeds.
        Cursor = Cursors.WaitCursor

        Try
            'clear variable fields
            lstDeposits.Items.Clear()

            'query
            Dim sQuery As String = ""
            sQuery &= " SELECT *  "
            sQuery &= " FROM tblAccountingSummaryCashDeposits "
            ' The numeric ID is concatenated straight into the SQL text. Rows come back in
            ' ascending ID order.
            sQuery &= " WHERE (tblAccountingSummary_ID = " & ID & ") "
            sQuery &= " ORDER BY ID "
            cmdGetData = New OleDbCommand(sQuery, db)
            rsData = cmdGetData.ExecuteReader

            'check to see if any rows were returned
            Dim dTotal As Double = 0.0
            If rsData.HasRows Then
                While rsData.Read()
                    Dim lvItem As New ListViewItem
                    With lvItem
                        .Text = rsData.Item("ID").ToString
                        ' The last argument turns on digit grouping, so with 2 decimals a value of
                        ' 1234.5 shows as 1,234.50.
                        .SubItems.Add(FormatNumber(rsData.Item("SequenceNumber"), 0, TriState.UseDefault, TriState.UseDefault, TriState.True))
                        .SubItems.Add(FormatNumber(rsData.Item("Cash"), 2, TriState.UseDefault, TriState.UseDefault, TriState.True))
                        .SubItems.Add(FormatNumber(rsData.Item("ForeignCash"), 2, TriState.UseDefault, TriState.UseDefault, TriState.True))
                        .SubItems.Add(FormatNumber(rsData.Item("Total"), 2, TriState.UseDefault, TriState.UseDefault, TriState.True))

                        ' The running sum uses the raw field value, not the formatted text in the
                        ' row.
                        dTotal += MakeZeroIfNull(rsData.Item("Total"), "")

                        .SubItems.Add(rsData.Item("BagLabelCode").ToString)
                        .SubItems.Add(rsData.Item("PreparedBy").ToString)
                    End With
                    lstDeposits.Items.Add(lvItem)
                End While
            End If

            ' The item count is converted to a string implicitly.
            Me.lblListCount.Text = lstDeposits.Items.Count
            Me.lblTotal.Text = FormatNumber(dTotal, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)

            ' Both sides are rounded to 2 decimals first, so floating-point drift in the sum does
            ' not show a false difference. For example, an expected 100.00 and a sum of 99.999999
            ' both round to 100.00, so the difference labels stay hidden.
            If RoundMyNumber(dTotalShouldBe, 2) = RoundMyNumber(dTotal, 2) Then
                Me.lblDiff.Visible = False
                Me.Label_Difference.Visible = False
                Me.lblDiffSeparator.Visible = False
                Me.lblTotal.BackColor = SystemColors.ButtonFace
            Else
                Me.lblDiff.Visible = True
                Me.Label_Difference.Visible = True
                Me.lblDiffSeparator.Visible = True

                ' The difference is expected minus actual, so a positive value means the deposits
                ' fall short. An expected 500.00 against deposits of 480.00 shows 20.00, and the
                ' total turns pink.
                Dim dDifference As Double = RoundMyNumber(dTotalShouldBe, 2) - RoundMyNumber(dTotal, 2)

                Me.lblDiff.Text = FormatNumber(dDifference, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)
                Me.lblTotal.BackColor = Color.LightPink
            End If

        Catch ex As Exception
            ' Passes 0 as the line value here, while the other handlers pass Erl.
            WriteToErrorLog(msModuleName, "LoadTheDepositList", ex.Message, 0)
        Finally
            Cursor = Cursors.Default
            ' rsData is still Nothing if the command failed before ExecuteReader returned, so it
            ' is checked before Close.
            If rsData IsNot Nothing Then rsData.Close()
            rsData = Nothing
            ' cmdGetData is never Nothing here, because it is created as New when declared.
            cmdGetData.Dispose()
            cmdGetData = Nothing
        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Works like LoadTheDepositList against the donations table, but has no expected total and
    ''' shows no difference.
    ''' </summary>
    Private Function LoadTheDonationList(ByVal ID As Long) As Boolean
        Dim ReturnValue As Boolean = False
        Dim cmdGetData As New OleDbCommand
        Dim rsData As OleDbDataReader

        Cursor = Cursors.WaitCursor

        Try
            'clear variable fields
            lstDonations.Items.Clear()

            'query
            Dim sQuery As String = ""
            sQuery &= " SELECT *  "
            sQuery &= " FROM tblAccountingSummaryDonations "
            sQuery &= " WHERE (tblAccountingSummary_ID = " & ID & ") "
            sQuery &= " ORDER BY ID "
            cmdGetData = New OleDbCommand(sQuery, db)
            rsData = cmdGetData.ExecuteReader

            'check to see if any rows were returned
            Dim dTotal As Double = 0.0
            If rsData.HasRows Then
                While rsData.Read()
                    Dim lvItem As New ListViewItem
                    With lvItem
                        .Text = rsData.Item("ID").ToString
                        .SubItems.Add(rsData.Item("Description").ToString)
                        .SubItems.Add(rsData.Item("Cashier").ToString)
                        ' Unlike the deposit sequence column, CashNumber keeps the default digit
                        ' grouping.
                        .SubItems.Add(FormatNumber(rsData.Item("CashNumber"), 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
                        .SubItems.Add(FormatNumber(rsData.Item("Total"), 2, TriState.UseDefault, TriState.UseDefault, TriState.True))

                        ' The donation sum only fills the total label. Nothing compares it against
                        ' another amount.
                        dTotal += MakeZeroIfNull(rsData.Item("Total"), "")
                    End With
                    lstDonations.Items.Add(lvItem)
                End While
            End If

            Me.lblListCount_Donation.Text = lstDonations.Items.Count
            Me.lblTotal_Donation.Text = FormatNumber(dTotal, 2, TriState.UseDefault, TriState.UseDefault, TriState.True)

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheDonationList", ex.Message, 0)
        Finally
            Cursor = Cursors.Default
            If rsData IsNot Nothing Then rsData.Close()
            rsData = Nothing
            cmdGetData.Dispose()
            cmdGetData = Nothing
        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Loads the deposit and donation lists and shows the form
    ''' </summary>
    Public Function LoadTheForm(ByRef ID As String, dTotalShouldBe As Double, ByRef CallingForm As Form) As Boolean
        Dim ReturnValue As Boolean = False

        Try
            SetLists()
            ' The String ID is implicitly converted to Long. A non-numeric ID throws inside this
            ' Try, is logged, and the dialog is never shown.
            LoadTheDepositList(ID, dTotalShouldBe)
            LoadTheDonationList(ID)

            ' Blocks until the dialog closes. Load fires at this point, after SetLists has created
            ' the columns that TranslateThisForm translates.
            Me.ShowDialog(CallingForm)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        End Try

        Return ReturnValue
    End Function

#Region "Control Events"

    ''' <summary>
    ''' Ok
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Closing a modal form ends the ShowDialog call in LoadTheForm.
        Me.Close()
    End Sub

    Private Sub frmAccountingSummaryDeposits_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs on every load, so translation happens after the lists are filled and just before
        ' the dialog appears.
        TranslateThisForm()
    End Sub

#End Region

End Class
