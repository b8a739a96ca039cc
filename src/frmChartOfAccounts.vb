<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChartOfAccounts
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkDifferenceEnable As CheckBox
    Friend WithEvents lblDescription3 As Label
    Friend WithEvents lblCredit3 As Label
    Friend WithEvents lblDebit3 As Label
    Friend WithEvents txtDeposit1Name2 As TextBox
    Friend WithEvents Label_Bank12 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents chkDoorDash As CheckBox
    Friend WithEvents txtDoorDashDebit As TextBox
    Friend WithEvents LabelDoorDash As Label
    Friend WithEvents txtDoorDashCredit As TextBox
    Friend WithEvents txtDoorDashDescription As TextBox
    Friend WithEvents chkInteracMobile As CheckBox
    Friend WithEvents txtInteracMobileDebit As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtInteracMobileCredit As TextBox
    Friend WithEvents txtInteracMobileDescription As TextBox
    Friend WithEvents chkGiftCardsOnly As CheckBox
    ''' <summary>
    ''' The Visa, MasterCard and Amex Mobile variants have their own accounts, descriptions and
    ''' toggles, separate from the non-mobile lines. A change to one card line does not carry over
    ''' to its Mobile twin.
    ''' </summary>
    Friend WithEvents txtAmexCreditMobile As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtVisaCreditMobile As TextBox
    Friend WithEvents txtMasterCreditMobile As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtVisaNameMobile As TextBox
    Friend WithEvents chkVisaMobile As CheckBox
    Friend WithEvents txtVisaDebitMobile As TextBox
    Friend WithEvents txtMasterDebitMobile As TextBox
    Friend WithEvents txtAmexNameMobile As TextBox
    Friend WithEvents txtAmexDebitMobile As TextBox
    Friend WithEvents chkMasterCardMobile As CheckBox
    Friend WithEvents txtMasterNameMobile As TextBox
    Friend WithEvents chkAmexMobile As CheckBox
    Friend WithEvents txtOtherPaymentsCredit As TextBox
    Friend WithEvents Label_OtherPayment As Label
    Friend WithEvents txtOtherPaymentsName As TextBox
    Friend WithEvents txtOtherPaymentsDebit As TextBox
    Friend WithEvents chkOtherPayments As CheckBox

    ''' <summary>
    ''' This field is Nothing until assigned. VB string concatenation treats Nothing as an empty
    ''' string, so using it before it is set adds no text rather than throwing.
    ''' </summary>
    Private msModuleName As String

    ''' <summary>
    ''' The gift-card-only export books just the gift card, the Deposit1 bank line and the prefix,
    ''' so with that option the rest of the sales group is disabled.
    ''' </summary>
    Private Sub GiftCardsOnlyOrNot()
        Try
            Dim aUsed() As Control = {chkGiftCard, Label_GiftCard, txtGiftCardDebit, txtGiftCardCredit, txtGiftCardName, Label_Bank12, txtDeposit1Name2}
            For Each MyControl As Control In GroupBoxSales.Controls
                MyControl.Enabled = Not chkGiftCardsOnly.Checked OrElse aUsed.Contains(MyControl)
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GiftCardsOnlyOrNot", ex.Message, Erl)
        End Try
    End Sub
End Class
