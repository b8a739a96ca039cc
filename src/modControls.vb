' Helpers for WinForms controls: sorting and checking ListView items, expanding a TreeView,
' toggling a password mask, and filling and selecting combo box entries. Form size and position
' are stored per form name with SaveSetting, read back by LoadFormPosition and removed by
' ResetFormPosition. Both combo box fillers add ComboBoxItem objects, which
' SelectComboBoxItemByValue then finds by their Value. Errors are mostly written to
' WriteToErrorLog, tagged with msModuleName and the routine name, and are not re-raised.
Imports System.Data.OleDb

Module modControls
	Private msModuleName As String = "modControls"

    ''' <summary>
    ''' Members take implicit values from 0 upward: ID is 0, Sales_Net is 6 and TotalCreditSales is
    ''' 34, so inserting a member shifts every later value.
    ''' </summary>
    Enum AccCol_e
        ID
        tblCompanies_ID
        Import_Date
        Exported
        Export_Date
        Entry_Date
        Sales_Net
        Sales_Product
        Sales_Non_Product
        HST
        GST
        TVQ
        CountedCash
        ForeignCash
        Sales_Total
        Sales_Interac
        Flash
        Sales_Visa
        Sales_MasterCard
        Sales_Amex
        JCB
        GiftCertificate
        Sales_Gift_Card
        OtherPayment
        Sales_Visa_Mobile
        Sales_MasterCard_Mobile
        Sales_Amex_Mobile
        McDelivery
        Uber
        SkipTheDishes
        OtherCreditSales
        Sales_Gift_Card_Other
        Deposit
        OverShort
        Sales_Deposits
        TotalCreditSales
    End Enum

    ''' <summary>
    ''' Each call flips the current order unless ForceAscending is set; a list whose Sorting is None
    ''' becomes Ascending. Any error is only printed to the debug output.
    ''' </summary>
    Public Sub SortMyListViewByColumn(MyListView As ListView, SortColumn As Integer, Optional ForceAscending As Boolean = False)
        Try
            If ForceAscending Then
                MyListView.Sorting = SortOrder.Ascending
            Else
                If MyListView.Sorting = SortOrder.Ascending Then
                    MyListView.Sorting = SortOrder.Descending
                Else
                    MyListView.Sorting = SortOrder.Ascending
                End If
            End If
            ' A new comparer is built each time so that it carries the chosen column and the order
            ' just set.
            MyListView.ListViewItemSorter = New ListViewItemComparer(SortColumn, MyListView.Sorting)
            MyListView.Sort()
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    Public Sub CheckSelectedListViewItems(ByRef MyListView As ListView, DoCheck As Boolean)
        'Check or uncheck only items that are selected
        Dim iCntr As Int32
        ' Everything is unchecked first, so items that are not selected always end up unchecked,
        ' and with DoCheck False no item stays checked.
        CheckUnCheckAllListViewItems(MyListView, False)
        For iCntr = 0 To MyListView.Items.Count - 1
            If MyListView.Items(iCntr).Selected Then
                MyListView.Items(iCntr).Checked = DoCheck
            End If
        Next

    End Sub
    Public Sub CheckUnCheckAllListViewItems(ByRef MyListView As ListView, DoCheck As Boolean)
        Dim iCntr As Int32
        For iCntr = 0 To MyListView.Items.Count - 1
            MyListView.Items(iCntr).Checked = DoCheck
        Next
    End Sub

    ''' <summary>
    ''' Removes the keys written by SaveFormPosition, so the next LoadFormPosition falls back to
    ''' Left 0, Top 0 and the form's current size. DeleteSetting raises an error for a key that does
    ''' not exist; that error is logged and the remaining deletes are skipped.
    ''' </summary>
    Public Sub ResetFormPosition(ByRef MyForm As Windows.Forms.Form)
        Try
            DeleteSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Left")
            DeleteSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Top")
            DeleteSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Width")
            DeleteSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Height")
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ResetFormPosition", ex.Message, Erl())
        End Try
    End Sub

    ''' <summary>
    ''' Reads the four keys written by SaveFormPosition; missing keys give 0 for Left and Top and
    ''' keep the form's current Width and Height. Only MDI children are checked against a boundary.
    ''' </summary>
    Public Sub LoadFormPosition(ByRef MyForm As Windows.Forms.Form)

        Try
            MyForm.Left = GetSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Left", 0)
            MyForm.Top = GetSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Top", 0)
            MyForm.Width = GetSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Width", MyForm.Width)
            MyForm.Height = GetSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Height", MyForm.Height)

            If MyForm.MdiParent Is Nothing Then
            Else
                Dim frmParent As Windows.Forms.Form = MyForm.MdiParent

                ' Make sure it is not out of bounds. A child's position is measured inside the
                ' parent's client area, so it is held against the client size.
                If MyForm.Top < 0 Or MyForm.Top + MyForm.Height > frmParent.ClientSize.Height Then MyForm.Top = CInt((frmParent.ClientSize.Height - MyForm.Height) / 2)
                ' A horizontal overflow also forces Top to 0, which replaces any vertical centring
                ' done just above. Example: client width 1000 and width 400 give Left 300.
                If MyForm.Left < 0 Or MyForm.Left + MyForm.Width > frmParent.ClientSize.Width Then
                    MyForm.Left = CInt((frmParent.ClientSize.Width - MyForm.Width) / 2)
                    MyForm.Top = 0
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadFormPosition", ex.Message, Erl())
        End Try

    End Sub
    ''' <summary>
    ''' Keys are built from the form's Name, so two forms sharing a Name share one stored position.
    ''' </summary>
    Public Sub SaveFormPosition(ByRef MyForm As Windows.Forms.Form)
        Try
            SaveSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Left", MyForm.Left)
            SaveSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Top", MyForm.Top)
            SaveSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Width", MyForm.Width)
            SaveSetting(My.Application.Info.AssemblyName, "FormPosition", MyForm.Name & "_Height", MyForm.Height)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveFormPosition", ex.Message, Erl())
        End Try
    End Sub
    ''' <summary>
    ''' ExpandAll on each root node opens its whole subtree, so every level of the tree is shown.
    ''' </summary>
    Public Sub ExpandAllNodes(ByRef MyControl As TreeView)


        Try
            Dim oNode As TreeNode

            For Each oNode In MyControl.Nodes
                oNode.ExpandAll()
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ExpandAllNodes", ex.Message, Erl())
        End Try
    End Sub

    ''' <summary>
    ''' Compares two ListViewItems by the text of one subitem. The comparison is on strings, not
    ''' numbers, so "10" sorts before "9".
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer

        Private col As Integer
        Private order As System.Windows.Forms.SortOrder

        Public Sub New()
            col = 0
            order = SortOrder.Ascending
        End Sub

        Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
            col = column
            Me.order = order
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim returnVal As Integer = -1

            ' A column index beyond an item's subitems raises an error here, which the try block
            ' in SortMyListViewByColumn catches.
            returnVal = [String].Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
            ' Determine whether the sort order is descending.
            If order = SortOrder.Descending Then
                ' Invert the value returned by String.Compare.
                returnVal = returnVal * (-1)
            End If
            Return returnVal

        End Function

    End Class

    ''' <summary>
    ''' The argument is late bound, so any control with a PasswordChar property works. A mask of
    ''' ChrW(0) means the text is visible, so it becomes "*"; any other mask is cleared.
    ''' </summary>
    Public Sub ShowOrHidePassword(MyTextBox As Object)

        Try
            Select Case MyTextBox.PasswordChar
                Case ChrW(0)
                    MyTextBox.PasswordChar = "*"
                Case Else
                    MyTextBox.PasswordChar = ""
            End Select
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Matches on each item's Value through late binding, comparing string forms so an ID given as
    ''' a number still matches. The loop does not stop at a match, so with duplicates the last one
    ''' is selected. Items without a Value member raise an error, which is logged and leaves any
    ''' earlier result.
    ''' </summary>
    Public Function SelectComboBoxItemByValue(ByRef MyComboBox As ComboBox, oValue As Object) As Boolean

        Dim bReturn As Boolean = False

        Try
            'Setting SelectedValue does not work for these items
            Dim iCntr As Int32
            For iCntr = 0 To MyComboBox.Items.Count - 1
                If MyComboBox.Items(iCntr).value.ToString = oValue.ToString Then
                    MyComboBox.SelectedIndex = iCntr
                    bReturn = True
                End If
            Next

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SelectComboBoxItemByValue", ex.Message, Erl())
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' ToString returns the text, so the combo box shows Text while Value holds the ID.
    ''' </summary>
    Public Class ComboBoxItem
        Private mText As String
        Private mValue As String
        Public Sub New(pValue As String, pText As String)
            mText = pText
            mValue = pValue
        End Sub

        Public ReadOnly Property Text As String
            Get
                Return mText
            End Get
        End Property

        Public ReadOnly Property Value As String
            Get
                Return mValue
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return mText
        End Function
    End Class

    ''' <summary>
    ''' Clears the list and fills it with one item per company that has a name, its Value being the
    ''' company ID. Returns True even when no rows come back.
    ''' </summary>
    Public Function PopulateCompanyComboBox(ByRef MyComboBox As Object) As Boolean
        Dim command As OleDbCommand = Nothing
        Dim row As OleDbDataReader = Nothing

        Try
            Dim StrSel As String = ""
            StrSel &= "SELECT [ID], [Reference_Number], [Company_Name]   "
            StrSel &= "FROM     tblCompanies "
            StrSel &= "WHERE  [Company_Name]  is not null "

            command = New OleDbCommand(StrSel, db)
            row = command.ExecuteReader()

            MyComboBox.Items.Clear()

            If row.HasRows Then
                Dim sTemp As String
                While row.Read()
                    ' The reference number is padded to five digits, so 42 and a name give "00042
                    ' - Name".
                    sTemp = Format(MakeZeroIfNull(row("Reference_Number"), ""), "00000") & " - " & row("Company_Name").ToString
                    MyComboBox.Items.Add(New ComboBoxItem(row("ID").ToString, sTemp))
                End While
            End If

            Return True

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "PopulateCompanyComboBox", ex.Message, Erl())
            Return False
        Finally
            ' The reader is closed and the command released on success and on error alike.
            If row IsNot Nothing Then row.Close()
            row = Nothing
            If command IsNot Nothing Then command.Dispose()
            command = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Appends to the existing items without clearing them. A caller-supplied query must return
    ''' columns named by sIDField and sTextField, since rows are read by those names. Returns True
    ''' whenever no error occurs, whether or not rows were found.
    ''' </summary>
    Public Function PopulateComboBox(ByRef MyComboBox As Object, sTable As String, sIDField As String, sTextField As String, Optional sSelect As String = "") As Boolean

        Dim bReturn As Boolean = False
        Dim odt As DataTable = New DataTable
        Try

            If sSelect = "" Then
                ' Field names are wrapped in backticks, but the table name is inserted as given.
                sSelect &= "SELECT `" & sIDField & "`, `" & sTextField & "` "
                sSelect &= "FROM       " & sTable & " "
                sSelect &= "WHERE       `" & sTextField & "` is not null "

            End If

            odt = RESTBigGet(sSelect)

            If odt.Rows.Count > 0 Then
                For iCntr As Int32 = 0 To odt.Rows.Count - 1
                    MyComboBox.Items.Add(New ComboBoxItem(odt.Rows(iCntr)(sIDField).ToString, odt.Rows(iCntr)(sTextField).ToString))
                Next
                bReturn = True
            Else

            End If

            bReturn = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheRecord", ex.Message, Erl())
        Finally
            odt.Dispose()
            odt = Nothing
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Sets Selected on every item to the same value, for selecting all or clearing the selection.
    ''' </summary>
    Public Sub SelectUnselectAllListViewItems(ByRef MyListView As ListView, DoSelect As Boolean)
        Dim iCntr As Int32 = 0
        For iCntr = 0 To MyListView.Items.Count - 1
            MyListView.Items(iCntr).Selected = DoSelect
        Next
    End Sub

End Module
