Imports System.IO
Imports System.IO.Compression

' What several test classes share: answering the program's modal dialogs, and writing a workbook.
Public Module TestSupport

    ' Acts on the topmost modal dialog (MsgBox, ShowDialog) from a timer of the UI loop, until disposed.
    Public Function OnDialog(fAct As Action(Of Form)) As Timer
        ' A WinForms timer ticks on the UI thread, so it keeps firing inside a modal dialog's own
        ' message loop. That lets a test answer a dialog opened by a call it is still waiting on.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' LastOrDefault picks the most recently opened modal form. When
                               ' none is open the tick does nothing, so the timer can be started
                               ' before any dialog appears.
                               Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(o) o.Modal)
                               If f IsNot Nothing Then fAct(f)
                           End Sub
        ' The caller owns the timer and must dispose it; until then it acts on every later modal
        ' dialog as well.
        t.Start()
        Return t
    End Function

    Public Function Answering(eAnswer As DialogResult) As Timer
        ' Setting DialogResult on a form shown with ShowDialog closes it, and ShowDialog returns
        ' that value.
        Return OnDialog(Sub(f) f.DialogResult = eAnswer)
    End Function

    ' A one-sheet .xlsx (an .xlsx is a zip of XML parts); numbers below the header row are numeric cells.
    ' sSecondSheet adds a sheet after it whose one cell is "Second".
    Public Function WriteWorkbook(sFile As String, sSheet As String, aRows As String()(), Optional sSecondSheet As String = Nothing) As String
        ' M is the common namespace root. R is the relationships namespace, used both in
        ' relationship types and for the r: prefix on sheets.
        Const M As String = "http://schemas.openxmlformats.org/", R As String = M & "officeDocument/2006/relationships"
        ' Both worksheet parts and both workbook relationships are always written. Only the sheets
        ' list in workbook.xml decides whether the second sheet exists. Rows are numbered i + 1
        ' from 1. Row index 0 is always inline text, so a numeric header would stay text, while
        ' "25.5" lower down becomes a value cell.
        Dim oParts As New Dictionary(Of String, String) From {
            {"[Content_Types].xml", "<Types xmlns=""" & M & "package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/></Types>"},
            {"_rels/.rels", "<Relationships xmlns=""" & M & "package/2006/relationships""><Relationship Id=""r1"" Type=""" & R & "/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
            {"xl/workbook.xml", "<workbook xmlns=""" & M & "spreadsheetml/2006/main"" xmlns:r=""" & R & """><sheets><sheet name=""" & sSheet & """ sheetId=""1"" r:id=""r1""/>" &
                If(sSecondSheet Is Nothing, "", "<sheet name=""" & sSecondSheet & """ sheetId=""2"" r:id=""r2""/>") & "</sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<Relationships xmlns=""" & M & "package/2006/relationships""><Relationship Id=""r1"" Type=""" & R & "/worksheet"" Target=""worksheets/sheet1.xml""/>" &
                "<Relationship Id=""r2"" Type=""" & R & "/worksheet"" Target=""worksheets/sheet2.xml""/></Relationships>"},
            {"xl/worksheets/sheet2.xml", "<worksheet xmlns=""" & M & "spreadsheetml/2006/main""><sheetData><row r=""1""><c t=""inlineStr""><is><t>Second</t></is></c></row></sheetData></worksheet>"},
            {"xl/worksheets/sheet1.xml", "<worksheet xmlns=""" & M & "spreadsheetml/2006/main""><sheetData>" & String.Concat(aRows.Select(Function(aRow, i) "<row r=""" & (i + 1) & """>" &
                String.Concat(aRow.Select(Function(s) If(i > 0 AndAlso IsNumeric(s), "<c><v>" & s & "</v></c>", "<c t=""inlineStr""><is><t>" & s & "</t></is></c>"))) & "</row>")) & "</sheetData></worksheet>"}}
        ' File.Create replaces any existing file. The zip is only complete once the archive is
        ' disposed at End Using.
        Using z As New ZipArchive(File.Create(sFile), ZipArchiveMode.Create)
            For Each p In oParts
                ' Each entry's writer is disposed before the next CreateEntry, because in Create
                ' mode only one entry may be open at a time.
                Using w As New StreamWriter(z.CreateEntry(p.Key).Open())
                    w.Write(p.Value)
                End Using
            Next
        End Using
        ' Returning the path lets a caller build the file and pass it on in one expression.
        Return sFile
    End Function
End Module
