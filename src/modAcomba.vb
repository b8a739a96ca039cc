''' <summary>
''' Turns a day's accounting summary, supplier transactions and invoices into fixed-width text for
''' an accounting import. Each entry builder starts from a header line made of "E", the six-digit
''' yyMMdd date and the caller's sHeader, and then appends rows from BuildSingleRow: an "X" and
''' account column, a 29-character description, and right-aligned debit and credit columns. The
''' summary builders read accounts, names and enabled flags from
''' RelatingCompany.RelatingChartOfAccounts. They keep a debit sum, debit and credit tallies or a
''' ByRef running sum, and close with a Deposit1 row that levels the entry. Unbalanced results are
''' reported through DisplayMessageAboutNotBalancing or an OK/Cancel prompt. Exceptions are only
''' written to the error log, and every builder sets its result to False before doing any work.
''' </summary>
Module modAcomba

    ''' <summary>
    ''' Module name passed to WriteToErrorLog with each logged exception, so log entries can be
    ''' traced back to this module.
    ''' </summary>
    Private msModuleName As String = "modAcomba"

    ''' <summary>
    ''' Set to True when the user presses Cancel on the unbalanced-entry prompt in
    ''' BuildAccountingSummarySales, after which that prompt is skipped for later entries. This
    ''' module only ever sets it to True, never back to False.
    ''' </summary>
    Public gbIgnoreUnbalance As Boolean = False

    Public Function BuildAccountingSummaryToAcomba(ByRef MyAccountingSummaryStructure As AccountingSummary_struc, _
                                         ByVal sHeader As String, _
                                         ByRef sReturnedText As String, _
                                         ByVal bDoMultipleDays As Boolean) As Boolean

        ' The result stays False unless the deposit check near the end passes. An exception at any
        ' point also leaves it False, and the caller's sReturnedText is left unchanged.
        BuildAccountingSummaryToAcomba = False
        Try

            ' Sum of every amount posted by this function. It becomes the closing Deposit1_Credit
            ' row, so the debit column and the credit column of the entry agree.
            Dim dDebitSum As Double = 0
            Dim sPrefix As String = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Prefix
            ' A prefix longer than two characters gets " - " appended unless its last two
            ' characters hold both a space and a dash. So "ST12" becomes "ST12 - ", "ST12 -" stays
            ' as it is, and "ST12-" becomes "ST12- - ". A prefix of two characters or fewer is
            ' used unchanged.
            If sPrefix.Length > 2 Then
                If sPrefix.Substring(sPrefix.Length - 2).Contains(" ") And sPrefix.Substring(sPrefix.Length - 2).Contains("-") Then
                Else
                    sPrefix &= " - "
                End If
            End If

            ' Works on a copy, so the caller's text is replaced only when the whole entry has been
            ' built. Any earlier entries already in sReturnedText are kept, and this entry is
            ' appended after them.
            Dim sReturn As String = sReturnedText
            ' Entry header: "E", the entry date as two-digit year, month and day, then sHeader and
            ' the company reference number, ended by a newline.
            sReturn &= "E" & Format(MyAccountingSummaryStructure.Entry_Date, "yyMMdd") & sHeader & MyAccountingSummaryStructure.RelatingCompany.Reference_Number & vbNewLine



            ' Shared by every BuildSingleRow call below. Each call first resets it to empty, and
            ' the If guards append it only when a row was actually built.
            Dim sSingleRowReturned As String = ""

            ' Filled by GetMyAccountSummaryDeposits with the stored cash deposits of this summary.
            ' It is used only when MultipleDailyCashDeposits is set.
            Dim DepositDetails() As AccountingSummaryDeposit_struc


            'Acomba  HEADER VVV

            'Acomba Cash Debit VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Check Then
                ' With multiple daily cash deposits, cash is split into one debit row per stored
                ' deposit, described as "Deposit n" or "Dépot n" depending on gsLangage. Otherwise
                ' a single row carries the whole Sales_Total under Cash_Name.
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MultipleDailyCashDeposits Then
                    ' If the deposits cannot be read, no cash row is written. The deposit check
                    ' further down still compares Sales_Total with the table sum.
                    If GetMyAccountSummaryDeposits(MyAccountingSummaryStructure.ID, DepositDetails) Then
                        For Each deposit In DepositDetails

                            If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Debit, sPrefix & IIf(gsLangage = "English", "Deposit ", "Dépot ") & deposit.SequenceNumber, deposit.Total, 0, sSingleRowReturned) Then
                                sReturn &= sSingleRowReturned
                                ' Only amounts that produced a row are added. A zero deposit
                                ' therefore changes neither the text nor dDebitSum.
                                dDebitSum += deposit.Total
                            End If

                        Next

                    End If

                Else

                    ' The single cash row debits Cash_Debit with Sales_Total and adds it to
                    ' dDebitSum, so the closing credit includes it.
                    If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Name, MyAccountingSummaryStructure.Sales_Total, 0, sSingleRowReturned) Then
                        sReturn &= sSingleRowReturned
                        dDebitSum += MyAccountingSummaryStructure.Sales_Total
                    End If


                End If

            End If

            'Acomba Cash Debit Here ^^^


            'Acomba  Summary Products Debit VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryProducts_Check Then

                ' Each enabled category below follows the same pattern: one debit-column row on
                ' its configured account, described as prefix plus category name, with its amount
                ' added to dDebitSum. A category whose _Check flag is off adds neither a row nor
                ' an amount.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryProducts_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryProducts_Name, MyAccountingSummaryStructure.Sales_Product, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.Sales_Product
                End If

            End If

            'Acomba  Summary Products Debit Here ^^^

            'Acomba  Summary Products No Debit VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryNonProducts_Check Then

                ' Non-product sales are posted on SummaryNonProducts_Debit with the
                ' Sales_Non_Product amount.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryNonProducts_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryNonProducts_Name, MyAccountingSummaryStructure.Sales_Non_Product, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.Sales_Non_Product
                End If

            End If

            'Acomba  Summary Products No Debit Here ^^^

            'Acomba  GST VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.GST_Check Then

                ' The tax rows use the *_Credit accounts, but they still pass the amount in the
                ' debit column and add it to dDebitSum, just like the other rows.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.GST_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.GST_Name, MyAccountingSummaryStructure.GST, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.GST
                End If


            End If

            'Acomba  GST Here ^^^


            'Acomba  HST VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.HST_Check Then

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.HST_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.HST_Name, MyAccountingSummaryStructure.HST, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.HST
                End If


            End If

            'Acomba  HST Here ^^^

            'Acomba  PST VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.PST_Check Then

                ' PST_Check posts the TVQ amount under PST_Credit and PST_Name.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.PST_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.PST_Name, MyAccountingSummaryStructure.TVQ, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.TVQ
                End If


            End If

            'Acomba  PST Here ^^^

            'Acomba  Interac VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Interac_Check Then

                ' Interac sales go to Interac_Debit as a single row; this builder has no separate
                ' mobile Interac row.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Interac_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Interac_Name, MyAccountingSummaryStructure.Sales_Interac, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.Sales_Interac
                End If


            End If

            'Acomba  Interac Here ^^^

            'Acomba  Visa VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Check Then


                ' Card rows come in pairs on the same account: the plain sales, and a second row
                ' whose description ends in " Mobile". Either row is skipped when its amount is
                ' zero. Both rows depend on the one Visa_Check flag.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Name, MyAccountingSummaryStructure.Sales_Visa, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.Sales_Visa
                End If


                ' Because the description is cut to 29 characters, a long Visa_Name can lose the "
                ' Mobile" suffix. When that happens the two rows look alike in the output.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Name & " Mobile", MyAccountingSummaryStructure.Sales_Visa_Mobile, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.Sales_Visa_Mobile
                End If

            End If

            'Acomba  Visa Here ^^^

            'Acomba  MasterCard VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Check Then

                ' MasterCard follows the Visa pattern: plain and mobile rows on MasterCard_Debit.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Name, MyAccountingSummaryStructure.Sales_MasterCard, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.Sales_MasterCard
                End If


                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Name & " Mobile", MyAccountingSummaryStructure.Sales_MasterCard_Mobile, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.Sales_MasterCard_Mobile
                End If


            End If

            'Acomba  MasterCard Here ^^^

            'Acomba  Amex VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Check Then


                ' Amex follows the same pattern: plain and mobile rows on Amex_Debit.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Name, MyAccountingSummaryStructure.Sales_Amex, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.Sales_Amex
                End If


                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Name & " Mobile", MyAccountingSummaryStructure.Sales_Amex_Mobile, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.Sales_Amex_Mobile
                End If


            End If

            'Acomba  Amex Here ^^^

            'Acomba  Donation VVV 
            Dim dDonationAmount As Double = 0
            ' Starts at zero. It is filled only if SumOfDonation finds matching rows, or a
            ' GiftCertificate when there are no rows.
            Dim dMcDonationAmount As Double = 0
            ' Receives the totals of donation rows whose description contains "CAR". This builder
            ' does not post that amount.
            Dim dGiftCardOtherAmount As Double = 0

            ' Donation rows are written only when gbrbDeductDonationsFromGiftCardOther is set.
            ' Otherwise both donation amounts stay at zero and nothing is posted for them.
            If gbrbDeductDonationsFromGiftCardOther Then
                ' The Boolean result is not acted on. When there are no donation rows and
                ' GiftCertificate is zero, the three amounts simply stay at zero.
                If SumOfDonation(MyAccountingSummaryStructure, dGiftCardOtherAmount, dDonationAmount, dMcDonationAmount) Then

                End If
                ' Donation_Check posts the signed Donation total. Rows described with "OMRM" have
                ' already lowered it inside SumOfDonation.
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Donation_Check Then
                    If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Donation_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Donation_Name, dDonationAmount, 0, sSingleRowReturned) Then
                        sReturn &= sSingleRowReturned
                        dDebitSum += dDonationAmount
                    End If
                End If
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.McDonation_Check Then
                    ' The McDonation amount is posted on Donation_Debit with Donation_Name. The
                    ' two donation rows therefore share an account and a description and differ
                    ' only in amount.
                    If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Donation_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Donation_Name, dMcDonationAmount, 0, sSingleRowReturned) Then
                        sReturn &= sSingleRowReturned
                        dDebitSum += dMcDonationAmount
                    End If
                End If

            Else

            End If

            'Acomba  Donation Here ^^^

            'Acomba  McDelivery VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.McDelivery_Check Then

                ' Delivery-service categories are debit rows on their *_Debit accounts, each gated
                ' by its own _Check flag.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.McDelivery_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.McDelivery_Name, MyAccountingSummaryStructure.McDelivery, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.McDelivery
                End If

            End If


            'Acomba  McDelivery Here ^^^

            'Acomba  Uber VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Uber_Check Then

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Uber_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Uber_Name, MyAccountingSummaryStructure.Uber, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.Uber
                End If

            End If


            'Acomba  Uber Here ^^^


            'Acomba  SkipTheDishes VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SkipTheDishes_Check Then

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SkipTheDishes_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SkipTheDishes_Name, MyAccountingSummaryStructure.SkipTheDishes, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.SkipTheDishes
                End If

            End If


            'Acomba  SkipTheDishes Here ^^^

            'Acomba  Other Credit Sales VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OtherCreditSales_Check Then

                ' Other credit sales are gated by OtherCreditSales_Check here, while
                ' BuildAccountingSummarySales gates them on a nonzero amount.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OtherCreditSales_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OtherCreditSales_Name, MyAccountingSummaryStructure.OtherCreditSales, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dDebitSum += MyAccountingSummaryStructure.OtherCreditSales
                End If

            End If


            'Acomba  Other Credit Sales Here ^^^

            'Acomba  Difference VVV

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OverShort_Check Then

                ' Over/short picks its column from the sign. A positive OverShort is a debit on
                ' OverShort_Debit; a negative one is a credit on OverShort_Credit for its absolute
                ' value; zero writes nothing.
                If MyAccountingSummaryStructure.OverShort > 0 Then
                    If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OverShort_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OverShort_Name, MyAccountingSummaryStructure.OverShort, 0, sSingleRowReturned) Then
                        sReturn &= sSingleRowReturned
                    End If
                Else
                    If MyAccountingSummaryStructure.OverShort < 0 Then
                        ' x - x - x equals -x, so a negative OverShort becomes positive here:
                        ' -3.25 - (-3.25) - (-3.25) = 3.25.
                        Dim dShortage As Double = MyAccountingSummaryStructure.OverShort - MyAccountingSummaryStructure.OverShort - MyAccountingSummaryStructure.OverShort
                        If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OverShort_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OverShort_Name, 0, dShortage, sSingleRowReturned) Then
                            sReturn &= sSingleRowReturned
                        End If
                    End If
                End If

                ' The signed value is added whether or not a row was written, so a shortage lowers
                ' the closing credit. Debits of 500 with OverShort -3.25 give a dDebitSum of
                ' 496.75 and a 3.25 credit row, which makes both columns 500.
                dDebitSum += MyAccountingSummaryStructure.OverShort


            End If

            'Acomba  Difference Here ^^^

            'Acomba  Deposit1_Credit VVV

            Dim dChartOfAccountTotal As Double

            ' Adds up the amounts of the enabled categories by the rules in TotalOfStructure. The
            ' deposit decision below does not use this value.
            dChartOfAccountTotal = TotalOfStructure(MyAccountingSummaryStructure, MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts)

            ' Sum of the Total column of tblAccountingSummaryCashDeposits for this summary ID. It
            ' checks that the split cash deposits add up to the day's cash.
            Dim dCashDepositTotals As Double = GetSumOfField("tblAccountingSummaryCashDeposits", "Total", "tblAccountingSummary_ID", MyAccountingSummaryStructure.ID)
            Dim bDepositMatchesCash As Boolean = False

            ' The deposit check applies only when there are multiple daily cash deposits, and
            ' WithinTolerence decides whether Sales_Total and the stored deposits agree. Without
            ' that setting the check always passes.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MultipleDailyCashDeposits Then
                If WithinTolerence(MyAccountingSummaryStructure.Sales_Total, dCashDepositTotals) Then
                    bDepositMatchesCash = True
                End If
            Else
                bDepositMatchesCash = True
            End If

            If bDepositMatchesCash Then

                ' The closing row credits Deposit1_Credit with every debit posted above, which
                ' levels the entry. When dDebitSum is zero no row is written, but the function
                ' still succeeds.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Name, 0, dDebitSum, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                End If

                ' Only at this point is the caller's text replaced, with all of its prior content
                ' plus this entry.
                sReturnedText = sReturn
                BuildAccountingSummaryToAcomba = True

            Else
                ' On a mismatch the user sees the deposits message, the function returns False,
                ' and sReturnedText keeps its earlier content.
                DisplayMessageAboutNotBalancing(WhatsNotBalancing_enum.Deposits)
            End If

            'Acomba  Deposit1_Credit Here ^^^


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BuildAccountingSummaryToAcomba", ex.Message, Erl)

        End Try

    End Function

    Public Function BuildAccountingSummaryDeposits(ByRef MyAccountingSummaryStructure As AccountingSummary_struc, _
                                         ByVal sHeader As String, _
                                         ByRef sReturnedText As String, _
                                         ByVal bDoMultipleDays As Boolean, _
                                         ByRef dRunningSum As Double) As Boolean

        ' Mirror of BuildAccountingSummaryToAcomba for tenders. Each cash and card amount is
        ' written in the credit column of its *_Credit account, and a closing Deposit1_Debit row
        ' debits dRunningSum.
        BuildAccountingSummaryDeposits = False
        Try


            Dim sPrefix As String = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Prefix
            ' Same prefix rule as BuildAccountingSummaryToAcomba: " - " is appended unless the
            ' last two characters hold both a space and a dash.
            If sPrefix.Length > 2 Then
                If sPrefix.Substring(sPrefix.Length - 2).Contains(" ") And sPrefix.Substring(sPrefix.Length - 2).Contains("-") Then
                Else
                    sPrefix &= " - "
                End If
            End If

            ' The entry is appended to whatever sReturnedText already holds. The caller's string
            ' is replaced only on success.
            Dim sReturn As String = sReturnedText
            sReturn &= "E" & Format(MyAccountingSummaryStructure.Entry_Date, "yyMMdd") & sHeader & MyAccountingSummaryStructure.RelatingCompany.Reference_Number & vbNewLine




            Dim sSingleRowReturned As String = ""

            Dim DepositDetails() As AccountingSummaryDeposit_struc


            ' dRunningSum is ByRef and is never reset here, so amounts pile onto whatever value
            ' the caller passed in. The closing debit is that whole accumulated value. With 0 on
            ' entry and credits of 300 and 120, the closing debit is 420; entering with 50 makes
            ' it 470 against 420 of credits.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Check Then
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MultipleDailyCashDeposits Then
                    If GetMyAccountSummaryDeposits(MyAccountingSummaryStructure.ID, DepositDetails) Then
                        For Each deposit In DepositDetails

                            ' One credit row per stored cash deposit on Cash_Credit, labelled by
                            ' language and the deposit's sequence number.
                            If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Credit, sPrefix & IIf(gsLangage = "English", "Deposit ", "Dépot ") & deposit.SequenceNumber, 0, deposit.Total, sSingleRowReturned) Then
                                sReturn &= sSingleRowReturned
                                dRunningSum += deposit.Total
                            End If

                        Next

                    End If

                Else

                    ' Without split deposits, all of Sales_Total is credited on Cash_Credit under
                    ' Cash_Name.
                    If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Name, 0, MyAccountingSummaryStructure.Sales_Total, sSingleRowReturned) Then
                        sReturn &= sSingleRowReturned
                        dRunningSum += MyAccountingSummaryStructure.Sales_Total
                    End If


                End If

            End If


            ' Interac has a single credit row on Interac_Credit.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Interac_Check Then
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Interac_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Interac_Name, 0, MyAccountingSummaryStructure.Sales_Interac, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_Interac
                End If

            End If

            ' dNeg stays zero. It fills the debit argument of the card rows so that their amounts
            ' land in the credit column.
            Dim dNeg As Double = 0

            ' Mobile card rows use the same *_Credit account with " Mobile" appended to the name,
            ' and they depend on the plain card's _Check flag.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Check Then

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Name, dNeg, MyAccountingSummaryStructure.Sales_Visa, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_Visa
                End If

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Name & " Mobile", dNeg, MyAccountingSummaryStructure.Sales_Visa_Mobile, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_Visa_Mobile
                End If

            End If

            ' MasterCard plain and mobile rows are credited on MasterCard_Credit.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Check Then

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Name, dNeg, MyAccountingSummaryStructure.Sales_MasterCard, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_MasterCard
                End If

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Name & " Mobile", dNeg, MyAccountingSummaryStructure.Sales_MasterCard_Mobile, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_MasterCard_Mobile
                End If

            End If


            ' Amex plain and mobile rows are credited on Amex_Credit.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Check Then

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Name, dNeg, MyAccountingSummaryStructure.Sales_Amex, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_Amex
                End If

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Name & " Mobile", dNeg, MyAccountingSummaryStructure.Sales_Amex_Mobile, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_Amex_Mobile
                End If

            End If


            Dim dChartOfAccountTotal As Double

            dChartOfAccountTotal = TotalOfStructure(MyAccountingSummaryStructure, MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts)

            Dim dCashDepositTotals As Double = GetSumOfField("tblAccountingSummaryCashDeposits", "Total", "tblAccountingSummary_ID", MyAccountingSummaryStructure.ID)
            Dim bDepositMatchesCash As Boolean = False

            ' Same deposit check as in BuildAccountingSummaryToAcomba. A mismatch shows the
            ' deposits message, returns False and leaves sReturnedText untouched, even though
            ' dRunningSum has already been increased.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MultipleDailyCashDeposits Then
                If WithinTolerence(MyAccountingSummaryStructure.Sales_Total, dCashDepositTotals) Then
                    bDepositMatchesCash = True
                End If
            Else
                bDepositMatchesCash = True
            End If

            If bDepositMatchesCash Then

                ' When dRunningSum is zero, no closing row is written.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Name, dRunningSum, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                End If

                sReturnedText = sReturn
                BuildAccountingSummaryDeposits = True

            Else
                DisplayMessageAboutNotBalancing(WhatsNotBalancing_enum.Deposits)
            End If

            'Acomba  Deposit1_Debit Here ^^^


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BuildAccountingSummaryToAcomba", ex.Message, Erl)

        End Try

    End Function


    Public Function BuildAccountingSummaryDeposits2(ByRef MyAccountingSummaryStructure As AccountingSummary_struc, _
                                     ByVal sHeader As String, _
                                     ByRef sReturnedText As String, _
                                     ByVal bDoMultipleDays As Boolean, _
                                     ByRef dRunningSum As Double) As Boolean

        ' The column for each tender is chosen by configuration. An empty *_Credit account sends
        ' the amount to the debit column of *_Debit; otherwise it goes to the credit column of
        ' *_Credit. dDebitTotal and dCreditTotal track each side so the closing Deposit1 row can
        ' level the entry.
        BuildAccountingSummaryDeposits2 = False
        Try
            ' Both tallies start at zero on each call, unlike dRunningSum, which is the caller's
            ' ByRef accumulator.
            Dim dDebitTotal As Double
            Dim dCreditTotal As Double

            Dim sPrefix As String = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Prefix
            If sPrefix.Length > 2 Then
                ' Here a space or a dash among the last two characters is enough to keep the
                ' prefix. So "ST12-" stays "ST12-", while the other builders turn it into "ST12- -
                ' ".
                If sPrefix.Substring(sPrefix.Length - 2).Contains(" ") Or sPrefix.Substring(sPrefix.Length - 2).Contains("-") Then
                Else
                    sPrefix &= " - "
                End If
            End If

            Dim sReturn As String = sReturnedText
            ' Same header line as the other summary builders, appended after the caller's existing
            ' text.
            sReturn &= "E" & Format(MyAccountingSummaryStructure.Entry_Date, "yyMMdd") & sHeader & MyAccountingSummaryStructure.RelatingCompany.Reference_Number & vbNewLine




            Dim sSingleRowReturned As String = ""

            Dim DepositDetails() As AccountingSummaryDeposit_struc

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Check Then
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MultipleDailyCashDeposits Then
                    If GetMyAccountSummaryDeposits(MyAccountingSummaryStructure.ID, DepositDetails) Then
                        For Each deposit In DepositDetails
                            Dim dDebit As Double
                            Dim dCredit As Double
                            Dim sAccount As String = ""
                            ' An empty Cash_Credit means cash is debited on Cash_Debit; otherwise
                            ' it is credited on Cash_Credit. The choice is made from
                            ' configuration, so it is the same for every deposit row.
                            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Credit = "" Then
                                dDebit = deposit.Total
                                ' The tally is raised before the row is built. A zero amount adds
                                ' nothing, so the totals and the written rows stay in step.
                                dDebitTotal += dDebit
                                dCredit = 0
                                sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Debit
                            Else
                                dDebit = 0
                                dCredit = deposit.Total
                                dCreditTotal += dCredit
                                sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Credit
                            End If

                            If BuildSingleRow(sAccount, sPrefix & IIf(gsLangage = "English", "Deposit ", "Dépot ") & deposit.SequenceNumber, dDebit, dCredit, sSingleRowReturned) Then
                                sReturn &= sSingleRowReturned
                                ' dRunningSum takes the amount whichever column it went to. It
                                ' grows by the gross tender total, not by debits minus credits.
                                dRunningSum += deposit.Total
                            End If

                        Next

                    End If

                Else
                    Dim dDebit As Double
                    Dim dCredit As Double
                    Dim sAccount As String = ""
                    ' Same rule for a single cash row carrying Sales_Total under Cash_Name.
                    If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Credit = "" Then
                        dDebit = MyAccountingSummaryStructure.Sales_Total
                        dDebitTotal += dDebit
                        dCredit = 0
                        sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Debit
                    Else
                        dDebit = 0
                        dCredit = MyAccountingSummaryStructure.Sales_Total
                        dCreditTotal += dCredit
                        sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Credit
                    End If
                    If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Cash_Name, dDebit, dCredit, sSingleRowReturned) Then
                        sReturn &= sSingleRowReturned
                        dRunningSum += MyAccountingSummaryStructure.Sales_Total
                    End If


                End If

            End If

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Interac_Check Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                ' Interac uses the same empty-credit-account rule, with Interac_Debit as the
                ' fallback.
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Interac_Credit = "" Then
                    dDebit = MyAccountingSummaryStructure.Sales_Interac
                    dDebitTotal += dDebit
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Interac_Debit
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.Sales_Interac
                    dCreditTotal += dCredit
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Interac_Credit
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Interac_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_Interac
                End If

            End If

            ' InteracMobile, the mobile card rows and OtherPayments have their own _Check flags,
            ' accounts and names, independent of the plain Interac and card settings.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.InteracMobile_Check Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.InteracMobile_Credit = "" Then
                    dDebit = MyAccountingSummaryStructure.InteracMobile
                    dDebitTotal += dDebit
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.InteracMobile_Debit
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.InteracMobile
                    dCreditTotal += dCredit
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.InteracMobile_Credit
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.InteracMobile_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.InteracMobile
                End If

            End If

            ' Plain Visa sales follow the empty-credit-account rule on Visa_Debit or Visa_Credit.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Check Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Credit = "" Then
                    dDebit = MyAccountingSummaryStructure.Sales_Visa
                    dDebitTotal += dDebit
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Debit
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.Sales_Visa
                    dCreditTotal += dCredit
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Credit
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_Visa
                End If

            End If

            ' Mobile Visa is enabled by Visa_Check_Mobile and uses Visa_Debit_Mobile,
            ' Visa_Credit_Mobile and Visa_Name_Mobile. The other deposit builders instead reuse
            ' the plain Visa fields with " Mobile" appended.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Check_Mobile Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Credit_Mobile = "" Then
                    dDebit = MyAccountingSummaryStructure.Sales_Visa_Mobile
                    dDebitTotal += dDebit
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Debit_Mobile
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.Sales_Visa_Mobile
                    dCreditTotal += dCredit
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Credit_Mobile
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Visa_Name_Mobile, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_Visa_Mobile
                End If


            End If

            ' Plain MasterCard sales follow the same rule on MasterCard_Debit or
            ' MasterCard_Credit.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Check Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Credit = "" Then
                    dDebit = MyAccountingSummaryStructure.Sales_MasterCard
                    dDebitTotal += dDebit
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Debit
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.Sales_MasterCard
                    dCreditTotal += dCredit
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Credit
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_MasterCard
                End If

            End If

            ' Mobile MasterCard has its own flag, accounts and name, as mobile Visa does.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Check_Mobile Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Credit_Mobile = "" Then
                    dDebit = MyAccountingSummaryStructure.Sales_MasterCard_Mobile
                    dDebitTotal += dDebit
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Debit_Mobile
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.Sales_MasterCard_Mobile
                    dCreditTotal += dCredit
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Credit_Mobile
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MasterCard_Name_Mobile, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_MasterCard_Mobile
                End If

            End If

            ' Plain Amex sales follow the same rule on Amex_Debit or Amex_Credit.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Check Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Credit = "" Then
                    dDebit = MyAccountingSummaryStructure.Sales_Amex
                    dDebitTotal += dDebit
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Debit
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.Sales_Amex
                    dCreditTotal += dCredit
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Credit
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_Amex
                End If

            End If


            ' Mobile Amex has its own flag, accounts and name.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Check_Mobile Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Credit_Mobile = "" Then
                    dDebit = MyAccountingSummaryStructure.Sales_Amex_Mobile
                    dDebitTotal += dDebit
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Debit_Mobile
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.Sales_Amex_Mobile
                    dCreditTotal += dCredit
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Credit_Mobile
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Amex_Name_Mobile, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_Amex_Mobile
                End If

            End If

            ' OtherPayments is posted only by this builder among the deposit builders, using the
            ' same debit-or-credit rule.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OtherPayments_Check Then

                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OtherPayments_Credit = "" Then
                    dDebit = MyAccountingSummaryStructure.OtherPayments
                    dDebitTotal += dDebit
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OtherPayments_Debit
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.OtherPayments
                    dCreditTotal += dCredit
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OtherPayments_Credit
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OtherPayments_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.OtherPayments
                End If

            End If


            Dim dChartOfAccountTotal As Double

            dChartOfAccountTotal = TotalOfStructure(MyAccountingSummaryStructure, MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts)

            Dim dCashDepositTotals As Double = GetSumOfField("tblAccountingSummaryCashDeposits", "Total", "tblAccountingSummary_ID", MyAccountingSummaryStructure.ID)
            Dim bDepositMatchesCash As Boolean = False

            ' Deposit check identical to the other builders. On failure no Deposit1 row is written
            ' and the tallies gathered above are dropped, though dRunningSum keeps its increases.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.MultipleDailyCashDeposits Then
                If WithinTolerence(MyAccountingSummaryStructure.Sales_Total, dCashDepositTotals) Then
                    bDepositMatchesCash = True
                End If
            Else
                bDepositMatchesCash = True
            End If

            If bDepositMatchesCash Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                ' The closing line levels the entry: when the credited lines outweigh the debited
                ' ones it debits Deposit1_Debit for the difference, otherwise it credits
                ' Deposit1_Credit. With Visa 300 and Interac 120 credited, the closing debit is 420;
                ' with Interac 500 debited instead, the closing credit is 200.
                If dCreditTotal > dDebitTotal Then
                    dDebit = dCreditTotal - dDebitTotal
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Debit

                Else
                    dDebit = 0
                    dCredit = dDebitTotal - dCreditTotal
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Credit

                End If

                ' When the two tallies are equal, both amounts are zero and BuildSingleRow writes
                ' no closing row. The function still returns True.
                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                End If

                sReturnedText = sReturn
                BuildAccountingSummaryDeposits2 = True

            Else
                DisplayMessageAboutNotBalancing(WhatsNotBalancing_enum.Deposits)
            End If

            'Acomba  Deposit1 Here ^^^


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BuildAccountingSummaryToAcomba", ex.Message, Erl)

        End Try

    End Function

    Public Function BuildAccountingSummarySales(ByRef MyAccountingSummaryStructure As AccountingSummary_struc, _
                                     ByVal sHeader As String, _
                                     ByRef sReturnedText As String, _
                                     ByVal bDoMultipleDays As Boolean, _
                                     ByRef dRunningSum As Double) As Boolean

        ' Sales-side entry. It opens with a Deposit1_Debit row for the incoming dRunningSum, posts
        ' each enabled sales, tax, over/short, delivery and gift-card amount, and then checks that
        ' the debit and credit tallies agree. The text is written back to sReturnedText whether or
        ' not it balances; the return value says which.
        BuildAccountingSummarySales = False
        Try
            Dim dDebitTotal As Double
            Dim dCreditTotal As Double

            Dim sPrefix As String = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Prefix
            ' Same prefix rule as BuildAccountingSummaryToAcomba, requiring both a space and a
            ' dash in the last two characters.
            If sPrefix.Length > 2 Then
                If sPrefix.Substring(sPrefix.Length - 2).Contains(" ") And sPrefix.Substring(sPrefix.Length - 2).Contains("-") Then
                Else
                    sPrefix &= " - "
                End If
            End If

            Dim sReturn As String = sReturnedText
            ' Header line for this entry, appended after whatever text the caller passed.
            sReturn &= "E" & Format(MyAccountingSummaryStructure.Entry_Date, "yyMMdd") & sHeader & MyAccountingSummaryStructure.RelatingCompany.Reference_Number & vbNewLine



            Dim sSingleRowReturned As String = ""

            ' The incoming dRunningSum is debited on Deposit1_Debit under Deposit1_Name2 and
            ' counted in dDebitTotal. Later rows keep adding to dRunningSum, so after the call it
            ' no longer equals this opening amount.
            If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Name2, dRunningSum, 0, sSingleRowReturned) Then
                sReturn &= sSingleRowReturned
                dDebitTotal += dRunningSum
            End If

            ' Sales and tax categories use the same empty-*_Credit rule as
            ' BuildAccountingSummaryDeposits2 to choose between the debit and the credit column.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryProducts_Check Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryProducts_Credit = "" Then
                    dDebit = MyAccountingSummaryStructure.Sales_Product
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryProducts_Debit
                    dDebitTotal += dDebit
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.Sales_Product
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryProducts_Credit
                    dCreditTotal += dCredit
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryProducts_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    ' dRunningSum grows by each posted amount regardless of column, as in the
                    ' deposit builders.
                    dRunningSum += MyAccountingSummaryStructure.Sales_Product
                End If

            End If

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryNonProducts_Check Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryNonProducts_Credit = "" Then
                    dDebit = MyAccountingSummaryStructure.Sales_Non_Product
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryNonProducts_Debit
                    dDebitTotal += dDebit
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.Sales_Non_Product
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryNonProducts_Credit
                    dCreditTotal += dCredit
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SummaryNonProducts_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Sales_Non_Product
                End If

            End If


            ' GST, HST and PST each choose between their *_Debit and *_Credit accounts by that
            ' rule; PST posts the TVQ amount.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.GST_Check Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.GST_Credit = "" Then
                    dDebit = MyAccountingSummaryStructure.GST
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.GST_Debit
                    dDebitTotal += dDebit
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.GST
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.GST_Credit
                    dCreditTotal += dCredit
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.GST_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.GST
                End If

            End If


            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.HST_Check Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.HST_Credit = "" Then
                    dDebit = MyAccountingSummaryStructure.HST
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.HST_Debit
                    dDebitTotal += dDebit
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.HST
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.HST_Credit
                    dCreditTotal += dCredit
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.HST_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.HST
                End If
            End If

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.PST_Check Then
                Dim dDebit As Double
                Dim dCredit As Double
                Dim sAccount As String = ""
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.PST_Credit = "" Then
                    dDebit = MyAccountingSummaryStructure.TVQ
                    dCredit = 0
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.PST_Debit
                    dDebitTotal += dDebit
                Else
                    dDebit = 0
                    dCredit = MyAccountingSummaryStructure.TVQ
                    sAccount = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.PST_Credit
                    dCreditTotal += dCredit
                End If

                If BuildSingleRow(sAccount, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.PST_Name, dDebit, dCredit, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.TVQ
                End If
            End If


            ' Over/short takes the opposite columns from BuildAccountingSummaryToAcomba. A
            ' positive OverShort is credited on OverShort_Credit and a negative one debited on
            ' OverShort_Debit for its absolute value, and the matching tally is updated.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OverShort_Check Then

                If MyAccountingSummaryStructure.OverShort > 0 Then
                    If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OverShort_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OverShort_Name, 0, MyAccountingSummaryStructure.OverShort, sSingleRowReturned) Then
                        sReturn &= sSingleRowReturned
                        dCreditTotal += MyAccountingSummaryStructure.OverShort
                    End If
                Else
                    If MyAccountingSummaryStructure.OverShort < 0 Then
                        ' For OverShort -2.10 this gives -2.10 + 2.10 + 2.10 = 2.10.
                        Dim dShortage As Double = MyAccountingSummaryStructure.OverShort - MyAccountingSummaryStructure.OverShort - MyAccountingSummaryStructure.OverShort
                        If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OverShort_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OverShort_Name, dShortage, 0, sSingleRowReturned) Then
                            sReturn &= sSingleRowReturned
                            dDebitTotal += dShortage
                        End If
                    End If
                End If

                ' dRunningSum takes the signed value, so a shortage lowers it.
                dRunningSum += MyAccountingSummaryStructure.OverShort

            End If


            ' McDelivery, SkipTheDishes and Uber are always debits on their *_Debit accounts. They
            ' are counted in dDebitTotal only when a row is written.
            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.McDelivery_Check Then
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.McDelivery_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.McDelivery_Name, MyAccountingSummaryStructure.McDelivery, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.McDelivery
                    dDebitTotal += MyAccountingSummaryStructure.McDelivery
                End If
            End If


            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SkipTheDishes_Check Then

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SkipTheDishes_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.SkipTheDishes_Name, MyAccountingSummaryStructure.SkipTheDishes, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.SkipTheDishes
                    dDebitTotal += MyAccountingSummaryStructure.SkipTheDishes
                End If
            End If

            If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Uber_Check Then

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Uber_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Uber_Name, MyAccountingSummaryStructure.Uber, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.Uber
                    dDebitTotal += MyAccountingSummaryStructure.Uber

                End If

                ' Refunds go to Uber_Credit in the credit column, with " Refund" or "
                ' Remboursement" appended depending on gsLangage. They are added to dRunningSum as
                ' a positive amount, not subtracted.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Uber_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Uber_Name & IIf(gsLangage = "English", " Refund", " Remboursement"), 0, MyAccountingSummaryStructure.UberRefund, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.UberRefund
                    dCreditTotal += MyAccountingSummaryStructure.UberRefund
                End If

            End If


            ' OtherCreditSales and DoorDash have no _Check flag: any nonzero amount is debited.
            If MyAccountingSummaryStructure.OtherCreditSales <> 0 Then

                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OtherCreditSales_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.OtherCreditSales_Name, MyAccountingSummaryStructure.OtherCreditSales, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.OtherCreditSales
                    dDebitTotal += MyAccountingSummaryStructure.OtherCreditSales
                End If

            End If


            If MyAccountingSummaryStructure.DoorDashCredit <> 0 Then
                ' The subtraction is made on the caller's structure, which is passed ByRef, so a
                ' second call with the same structure removes DoorDashCredit again. With DoorDash
                ' 150 and DoorDashCredit 20, the debit row is 130.
                MyAccountingSummaryStructure.DoorDash -= MyAccountingSummaryStructure.DoorDashCredit
            End If
            If MyAccountingSummaryStructure.DoorDash <> 0 Then
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.DoorDash_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.DoorDash_Name, MyAccountingSummaryStructure.DoorDash, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    dRunningSum += MyAccountingSummaryStructure.DoorDash
                    dDebitTotal += MyAccountingSummaryStructure.DoorDash
                End If
            End If

            'Acomba Group Gift Card VVV

            If GiftCardsFromStructure(MyAccountingSummaryStructure, "", sReturn, dDebitTotal, dCreditTotal) Then

            End If

            ' Gift-card rows have just been appended and counted by GiftCardsFromStructure. The
            ' tallies are compared by their default string form, so they must print the same:
            ' 100.1 and 100.10000000000001 count as unbalanced.
            If dCreditTotal.ToString = dDebitTotal.ToString Then
                BuildAccountingSummarySales = True
            Else
                BuildAccountingSummarySales = False

                Dim sMessage As String = ""

                ' Positive when debits exceed credits. With debits of 1000 and credits of 998.50,
                ' the difference is 1.50.
                Dim dDifference As Double = dDebitTotal - dCreditTotal

                ' The message is in English or French depending on gsLangage and shows both
                ' tallies and the gap to two decimals.
                If gsLangage = "English" Then
                    sMessage &= "The " & CStr(MyAccountingSummaryStructure.Entry_Date) & " does not balance." & vbNewLine
                    sMessage &= "Debit: " & FormatNumber(dDebitTotal, 2, , , TriState.True) & ",  Credit: " & FormatNumber(dCreditTotal, 2, , , TriState.True) & vbNewLine
                    sMessage &= "Difference: " & FormatNumber(dDifference, 2, , , TriState.True) & vbNewLine

                Else
                    sMessage &= "Le " & CStr(MyAccountingSummaryStructure.Entry_Date) & " ne balance pas." & vbNewLine
                    sMessage &= "Débit: " & FormatNumber(dDebitTotal, 2, , , TriState.True) & ",  Crédit: " & FormatNumber(dCreditTotal, 2, , , TriState.True) & vbNewLine
                    sMessage &= "Différence: " & FormatNumber(dDifference, 2, , , TriState.True) & vbNewLine

                End If

                ' With DifferenceEnable, the gap is booked instead of prompting. A positive
                ' difference is credited on DifferenceCredit and a negative one debited on
                ' DifferenceDebit for its absolute value, both under DifferenceDescription. The
                ' result stays False either way, and the message built above is not shown.
                If MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.DifferenceEnable Then

                    If dDifference > 0 Then
                        If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.DifferenceCredit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.DifferenceDescription, 0, dDifference, sSingleRowReturned) Then
                            sReturn &= sSingleRowReturned
                        End If
                    Else
                        ' Sign flip as elsewhere: -0.75 becomes 0.75.
                        dDifference = dDifference - dDifference - dDifference
                        If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.DifferenceDebit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.DifferenceDescription, dDifference, 0, sSingleRowReturned) Then
                            sReturn &= sSingleRowReturned
                        End If


                    End If

                Else

                    ' Without DifferenceEnable, the user sees the totals in an OK/Cancel box.
                    ' Cancel sets gbIgnoreUnbalance, so later unbalanced entries are exported
                    ' without asking.
                    If gbIgnoreUnbalance Then
                    Else
                        If MsgBox(sMessage, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                            gbIgnoreUnbalance = True
                        End If
                    End If
                End If


            End If

            ' Written back in both outcomes, including any difference row. Callers must check the
            ' Boolean result to know whether the entry balanced.
            sReturnedText = sReturn


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BuildAccountingSummaryToAcomba", ex.Message, Erl)

        End Try

    End Function

    Public Function GiftCardsFromStructure(ByRef MyAccountingSummaryStructure As AccountingSummary_struc, _
                                        ByVal sHeader As String, _
                                        ByRef sReturnedText As String, _
                                        ByRef DebitSum As Double, _
                                        ByRef CreditSum As Double) As Boolean

        ' Appends the gift-card pair to sReturnedText and adds the amounts to the caller's
        ' DebitSum and CreditSum. It returns True unless an exception occurs, even when both
        ' amounts are zero and no row is written.
        GiftCardsFromStructure = False
        Try

            Dim sReturn As String = sReturnedText


            Dim dNetTotal As Double = 0
            Dim sPrefix As String = ""
            sPrefix = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Prefix
            ' Same prefix rule as the summary builders.
            If sPrefix.Length > 2 Then
                If sPrefix.Substring(sPrefix.Length - 2).Contains(" ") And sPrefix.Substring(sPrefix.Length - 2).Contains("-") Then
                Else
                    sPrefix &= " - "
                End If
            End If

            'Gift Card
            Dim dGiftCardOtherAmount As Double = 0
            Dim sSingleRowReturned As String = ""

            Dim dBalanceGiftCardOther As Double = MyAccountingSummaryStructure.Sales_Gift_Card - dGiftCardOtherAmount

            ' Sales_Gift_Card is debited on Gift_Card_Debit and added to DebitSum only when a row
            ' is written.
            If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Gift_Card_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Gift_Card_Name, MyAccountingSummaryStructure.Sales_Gift_Card, 0, sSingleRowReturned) Then
                sReturn &= sSingleRowReturned
                dNetTotal += MyAccountingSummaryStructure.Sales_Gift_Card
                DebitSum += MyAccountingSummaryStructure.Sales_Gift_Card
            End If

            ' Sales_Gift_Card_Other is credited on Gift_Card_Credit under the same Gift_Card_Name,
            ' and added to CreditSum.
            If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Gift_Card_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Gift_Card_Name, 0, MyAccountingSummaryStructure.Sales_Gift_Card_Other, sSingleRowReturned) Then
                sReturn &= sSingleRowReturned
                dNetTotal -= MyAccountingSummaryStructure.Sales_Gift_Card_Other
                CreditSum += MyAccountingSummaryStructure.Sales_Gift_Card_Other
            End If

            ' The caller's text gains only these rows; no header is added, because the rows belong
            ' to the entry the caller is building.
            sReturnedText = sReturn
            GiftCardsFromStructure = True

            'Gift Card Here

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BuildAcombaText", ex.Message, Erl)

        End Try

    End Function

    Public Function BuildAccountingSummaryToAcombaForGiftCardsFromStructure(ByRef MyAccountingSummaryStructure As AccountingSummary_struc, _
                                                                            ByVal sHeader As String, _
                                                                            ByRef sReturnedText As String, _
                                                                            ByVal bDoMultipleDays As Boolean, _
                                                                            Optional ByVal JustMakeTheLine As Boolean = False) As Boolean

        ' Builds a gift-card entry in which the net of Sales_Gift_Card, minus donation rows marked
        ' "CAR", is posted against Deposit1 in opposite columns. With JustMakeTheLine, only those
        ' rows are appended to sReturnedText, with no heading or header line.
        BuildAccountingSummaryToAcombaForGiftCardsFromStructure = False
        Try

            Dim sReturn As String = sReturnedText

            Dim sPrefix As String = ""
            ' Same prefix rule as the summary builders: " - " is appended unless the last two
            ' characters hold both a space and a dash.
            sPrefix = MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Prefix
            If sPrefix.Length > 2 Then
                'see if there is room for the accounting summary code 
                If sPrefix.Substring(sPrefix.Length - 2).Contains(" ") And sPrefix.Substring(sPrefix.Length - 2).Contains("-") Then
                Else
                    sPrefix &= " - "
                End If
            End If

            If JustMakeTheLine Then
                'Do nothing
            Else
                ' For a multi-day export with text already present, the new entry is appended.
                ' Otherwise the caller's text is discarded and a file heading is written first: an
                ' "Exportation pour" line with the company name, then an "LGL7" line.
                If bDoMultipleDays And sReturnedText <> "" Then
                Else
                    sReturn = ""
                    sReturn &= "Exportation pour " & MyAccountingSummaryStructure.RelatingCompany.Company_Name & vbNewLine
                    sReturn &= "LGL7" & vbNewLine
                End If

                ' Entry header with date, sHeader and company reference number, as in the summary
                ' builders.
                sReturn &= "E" & Format(MyAccountingSummaryStructure.Entry_Date, "yyMMdd") & sHeader & MyAccountingSummaryStructure.RelatingCompany.Reference_Number & vbNewLine
            End If

            Dim dGiftCardOtherAmount As Double = 0
            Dim dDonationAmount As Double = 0
            Dim dMcDonationAmount As Double = 0

            ' SumOfDonation adds into the three zeroed amounts. Its result is not checked, so with
            ' no donation rows and no GiftCertificate all three stay at zero.
            If SumOfDonation(MyAccountingSummaryStructure, dGiftCardOtherAmount, dDonationAmount, dMcDonationAmount) Then

            End If

            Dim sAccountingSummaryText As String = ""

            ' Net gift-card value: Sales_Gift_Card of 80 with "CAR" donation rows totalling 30
            ' gives 50.
            Dim dLineValue As Double = MyAccountingSummaryStructure.Sales_Gift_Card - dGiftCardOtherAmount
            ' With nothing to post, the function returns False and sReturnedText is unchanged. The
            ' donation amounts matter only to this test: when dLineValue is zero but a donation is
            ' not, the function continues, writes no row and still returns True.
            If dLineValue = 0 And dDonationAmount = 0 And dMcDonationAmount = 0 Then
                BuildAccountingSummaryToAcombaForGiftCardsFromStructure = False
                Exit Function
            End If

            If dLineValue > 0 Then
                ' A positive value debits Gift_Card_Debit and credits Deposit1_Credit by the same
                ' amount. The deposit row is written only when the gift-card row was.
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Gift_Card_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Gift_Card_Name, dLineValue, 0, sAccountingSummaryText) Then
                    sReturn &= sAccountingSummaryText
                    If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Credit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Name, 0, dLineValue, sAccountingSummaryText) Then
                        sReturn &= sAccountingSummaryText
                    End If
                End If
            Else
                ' A negative value reverses both rows. Sales_Gift_Card of 80 against "CAR" rows of
                ' 100 gives -20, so 20 is credited on the Gift_Card_Debit account and 20 is
                ' debited on Deposit1_Debit.
                dLineValue = dLineValue - dLineValue - dLineValue
                If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Gift_Card_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Gift_Card_Name, 0, dLineValue, sAccountingSummaryText) Then
                    sReturn &= sAccountingSummaryText
                    If BuildSingleRow(MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Debit, sPrefix & MyAccountingSummaryStructure.RelatingCompany.RelatingChartOfAccounts.Deposit1_Name, dLineValue, 0, sAccountingSummaryText) Then
                        sReturn &= sAccountingSummaryText
                    End If
                End If
            End If

            ' The heading, header and any rows reach the caller only on this path.
            sReturnedText = sReturn
            BuildAccountingSummaryToAcombaForGiftCardsFromStructure = True

            'Acomba Gift Card Here

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BuildAcombaText", ex.Message, Erl)

        End Try

    End Function

    Private Function SumOfDonation(ByRef MyAccountingSummaryStructure As AccountingSummary_struc, _
                                   ByRef GiftCardOther As Double, _
                                   ByRef Donation As Double, _
                                   ByRef McDonation As Double) As Boolean

        ' Reads the donation rows of one summary and adds each Total into one of three ByRef
        ' amounts, chosen by its description. The amounts are added to and never reset, so callers
        ' should pass zeroed variables.
        SumOfDonation = False
        Dim cmd As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        Try

            Dim sSQL As String = ""
            sSQL &= " SELECT *  "
            sSQL &= " FROM tblAccountingSummaryDonations "
            sSQL &= " WHERE ((tblAccountingSummaryDonations.tblAccountingSummary_ID)=?);"

            ' Uses the shared db connection. The summary ID fills the single ? placeholder,
            ' because OleDb binds parameters by position rather than by the @ID name.
            cmd = New OleDb.OleDbCommand(sSQL, db)
            cmd.Parameters.AddWithValue("@ID", MyAccountingSummaryStructure.ID)

            dr = cmd.ExecuteReader()

            ' Only when rows exist does the loop run; an empty result falls through to the
            ' GiftCertificate branch.
            If dr.HasRows Then
                Do While dr.Read()
                    Dim sDescription As String = dr("Description").ToString
                    ' The tests run in this order and ignore case. A description containing "CAR"
                    ' goes to GiftCardOther even if it also contains "RMHC"; "OMRM" is subtracted
                    ' from Donation, "RMHC" is added to it, and anything else goes to McDonation.
                    ' Null totals count as zero through MakeZeroIfNull.
                    If sDescription.ToUpper.Contains("CAR") Then
                        GiftCardOther += MakeZeroIfNull(dr("Total"), "")
                    Else
                        If sDescription.ToUpper.Contains("OMRM") Then
                            Donation -= MakeZeroIfNull(dr("Total"), "")
                        Else
                            If sDescription.ToUpper.Contains("RMHC") Then
                                Donation += MakeZeroIfNull(dr("Total"), "")
                            Else
                                McDonation += MakeZeroIfNull(dr("Total"), "")
                            End If
                        End If
                    End If

                Loop
                ' True as soon as at least one row was read, whatever the totals came to.
                SumOfDonation = True
            Else
                ' With no donation rows, a nonzero GiftCertificate is added to Donation instead.
                ' With neither, the function returns False and the amounts are untouched.
                If MyAccountingSummaryStructure.GiftCertificate <> 0 Then
                    Donation += MyAccountingSummaryStructure.GiftCertificate
                    SumOfDonation = True
                End If
            End If


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SumOfDonation", ex.Message, Erl)

        Finally
            ' dr is still Nothing if ExecuteReader failed, hence the check; the command is
            ' disposed on every path.
            If dr IsNot Nothing Then dr.Close()
            cmd.Dispose()
            cmd = Nothing

            dr = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sets the first character of an allocation line in MakeACompteFournisseurFile: T writes "T"
    ''' and X writes "X", and any other value is written as "T".
    ''' </summary>
    Public Enum AffectationType_enum
        T = 0
        X = 1
    End Enum


    ''' <summary>
    ''' Input for MakeACompteFournisseurFile: a title line, then transaction lines and allocation
    ''' lines. The number at the end of each field name is the column width that field is written
    ''' in.
    ''' </summary>
    Public Structure CompteFournisseur_struc
        Dim TitleAsComment As String
        Dim TransactionFournisseur() As TransactionFournisseur_struc
        Dim LigneAffectation() As LigneAffectation_struc
    End Structure

    ''' <summary>
    ''' Allocation line fields: the account is right-aligned in 7, the description in 30, the amount
    ''' in one of two 9-character slots chosen by its sign, and the project in 15.
    ''' </summary>
    Public Structure LigneAffectation_struc
        Dim AffectationType_1 As AffectationType_enum
        Dim CompteDuPlan_7 As String
        Dim Description_30 As String
        Dim MontantAffectation_9 As Double
        Dim Projet_15 As String
    End Structure

    Public Structure PaiementFournisseur_struc
        Dim DateAs_YYmmDD_6 As String
        Dim NumeroDeFournisseur_8 As String
        Dim CompteDeBanque_7 As String
        Dim MontantDePaiement_11 As Double
    End Structure

    ''' <summary>
    ''' Transaction fields end in their column width. DateAs_YYmmDD_6 is written as given, so it
    ''' must already be six characters, and TermesDePaiement_1a30 fills two columns.
    ''' </summary>
    Public Structure TransactionFournisseur_struc
        Dim TransactionType_1 As TransactionType_enum
        Dim DateAs_YYmmDD_6 As String
        Dim NumeroDeFournisseur_8 As String
        Dim NumeroDeTransaction_12 As String
        Dim MontantDeTransaction_9 As Double
        Dim TermesDePaiement_1a30 As Integer
        Dim Reference_10 As String
    End Structure

    Public Enum TransactionType_enum
        Facture = 0
        Credit = 1
        Interet = 2
        Autre = 3
    End Enum

    ''' <summary>
    ''' Builds a supplier-account text in sReturn: the title, "LFACT=12", one line per transaction,
    ''' then one line per allocation, and returns True. Both arrays must be assigned. A Nothing
    ''' TransactionFournisseur raises, the error is only logged and False is returned.
    ''' </summary>
    Public Function MakeACompteFournisseurFile(ByRef CF_Info As CompteFournisseur_struc, ByRef sReturn As String) As Boolean

        MakeACompteFournisseurFile = False
        Try


            ' sReturn is cleared first; unlike the entry builders, this one never appends to
            ' earlier text.
            sReturn = ""

            sReturn &= CF_Info.TitleAsComment & vbNewLine

            ' A fixed line written after the title and before the transaction lines.
            sReturn &= "LFACT=12" & vbNewLine

            ' Allocation lines are written only inside this check, so they are omitted when there
            ' are no transactions.
            If CF_Info.TransactionFournisseur.Length > 0 Then
                For Each TF In CF_Info.TransactionFournisseur
                    Select Case TF.TransactionType_1
                        Case TransactionType_enum.Autre
                            sReturn &= "A"
                        Case TransactionType_enum.Credit
                            sReturn &= "C"
                        Case TransactionType_enum.Facture
                            sReturn &= "F"
                        Case TransactionType_enum.Interet
                            sReturn &= "I"
                        ' A type value outside the enum is written as an invoice, "F".
                        Case Else
                            sReturn &= "F"
                    End Select
                    sReturn &= TF.DateAs_YYmmDD_6

                    ' Each field is left-padded with spaces and then cut to its last n characters,
                    ' which right-aligns it. A longer value loses its leading characters, so
                    ' supplier "123456789" is written as "23456789".
                    Dim x1 As String = "        " & TF.NumeroDeFournisseur_8
                    sReturn &= x1.Substring(x1.Length - 8)

                    Dim x2 As String = "            " & TF.NumeroDeTransaction_12 'Length = 12
                    sReturn &= x2.Substring(x2.Length - 12)

                    ' The amount is converted with CStr, so 1234.5 is written as "   1234.5" with
                    ' no fixed decimals, unlike the allocation amount.
                    Dim x3 As String = "         " & CStr(TF.MontantDeTransaction_9)
                    sReturn &= x3.Substring(x3.Length - 9)

                    ' Payment terms take two columns: 7 becomes " 7".
                    Dim x4 As String = "  " & CStr(TF.TermesDePaiement_1a30)
                    sReturn &= x4.Substring(x4.Length - 2)

                    Dim x5 As String = "          " & TF.Reference_10
                    sReturn &= x5.Substring(x5.Length - 10)

                    sReturn &= vbNewLine

                Next
                ' Allocation lines follow all the transaction lines, in array order.
                For Each LA In CF_Info.LigneAffectation
                    Select Case LA.AffectationType_1
                        Case AffectationType_enum.T
                            sReturn &= "T"
                        Case AffectationType_enum.X
                            sReturn &= "X"
                        Case Else
                            sReturn &= "T"
                    End Select
                    ' Account right-aligned in 7; a longer account keeps its last 7 characters.
                    Dim x1 As String = "       " & LA.CompteDuPlan_7
                    sReturn &= x1.Substring(x1.Length - 7)

                    ' Unlike BuildSingleRow, the description is right-aligned in 30 rather than
                    ' left-aligned.
                    Dim x2 As String = "                              " & LA.Description_30
                    sReturn &= x2.Substring(x2.Length - 30)

                    Dim x3 As String = ""
                    Dim dNegValue As Double = 0
                    ' Positive or zero amounts fill the first 9-character slot and leave the
                    ' second blank; negative ones leave the first blank and write their absolute
                    ' value in the second. 1234.5 gives "001234.50" then nine spaces; -50 gives
                    ' nine spaces then "000050.00".
                    If LA.MontantAffectation_9 >= 0 Then
                        'positive 
                        x3 = "         " & Format(LA.MontantAffectation_9, "000000.00")

                        sReturn &= x3.Substring(x3.Length - 9) & "         "

                    Else
                        'negative
                        dNegValue = LA.MontantAffectation_9 - LA.MontantAffectation_9 - LA.MontantAffectation_9
                        x3 = "         " & Format(dNegValue, "000000.00")
                        sReturn &= "         " & x3.Substring(x3.Length - 9)
                    End If


                    ' The project, right-aligned in 15, ends the line.
                    Dim x4 As String = "               " & LA.Projet_15
                    sReturn &= x4.Substring(x4.Length - 15) & vbNewLine

                Next

            End If

            ' Twelve blank lines close the text.
            sReturn &= vbNewLine
            sReturn &= vbNewLine
            sReturn &= vbNewLine
            sReturn &= vbNewLine
            sReturn &= vbNewLine
            sReturn &= vbNewLine
            sReturn &= vbNewLine
            sReturn &= vbNewLine
            sReturn &= vbNewLine
            sReturn &= vbNewLine
            sReturn &= vbNewLine
            sReturn &= vbNewLine
            MakeACompteFournisseurFile = True

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MakeACompteFournisseurFile", ex.Message, Erl)

        End Try
    End Function

    ''' <summary>
    ''' Writes one invoice entry: each detail is debited to the account found for its category, then
    ''' one SyvanixBank_Credit line carries the invoice total. The prefix is used as stored, without
    ''' the " - " the summary builders add.
    ''' </summary>
    Public Function BuildToAcomba(ByRef MyStructure As SyvanixInvoice_struc, _
                                         ByVal sHeader As String, _
                                         ByRef sReturnedText As String) As Boolean

        ' Unlike the summary builders, the heading lines are always written and replace the
        ' caller's text, and the header line carries no reference number.
        BuildToAcomba = False
        Try

            Dim sReturn As String = "Exportation pour " & MyStructure.RelatingCompany.Company_Name & vbNewLine
            sReturn &= "LGL7" & vbNewLine
            sReturn &= "E" & Format(MyStructure.InvoiceDate, "yyMMdd") & sHeader & vbNewLine

            Dim dInvoiceSum As Double = 0

            Dim sSingleRowReturned As String = ""

            ' Each detail's account comes from GL_AccountNumberFromDescription for its category
            ' and company, and its description is the prefix plus the category. Amounts are summed
            ' even when a row is skipped for being zero.
            For Each D In MyStructure.Details
                dInvoiceSum += D.Amount
                If BuildSingleRow(GL_AccountNumberFromDescription(D.Category, MyStructure.tblCompanies_ID, True), MyStructure.RelatingCompany.RelatingChartOfAccounts.Prefix & D.Category, D.Amount, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                End If
            Next

            ' When the detail sum is within WithinTolerence of InvoiceTotal, InvoiceTotal on the
            ' caller's structure is overwritten with that sum, so the credit equals the debits
            ' exactly.
            If WithinTolerence(dInvoiceSum, MyStructure.InvoiceTotal) Then
                MyStructure.InvoiceTotal = dInvoiceSum
                ' FormatNumber rounds to two decimals and returns text, which is converted back to
                ' Double for the credit argument. The function returns True only if this closing
                ' row is written, so a zero total returns False.
                If BuildSingleRow(MyStructure.RelatingCompany.RelatingChartOfAccounts.SyvanixBank_Credit, MyStructure.RelatingCompany.RelatingChartOfAccounts.Prefix & MyStructure.RelatingCompany.RelatingChartOfAccounts.SyvanixBank_Name, 0, FormatNumber(MyStructure.InvoiceTotal, 2), sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    BuildToAcomba = True
                End If

            Else
                ' On a mismatch the message is shown, no closing row is written, and the function
                ' returns False.
                DisplayMessageAboutNotBalancing(WhatsNotBalancing_enum.Invoices)
            End If

            ' The text, with its heading and any detail rows, is written back whether or not it
            ' balanced.
            sReturnedText = sReturn


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BuildAccountingSummaryToAcomba", ex.Message, Erl)

        End Try

    End Function


    Public Function BuildSyvanixInvoiceToAcomba(ByRef MyStructure As SyvanixInvoice_struc, _
                                         ByVal sHeader As String, _
                                         ByRef sReturnedText As String) As Boolean

        ' Builds the same entry, by the same steps, as BuildToAcomba: detail debits by category,
        ' then a SyvanixBank_Credit row for the total when the sum agrees with InvoiceTotal.
        BuildSyvanixInvoiceToAcomba = False
        Try

            Dim sReturn As String = "Exportation pour " & MyStructure.RelatingCompany.Company_Name & vbNewLine
            sReturn &= "LGL7" & vbNewLine
            sReturn &= "E" & Format(MyStructure.InvoiceDate, "yyMMdd") & sHeader & vbNewLine

            Dim dInvoiceSum As Double = 0

            Dim sSingleRowReturned As String = ""

            For Each D In MyStructure.Details
                dInvoiceSum += D.Amount
                If BuildSingleRow(GL_AccountNumberFromDescription(D.Category, MyStructure.tblCompanies_ID, True), MyStructure.RelatingCompany.RelatingChartOfAccounts.Prefix & D.Category, D.Amount, 0, sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                End If
            Next

            ' As in BuildToAcomba, InvoiceTotal on the caller's structure becomes the detail sum
            ' before the credit row is written.
            If WithinTolerence(dInvoiceSum, MyStructure.InvoiceTotal) Then
                MyStructure.InvoiceTotal = dInvoiceSum
                If BuildSingleRow(MyStructure.RelatingCompany.RelatingChartOfAccounts.SyvanixBank_Credit, MyStructure.RelatingCompany.RelatingChartOfAccounts.Prefix & MyStructure.RelatingCompany.RelatingChartOfAccounts.SyvanixBank_Name, 0, FormatNumber(MyStructure.InvoiceTotal, 2), sSingleRowReturned) Then
                    sReturn &= sSingleRowReturned
                    BuildSyvanixInvoiceToAcomba = True
                End If

            Else
                DisplayMessageAboutNotBalancing(WhatsNotBalancing_enum.Invoices)
            End If

            ' Assigned on every path that does not throw, balanced or not.
            sReturnedText = sReturn


        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BuildAccountingSummaryToAcomba", ex.Message, Erl)

        End Try

    End Function

    ''' <summary>
    ''' Selects which message DisplayMessageAboutNotBalancing shows.
    ''' </summary>
    Private Enum WhatsNotBalancing_enum
        Deposits = 0
        Invoices = 1
    End Enum

    ''' <summary>
    ''' Shows the deposits message or the items message, in English or French depending on
    ''' gsLangage. It always returns False, and the callers here ignore the value.
    ''' </summary>
    Private Function DisplayMessageAboutNotBalancing(ByVal WhatsNot As WhatsNotBalancing_enum) As Boolean
        Dim bReturn As Boolean = False


        Try

            Dim sMessage As String = ""

            Select Case WhatsNot

                Case WhatsNotBalancing_enum.Deposits

                    If gsLangage = "English" Then
                        sMessage = "The sum of all deposits do not match the total."
                    Else
                        sMessage = "La somme de tous les dépots ne correspond pas au total."
                    End If

                Case WhatsNotBalancing_enum.Invoices

                    If gsLangage = "English" Then
                        sMessage = "The sum of all items do not match the total."
                    Else
                        sMessage = "La somme de tous les articles ne correspond pas au total."
                    End If

            End Select

            ' A plain modal box; execution waits here until the user closes it.
            MsgBox(sMessage)

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DisplayMessageAboutNotBalancing", ex.Message, Erl)
        End Try

        Return bReturn

    End Function

    ''' <summary>
    ''' Adds the amount of each category whose _Check flag is set. Cash_Check adds Sales_Total,
    ''' PST_Check adds TVQ, NonProduct_Check adds Sales_Non_Product, each card flag adds both plain
    ''' and mobile sales, and OverShort is added with its sign. Any exception is logged and gives 0.
    ''' </summary>
    Private Function TotalOfStructure(ByRef MyAccountingSummaryStructure As AccountingSummary_struc, _
                                      ByRef MyCharOfAccount As ChartOfAccount_struc) As Double


        Try
            Dim dCashOutTotal As Double = 0

            If MyCharOfAccount.Amex_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.Sales_Amex
                dCashOutTotal += MyAccountingSummaryStructure.Sales_Amex_Mobile
            End If
            If MyCharOfAccount.Donation_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.Donation
            End If

            If MyCharOfAccount.FoodItems_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.FoodItems
            End If

            If MyCharOfAccount.GST_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.GST
            End If

            If MyCharOfAccount.HST_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.HST
            End If

            If MyCharOfAccount.Interac_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.Sales_Interac
            End If

            If MyCharOfAccount.MasterCard_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.Sales_MasterCard
                dCashOutTotal += MyAccountingSummaryStructure.Sales_MasterCard_Mobile
            End If

            If MyCharOfAccount.McDelivery_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.McDelivery
            End If

            If MyCharOfAccount.McDonation_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.McDonation
            End If

            If MyCharOfAccount.NonProduct_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.Sales_Non_Product
            End If

            If MyCharOfAccount.Cash_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.Sales_Total
            End If

            If MyCharOfAccount.OverShort_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.OverShort
            End If

            If MyCharOfAccount.PST_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.TVQ
            End If

            If MyCharOfAccount.Visa_Check Then
                dCashOutTotal += MyAccountingSummaryStructure.Sales_Visa
                dCashOutTotal += MyAccountingSummaryStructure.Sales_Visa_Mobile
            End If
            TotalOfStructure = dCashOutTotal

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TotalOfStructure", ex.Message, Erl)

            TotalOfStructure = 0
        End Try

    End Function

    Private Function BuildSingleRow(ByVal sAccount As String, _
                                    ByVal sDescription As String, _
                                    ByVal dDebit As Double, _
                                    ByVal dCredit As Double, _
                                    ByRef sReturn As String _
                                    ) As Boolean

        ' Builds one fixed-width row into sReturn and returns True. When debit and credit sum to
        ' zero it returns False with sReturn empty, which is how every caller skips zero amounts.
        BuildSingleRow = False

        Try
            sReturn = ""
            ' The test is on the sum, so opposite amounts such as 5 and -5 also write nothing.
            If dDebit + dCredit = 0 Then
                'do nothing no line being set
            Else
                Dim sSingleLine As String = ""
                Dim sDebitString As String = ""
                Dim sCreditstring As String = ""
                ' "#####0.00" gives at least one integer digit and two decimals, so 1250.5 becomes
                ' "1250.50". The decimal mark follows the current culture, hence the "0,00" checks
                ' below.
                sDebitString = Format(MakeZeroIfNull(dDebit, ""), "#####0.00")
                sCreditstring = Format(MakeZeroIfNull(dCredit, ""), "#####0.00")

                ' And binds tighter than Or, so this reads as both "0.00" or both "0,00". Amounts
                ' such as 0.001 and 0.002 pass the zero-sum test but both print as zero; the debit
                ' then keeps "0.00" and the credit is blanked.
                If sDebitString = "0.00" And sCreditstring = "0.00" Or sDebitString = "0,00" And sCreditstring = "0,00" _
                    Then
                    sCreditstring = ""
                Else
                    ' Otherwise a zero side is blanked, so only the nonzero column shows an
                    ' amount. When both sides are nonzero, both are printed.
                    If sDebitString = "0.00" Or sDebitString = "0,00" Then
                        sDebitString = ""
                    Else
                        If sCreditstring = "0.00" Or sCreditstring = "0,00" Then
                            sCreditstring = ""
                        End If

                    End If


                End If


                ' Account right-aligned in 7 after "X": "1050" becomes "X   1050", and a longer
                ' account keeps its last 7 characters.
                sSingleLine &= "X" & (Space(7) & sAccount).Substring((Space(7) & sAccount).Length - 7)
                ' The description is padded to 30 and then cut to 29, so it always takes exactly
                ' 29 characters and longer text is truncated.
                sSingleLine &= (sDescription & Space(30)).Substring(0, 29)
                ' Debit and credit are each right-aligned in 9, so 125.5 becomes "   125.50" and a
                ' blank side is nine spaces. A row is 55 characters plus the newline, and amounts
                ' longer than 9 characters lose leading digits: 1234567.89 prints as "234567.89".
                sSingleLine &= (Space(9) & sDebitString).Substring((Space(9) & sDebitString).Length - 9)
                sSingleLine &= (Space(9) & sCreditstring).Substring((Space(9) & sCreditstring).Length - 9) & vbNewLine

                sReturn = sSingleLine
                BuildSingleRow = True
            End If
        Catch ex As Exception
            ' An exception leaves sReturn empty and the result False, so the caller appends
            ' nothing.
            WriteToErrorLog(msModuleName, "BuildSingleRow", ex.Message, Erl)

        End Try

    End Function


    Private Function BuildSingleRow2(ByVal sAccount As String, _
                                ByVal sDescription As String, _
                                ByVal dDebit As Double, _
                                ByVal dCredit As Double, _
                                ByRef sReturn As String _
                                ) As Boolean

        ' Builds the same row as BuildSingleRow by the same steps: "X" and a 7-character account,
        ' a 29-character description, and two 9-character amount columns. Nothing is written when
        ' the amounts sum to zero.
        BuildSingleRow2 = False

        Try
            sReturn = ""
            If dDebit + dCredit = 0 Then
                'do nothing no line being set
            Else
                Dim sSingleLine As String = ""
                Dim sDebitString As String = ""
                Dim sCreditstring As String = ""
                sDebitString = Format(MakeZeroIfNull(dDebit, ""), "#####0.00")
                sCreditstring = Format(MakeZeroIfNull(dCredit, ""), "#####0.00")

                If sDebitString = "0.00" And sCreditstring = "0.00" Or sDebitString = "0,00" And sCreditstring = "0,00" _
                    Then
                    sCreditstring = ""
                Else
                    If sDebitString = "0.00" Or sDebitString = "0,00" Then
                        sDebitString = ""
                    Else
                        If sCreditstring = "0.00" Or sCreditstring = "0,00" Then
                            sCreditstring = ""
                        End If

                    End If


                End If


                ' Same column layout as BuildSingleRow: 55 characters plus the newline, with
                ' overlong accounts and amounts cut on the left.
                sSingleLine &= "X" & (Space(7) & sAccount).Substring((Space(7) & sAccount).Length - 7)
                sSingleLine &= (sDescription & Space(30)).Substring(0, 29)
                sSingleLine &= (Space(9) & sDebitString).Substring((Space(9) & sDebitString).Length - 9)
                sSingleLine &= (Space(9) & sCreditstring).Substring((Space(9) & sCreditstring).Length - 9) & vbNewLine

                sReturn = sSingleLine
                BuildSingleRow2 = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BuildSingleRow", ex.Message, Erl)

        End Try

    End Function


End Module
