Imports System.IO
Imports System.Reflection
Imports System.Drawing

Public Class TransfersTests
    Inherits NewDatabase
    ''' <summary>
    ''' Worked data: T0's sender matches no company. T1 and T4 both go from 2403 to Oak Ave, so they
    ''' sum to 110 (100 + 10). T2 sends 40 from 2404 to Main St, and T3 sends 25.5 from 2403 to Elm
    ''' Rd. Senders use the reference-and-name form; receivers use the plain name.
    ''' </summary>
    Private Shared ReadOnly maRows As String()() = {
        New String() {"Date", "Transfer", "Item", "Quantity", "Send Store", "Receive Store", "Unit", "Amount"},
        New String() {"2024-01-04", "T0", "Buns", "3", "1999 - Not Ours", "Main St", "case", "30"},
        New String() {"2024-01-05", "T1", "Buns", "10", "2403 - Main St", "Oak Ave", "case", "100"},
        New String() {"2024-01-05", "T2", "Cups", "5", "2404 - Oak Ave", "Main St", "case", "40"},
        New String() {"2024-01-05", "T3", "Lids", "2", "2403 - Main St", "Elm Rd", "case", "25.5"},
        New String() {"2024-01-06", "T4", "Buns", "1", "2403 - Main St", "Oak Ave", "case", "10"}}

    ' Four companies (the last with no transfers) whose Company_Name and Clearview_Name differ, each with its export folder.
    Private Sub AddCompanies()
        ' Fields are number|reference|name|credit account. Clearview_Name becomes "reference -
        ' name", e.g. "2403 - Main St", which is the text the sheet's Send Store column and the
        ' tab titles use.
        For Each c In {"1|2403|Main St|1101", "2|2404|Oak Ave|1102", "3|2405|Elm Rd|1103", "4|2406|Bay St|1104"}
            Dim a As String() = c.Split("|"c)
            ' Each company's export folder is named after its reference inside the test folder,
            ' which the journal assertions read back.
            Dim oRec As New Company_Struc With {.Unique_Number = a(0), .Reference_Number = a(1), .Company_Name = a(2),
                .Clearview_Name = a(1) & " - " & a(2), .Credit_Account = a(3), .Path_Export = Directory.CreateDirectory(Path.Combine(msDir, a(1))).FullName}
            Assert.True(SaveMyCompany(oRec))
        Next
    End Sub

    Private Function MakeXlsx() As String
        ' The "Notes" sheet is there so the test can show that only the first sheet is read.
        Return WriteWorkbook(Path.Combine(msDir, "transfers.xlsx"), "Sheet1", maRows, "Notes")
    End Function

    Private Function MakeWebPage() As String
        Dim sFile As String = Path.Combine(msDir, "transfers.htm")
        ' The same rows as an HTML table, with the header row in th cells and every other row in
        ' td cells.
        File.WriteAllText(sFile, "<html><head><title>Transfers</title></head><body><table>" & String.Concat(maRows.Select(Function(aRow, i) "<tr>" &
            String.Concat(aRow.Select(Function(s) If(i = 0, "<th>" & s & "</th>", "<td>" & s & "</td>"))) & "</tr>")) & "</table></body></html>")
        Return sFile
    End Function

    ' cmdFile_Click after its file dialog: load the sheet, one tab per restaurant, the transfers.
    Private Sub LoadTransfers(f As frmTransfers, sFile As String, bWeb As Boolean)
        AddCompanies()
        f.Show()
        ' 5000 is the account that balances every restaurant line in the expected tabs.
        f.txtTargetAcombaNumber.Text = "5000"
        f.rbWebFile.Checked = bWeb
        f.txtFile.Text = sFile
        ' Both steps are private, so they are reached by reflection. Invoke wraps any exception
        ' they throw in a TargetInvocationException.
        GetType(frmTransfers).GetMethod("LoadSheetForTransfers", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
        ' The tabs are added before MakeTransfers, whose lines TabLines later reads from the grids
        ' in them.
        Assert.True(AddMyRestaurantTabs(f.TabControl1))
        ' The timer presses OK on any dialog MakeTransfers opens, and it is disposed right after
        ' so it answers nothing later.
        Using t As Timer = Answering(DialogResult.OK)
            GetType(frmTransfers).GetMethod("MakeTransfers", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
        End Using
    End Sub

    Private Shared Function TabLines(f As frmTransfers, sTab As String) As String
        ' The tab is matched on its exact text, and Single throws if none or several match. The
        ' page's first control is taken as its grid.
        Dim g As DataGridView = f.TabControl1.TabPages.Cast(Of TabPage).Single(Function(p) p.Text = sTab).Controls(0)
        ' Rows are joined with ";" and cells with "|", skipping the new-row placeholder. Empty
        ' cells leave empty fields, as in "5000|||25.50".
        Return String.Join(";", g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))))
    End Function

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub TransfersGiveEachRestaurantItsLines(bWeb As Boolean)
        Using f As New frmTransfers
            ' Both sources must yield exactly the same lines.
            LoadTransfers(f, If(bWeb, MakeWebPage(), MakeXlsx()), bWeb)
            ' The first sheet is read, not Notes; the first row's sender, none of the companies, is
            ' skipped and the others are booked.
            Assert.Equal(5, f.dgTransfers.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            ' Main St credits Elm Rd (1103) 25.50 and Oak Ave (1102) 110.00, which is T1 + T4
            ' combined. Each is balanced by a 5000 line in the other amount column, followed by
            ' the 40.00 received from Oak Ave. Amounts show two decimals, so 25.5 reads 25.50.
            Assert.Equal("1103|To: Elm Rd|25.50|;1102|To: Oak Ave|110.00|;5000|||25.50;5000|||110.00;1102|From: 2404 - Oak Ave||40.00;5000||40.00|", TabLines(f, "2403 - Main St"))
            ' Oak Ave mirrors Main St: it sends 40.00 and receives the combined 110.00.
            Assert.Equal("1101|To: Main St|40.00|;5000|||40.00;1101|From: 2403 - Main St||110.00;5000||110.00|", TabLines(f, "2404 - Oak Ave"))
            ' Elm Rd only receives, so its tab has a single From line and its 5000 balance.
            Assert.Equal("1101|From: 2403 - Main St||25.50;5000||25.50|", TabLines(f, "2405 - Elm Rd"))
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesEachRestaurantsJournal()
        Using f As New frmTransfers
            LoadTransfers(f, MakeXlsx(), False)
            ' A restaurant with no lines keeps its earlier journal.
            File.WriteAllText(Path.Combine(msDir, "2406", "Journal.001"), "earlier")
            ' End Using disposes the form right after the export, before any journal file is read.
            f.cmdExport.PerformClick()
        End Using
        Assert.Equal("earlier", File.ReadAllText(Path.Combine(msDir, "2406", "Journal.001")))
        ' Elm Rd's journal has three header lines, then one X line per tab line. Each X line holds
        ' the account padded to 8 characters, the text padded to 30, then two 9-wide amount
        ' columns. The 1101 line's 25.50 sits in the second column and the 5000 line's 25.50 in
        ' the first.
        Assert.Equal({"Transfers", "LGL7", "E" & Format(Now, "yyMMdd") & "Transfers",
                      "X   1101" & "From: 2403 - Main St".PadRight(30) & Space(9) & "25.50".PadLeft(9),
                      "X   5000" & Space(30) & "25.50".PadLeft(9) & Space(9)}, File.ReadAllLines(Path.Combine(msDir, "2405", "Journal.001")))
        ' These counts equal the number of lines in each restaurant's tab: 6 for Main St and 4 for
        ' Oak Ave.
        Assert.Equal(6, File.ReadAllLines(Path.Combine(msDir, "2403", "Journal.001")).Count(Function(s) s.StartsWith("X")))
        Assert.Equal(4, File.ReadAllLines(Path.Combine(msDir, "2404", "Journal.001")).Count(Function(s) s.StartsWith("X")))
    End Sub

    <Fact>
    Public Sub LabourEditorCountsHoursAndRefusesAnEmptyField()
        ' The runner shadow-copies GarneRen; the build put Data\AcombaAccounts.xml beside the original.
        gsAcombaAccountsXmlPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "AcombaAccounts.xml")
        ' The editor is the default instance, the one the timer watches until it becomes visible.
        Dim ed As frmLabourAdjustmentsEditor = GarneRen.My.MyProject.Forms.frmLabourAdjustmentsEditor
        Dim sHours As String = "", bRefused As Boolean = False
        Using f As New frmLabourAdjustments, t As New Timer With {.Interval = 200}
            ' The timer polls for the editor because cmdNew's click does not return while it is
            ' shown, which is why the values the tick stores can be asserted afterwards.
            AddHandler t.Tick, Sub()
                                   If Not ed.Visible Then Return
                                   ' Stopping first keeps the tick from running again during the
                                   ' nested message loops the saves may start.
                                   t.Stop()
                                   ed.cboChargeTo.SelectedIndex = 0
                                   ed.cboFrom.SelectedIndex = 1
                                   ed.dpFrom.Value = #2024-01-05 09:00#
                                   ' 09:00 to 10:30 is 1.5 hours, which the editor is expected to
                                   ' show as "1.50".
                                   ed.dpTo.Value = #2024-01-05 10:30#
                                   sHours = ed.txtHours.Text
                                   ed.txtCost.Text = "30.00"
                                   ' This save is made with the employee still empty. The editor
                                   ' must stay open and tint the employee box light pink.
                                   ed.cmdSave.PerformClick()
                                   bRefused = ed.Visible AndAlso ed.cboEmployee.BackColor = Color.LightPink
                                   ' With a name entered, the second save is expected to close the
                                   ' editor and add the row.
                                   ed.cboEmployee.Text = "Ann"
                                   ed.cmdSave.PerformClick()
                               End Sub
            f.Show()
            t.Start()
            f.cmdNew.PerformClick()
            Assert.Equal("1.50", sHours)
            Assert.True(bRefused)
            ' The single row holds both combo choices, the employee, hours, cost and both times.
            Assert.Equal({"Main St", "Oak Ave", "Ann", "1.50", "30.00", "2024-01-05 09:00:00", "2024-01-05 10:30:00"},
                         f.ListView1.Items.Cast(Of ListViewItem).Single.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ChangeDateForActiveListMovesEachLineKeepingItsTimes()
        ' One handler answers two dialogs in turn: it picks "change date" on the choice dialog,
        ' then 2024-02-20 on the date picker.
        Using f As New frmLabourAdjustments, t As Timer = OnDialog(Sub(d)
                                                                        If TypeOf d Is frmLabourAdjustmentsChoice Then
                                                                            CType(d, frmLabourAdjustmentsChoice).rbChangeDate.Checked = True
                                                                            CType(d, frmLabourAdjustmentsChoice).cmdConfirm.PerformClick()
                                                                        ElseIf TypeOf d Is frmPickDate Then
                                                                            CType(d, frmPickDate).MonthCalendar1.SetDate(#2024-02-20#)
                                                                            CType(d, frmPickDate).cmdOk.PerformClick()
                                                                        End If
                                                                    End Sub)
            f.Show()
            ' The two lines start on different days, so the test shows each one moves to the
            ' picked date.
            f.ListView1.Items.Add(New ListViewItem({"Main St", "Oak Ave", "Ann", "1.50", "30.00", "2024-01-05 09:00:00", "2024-01-05 10:30:00"}))
            f.ListView1.Items.Add(New ListViewItem({"Oak Ave", "Main St", "Bob", "2.00", "40.00", "2024-01-06 13:00:00", "2024-01-06 15:00:00"}))
            f.cmdDate.PerformClick()
            Assert.Equal("2024-02-20", f.cmdDate.Text)
            ' Only the date part changes; for example, 09:00–10:30 on 2024-01-05 becomes
            ' 09:00–10:30 on 2024-02-20.
            Assert.Equal({"2024-02-20 09:00:00|2024-02-20 10:30:00", "2024-02-20 13:00:00|2024-02-20 15:00:00"},
                         f.ListView1.Items.Cast(Of ListViewItem).Select(Function(li) li.SubItems(5).Text & "|" & li.SubItems(6).Text))
        End Using
    End Sub
End Class
