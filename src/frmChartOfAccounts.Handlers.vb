Partial Public Class frmChartOfAccounts
    Inherits Form

    ''' <summary>
    ''' The empty handlers below are bound through Handles clauses, so each named control must stay
    ''' declared WithEvents. Deleting a control while keeping its handler stops the form compiling.
    ''' </summary>
    Private Sub txtSkipTheDishesCredit_TextChanged(sender As Object, e As EventArgs) Handles txtSkipTheDishesCredit.TextChanged

    End Sub

    ''' <summary>
    ''' Empty: a click on this caption runs no code, as with every label Click handler in this file.
    ''' </summary>
    Private Sub Label_GiftCard_Click(sender As Object, e As EventArgs) Handles Label_GiftCard.Click

    End Sub

    ''' <summary>
    ''' The name is neither trimmed nor checked as it is typed; Text keeps exactly what was entered.
    ''' </summary>
    Private Sub txtUberName_TextChanged(sender As Object, e As EventArgs) Handles txtUberName.TextChanged

    End Sub

    ''' <summary>
    ''' Empty, so editing this name raises TextChanged but changes no other control on the form.
    ''' </summary>
    Private Sub txtSkipTheDishesName_TextChanged(sender As Object, e As EventArgs) Handles txtSkipTheDishesName.TextChanged

    End Sub

    ''' <summary>
    ''' No limit on length or characters is applied to the products description here.
    ''' </summary>
    Private Sub txtSummaryProductsDescription_TextChanged(sender As Object, e As EventArgs) Handles txtSummaryProductsDescription.TextChanged

    End Sub

    ''' <summary>
    ''' Like the products description above, this text is not validated while it is typed.
    ''' </summary>
    Private Sub txtOtherCreditSalesDescription_TextChanged(sender As Object, e As EventArgs) Handles txtOtherCreditSalesDescription.TextChanged

    End Sub

    Private Sub Label_PST_Click(sender As Object, e As EventArgs) Handles Label_PST.Click

    End Sub

    ''' <summary>
    ''' The credit box is not parsed here, so text that is not a number is accepted as typed.
    ''' </summary>
    Private Sub txtOtherCreditSalesCredit_TextChanged(sender As Object, e As EventArgs) Handles txtOtherCreditSalesCredit.TextChanged

    End Sub

    Private Sub Label_GST_Click(sender As Object, e As EventArgs) Handles Label_GST.Click

    End Sub

    ''' <summary>
    ''' Unlike chkDifferenceEnable below, toggling this box enables or disables no other control.
    ''' </summary>
    Private Sub chkOtherCreditSales_CheckedChanged(sender As Object, e As EventArgs) Handles chkOtherCreditSales.CheckedChanged

    End Sub

    Private Sub LabelOtherCreditSales_Click(sender As Object, e As EventArgs) Handles LabelOtherCreditSales.Click

    End Sub

    ''' <summary>
    ''' Empty: the txtDonation name, debit and credit boxes keep their enabled state whichever way
    ''' this is checked.
    ''' </summary>
    Private Sub chkDonation_CheckedChanged(sender As Object, e As EventArgs) Handles chkDonation.CheckedChanged

    End Sub

    ''' <summary>
    ''' Debit text is taken as typed; no amount format is applied when it changes.
    ''' </summary>
    Private Sub txtOtherCreditSalesDebit_TextChanged(sender As Object, e As EventArgs) Handles txtOtherCreditSalesDebit.TextChanged

    End Sub

    Private Sub txtSummaryNonProductsDescription_TextChanged(sender As Object, e As EventArgs) Handles txtSummaryNonProductsDescription.TextChanged

    End Sub

    ''' <summary>
    ''' Nothing here checks that only one of the donation debit and credit boxes is filled.
    ''' </summary>
    Private Sub txtDonationDebit_TextChanged(sender As Object, e As EventArgs) Handles txtDonationDebit.TextChanged

    End Sub

    ''' <summary>
    ''' Checking HST does not clear or disable the GST and PST checkboxes; here the three toggle
    ''' independently.
    ''' </summary>
    Private Sub chkHST_CheckedChanged(sender As Object, e As EventArgs) Handles chkHST.CheckedChanged

    End Sub

    Private Sub Label_Donation_Click(sender As Object, e As EventArgs) Handles Label_Donation.Click

    End Sub

    ''' <summary>
    ''' The PST account name is kept in Text as typed; nothing runs on each keystroke.
    ''' </summary>
    Private Sub txtPSTName_TextChanged(sender As Object, e As EventArgs) Handles txtPSTName.TextChanged

    End Sub

    Private Sub txtDonationCredit_TextChanged(sender As Object, e As EventArgs) Handles txtDonationCredit.TextChanged

    End Sub

    ''' <summary>
    ''' Empty, so the PST boxes stay usable while chkPST is unchecked.
    ''' </summary>
    Private Sub chkPST_CheckedChanged(sender As Object, e As EventArgs) Handles chkPST.CheckedChanged

    End Sub

    Private Sub txtDonationName_TextChanged(sender As Object, e As EventArgs) Handles txtDonationName.TextChanged

    End Sub

    ''' <summary>
    ''' GST name edits run no code; the box is not compared with the PST or HST names.
    ''' </summary>
    Private Sub txtGSTName_TextChanged(sender As Object, e As EventArgs) Handles txtGSTName.TextChanged

    End Sub

    Private Sub Label_OverShort_Click(sender As Object, e As EventArgs) Handles Label_OverShort.Click

    End Sub

    ''' <summary>
    ''' Credit text for non-product sales is not parsed or rounded here.
    ''' </summary>
    Private Sub txtSummaryNonProductsCredit_TextChanged(sender As Object, e As EventArgs) Handles txtSummaryNonProductsCredit.TextChanged

    End Sub

    ''' <summary>
    ''' The over/short amounts are not checked against each other as either box changes.
    ''' </summary>
    Private Sub txtOverShortCredit_TextChanged(sender As Object, e As EventArgs) Handles txtOverShortCredit.TextChanged

    End Sub

    Private Sub txtSummaryProductsDebit_TextChanged(sender As Object, e As EventArgs) Handles txtSummaryProductsDebit.TextChanged

    End Sub

    Private Sub txtOverShortDebit_TextChanged(sender As Object, e As EventArgs) Handles txtOverShortDebit.TextChanged

    End Sub

    Private Sub txtGSTDebit_TextChanged(sender As Object, e As EventArgs) Handles txtGSTDebit.TextChanged

    End Sub

    ''' <summary>
    ''' Toggling over/short leaves txtOverShortName, txtOverShortDebit and txtOverShortCredit
    ''' enabled.
    ''' </summary>
    Private Sub chkOverShort_CheckedChanged(sender As Object, e As EventArgs) Handles chkOverShort.CheckedChanged

    End Sub

    Private Sub txtHSTName_TextChanged(sender As Object, e As EventArgs) Handles txtHSTName.TextChanged

    End Sub

    Private Sub txtOverShortName_TextChanged(sender As Object, e As EventArgs) Handles txtOverShortName.TextChanged

    End Sub

    ''' <summary>
    ''' Empty: the summary products boxes are not shown, hidden or disabled by this checkbox.
    ''' </summary>
    Private Sub chkSummaryProducts_CheckedChanged(sender As Object, e As EventArgs) Handles chkSummaryProducts.CheckedChanged

    End Sub

    Private Sub Label_Accounting_NonProducts_Click(sender As Object, e As EventArgs) Handles Label_Accounting_NonProducts.Click

    End Sub

    ''' <summary>
    ''' Empty, so checking GST does nothing to the GST name, debit or credit boxes.
    ''' </summary>
    Private Sub chkGST_CheckedChanged(sender As Object, e As EventArgs) Handles chkGST.CheckedChanged

    End Sub

    Private Sub txtHSTCredit_TextChanged(sender As Object, e As EventArgs) Handles txtHSTCredit.TextChanged

    End Sub

    ''' <summary>
    ''' Nothing runs when a summary products credit is typed, so no other box is updated from it.
    ''' </summary>
    Private Sub txtSummaryProductsCredit_TextChanged(sender As Object, e As EventArgs) Handles txtSummaryProductsCredit.TextChanged

    End Sub

    Private Sub Label_Accounting_Products_Click(sender As Object, e As EventArgs) Handles Label_Accounting_Products.Click

    End Sub

    Private Sub txtPSTDebit_TextChanged(sender As Object, e As EventArgs) Handles txtPSTDebit.TextChanged

    End Sub

    ''' <summary>
    ''' HST debit text is accepted as typed, with no decimal or sign check.
    ''' </summary>
    Private Sub txtHSTDebit_TextChanged(sender As Object, e As EventArgs) Handles txtHSTDebit.TextChanged

    End Sub

    ''' <summary>
    ''' The non-products boxes stay enabled whichever way this checkbox is set.
    ''' </summary>
    Private Sub chkSummaryNonProducts_CheckedChanged(sender As Object, e As EventArgs) Handles chkSummaryNonProducts.CheckedChanged

    End Sub

    Private Sub Label_HST_Click(sender As Object, e As EventArgs) Handles Label_HST.Click

    End Sub

    Private Sub txtSummaryNonProductsDebit_TextChanged(sender As Object, e As EventArgs) Handles txtSummaryNonProductsDebit.TextChanged

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label_McDelivery_Click(sender As Object, e As EventArgs) Handles Label_McDelivery.Click

    End Sub

    ''' <summary>
    ''' Empty: this checkbox is separate from chkGiftCardsOnly, whose handler does run code.
    ''' </summary>
    Private Sub chkGiftCard_CheckedChanged(sender As Object, e As EventArgs) Handles chkGiftCard.CheckedChanged

    End Sub

    ''' <summary>
    ''' Toggling this box changes no other control, as with the next two checkbox handlers.
    ''' </summary>
    Private Sub chkMcDelivery_CheckedChanged(sender As Object, e As EventArgs) Handles chkMcDelivery.CheckedChanged

    End Sub

    Private Sub chkSkipTheDishes_CheckedChanged(sender As Object, e As EventArgs) Handles chkSkipTheDishes.CheckedChanged

    End Sub

    ''' <summary>
    ''' Empty, so the matching name, debit and credit boxes keep their state when this box changes.
    ''' </summary>
    Private Sub chkUber_CheckedChanged(sender As Object, e As EventArgs) Handles chkUber.CheckedChanged

    End Sub

    Private Sub txtGSTCredit_TextChanged(sender As Object, e As EventArgs) Handles txtGSTCredit.TextChanged

    End Sub

    Private Sub txtGiftCardCredit_TextChanged(sender As Object, e As EventArgs) Handles txtGiftCardCredit.TextChanged

    End Sub

    Private Sub txtGiftCardDebit_TextChanged(sender As Object, e As EventArgs) Handles txtGiftCardDebit.TextChanged

    End Sub

    Private Sub txtGiftCardName_TextChanged(sender As Object, e As EventArgs) Handles txtGiftCardName.TextChanged

    End Sub

    ''' <summary>
    ''' Amounts here are not validated as they are typed; the debit and credit boxes may both hold
    ''' text.
    ''' </summary>
    Private Sub txtMcDeliveryCredit_TextChanged(sender As Object, e As EventArgs) Handles txtMcDeliveryCredit.TextChanged

    End Sub

    Private Sub txtMcDeliveryDebit_TextChanged(sender As Object, e As EventArgs) Handles txtMcDeliveryDebit.TextChanged

    End Sub

    Private Sub txtMcDeliveryName_TextChanged(sender As Object, e As EventArgs) Handles txtMcDeliveryName.TextChanged

    End Sub

    Private Sub txtPSTCredit_TextChanged(sender As Object, e As EventArgs) Handles txtPSTCredit.TextChanged

    End Sub

    Private Sub txtSkipTheDishesDebit_TextChanged(sender As Object, e As EventArgs) Handles txtSkipTheDishesDebit.TextChanged

    End Sub

    Private Sub txtUberCredit_TextChanged(sender As Object, e As EventArgs) Handles txtUberCredit.TextChanged

    End Sub

    ''' <summary>
    ''' Empty: a value typed in this debit box is neither copied nor checked.
    ''' </summary>
    Private Sub txtUberDebit_TextChanged(sender As Object, e As EventArgs) Handles txtUberDebit.TextChanged

    End Sub

    ''' <summary>
    ''' In this file GroupBoxUnbalance is the only control whose Enabled follows a checkbox. Every
    ''' other checkbox handler here is empty, except chkGiftCardsOnly's.
    ''' </summary>
    Private Sub chkDifferenceEnable_CheckedChanged(sender As Object, e As EventArgs) Handles chkDifferenceEnable.CheckedChanged
        ' Disabling a GroupBox also disables every control inside it, so the whole set of
        ' unbalanced-difference settings turns on or off together. Checked enables them and
        ' unchecked disables them. The group follows the checkbox only when this handler runs, so
        ' a state set without raising CheckedChanged is not mirrored.
        GroupBoxUnbalance.Enabled = chkDifferenceEnable.Checked
    End Sub

    ''' <summary>
    ''' GiftCardsOnlyOrNot runs on every toggle, to checked and to unchecked alike, and this handler
    ''' passes it no argument.
    ''' </summary>
    Private Sub chkGiftCardsOnly_CheckedChanged(sender As Object, e As EventArgs) Handles chkGiftCardsOnly.CheckedChanged
        ' The handler ignores sender and the new Checked value and just reruns GiftCardsOnlyOrNot.
        ' Setting the checkbox in code refreshes the option the same way a click does.
        GiftCardsOnlyOrNot()
    End Sub

End Class
