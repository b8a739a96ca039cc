Imports System.IO
Imports System.Text

Public Module modGeneral
    Private msModuleName As String = "modGeneral"
    ''' <summary>
    ''' The program's settings and the security values each live in an INI file beside the
    ''' executable. Deleting the security file unregisters the site.
    ''' </summary>
    Public gsIniFile As String = Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName & ".ini")
    Public gsSecurityFile As String = Path.Combine(My.Application.Info.DirectoryPath, "Security.ini")

    Public Enum ColName_AcombaCompany
        AccountNumber
        CompanyName
        ExportPath
        ID
        Identifier
        ImportPath
    End Enum

    Public Function ReadIni(ByVal sSection As String, ByVal sKey As String, ByVal oDefault As Object) As Object
        Return ReadFromIniFile(gsIniFile, sSection, sKey, oDefault)
    End Function

    Public Function writeIni(ByVal sSection As String, ByVal sKey As String, ByVal oValue As Object) As Boolean
        Return WriteToIniFile(gsIniFile, sSection, sKey, oValue)
    End Function

    Public Function ReadFromMyINI(ByVal sSection As String, ByVal sKey As String, ByVal oDefault As Object) As Object
        Return ReadFromIniFile(gsSecurityFile, sSection, sKey, oDefault)
    End Function

    Public Function WriteToMyINI(ByVal sSection As String, ByVal sKey As String, ByVal oValue As Object) As Boolean
        Return WriteToIniFile(gsSecurityFile, sSection, sKey, oValue)
    End Function

    ''' <summary>
    ''' The index of the key's line in its section (-1 when absent); iSectionLine gets the section's
    ''' header line (-1 when absent).
    ''' </summary>
    Private Function KeyLineIndex(ByVal aLines As List(Of String), ByVal sSection As String, ByVal sKey As String, ByRef iSectionLine As Integer) As Integer
        iSectionLine = -1
        Dim sCurrentSection As String = Nothing
        For i As Integer = 0 To aLines.Count - 1
            Dim s As String = aLines(i).Trim
            If s.StartsWith("[") And s.EndsWith("]") Then
                sCurrentSection = s.Substring(1, s.Length - 2)
                If iSectionLine < 0 AndAlso String.Equals(sCurrentSection, sSection, StringComparison.OrdinalIgnoreCase) Then iSectionLine = i
            ElseIf String.Equals(sCurrentSection, sSection, StringComparison.OrdinalIgnoreCase) AndAlso s.Contains("=") AndAlso
                String.Equals(s.Substring(0, s.IndexOf("=")).Trim, sKey, StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Function IniLines(ByVal sFile As String) As List(Of String)
        Return New List(Of String)(If(File.Exists(sFile), File.ReadAllLines(sFile), New String() {}))
    End Function

    ''' <summary>
    ''' A missing file, section or key gives the default unchanged; a stored value comes back as
    ''' text, which the caller's variable converts to its own type.
    ''' </summary>
    Private Function ReadFromIniFile(ByVal sFile As String, ByVal sSection As String, ByVal sKey As String, ByVal oDefault As Object) As Object
        Dim zzRet As Object = oDefault
        Try
            Dim aLines As List(Of String) = IniLines(sFile)
            Dim iLine As Integer = KeyLineIndex(aLines, sSection, sKey, 0)
            If iLine >= 0 Then zzRet = aLines(iLine).Substring(aLines(iLine).IndexOf("=") + 1).Trim
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ReadFromIniFile", ex.Message, Erl)
        End Try
        Return zzRet
    End Function

    ''' <summary>
    ''' Replaces the key's line in its section, or adds the key (and the section) when absent. An
    ''' enum is stored as its number so that it reads back into its own type.
    ''' </summary>
    Private Function WriteToIniFile(ByVal sFile As String, ByVal sSection As String, ByVal sKey As String, ByVal oValue As Object) As Boolean
        Dim zzRet As Boolean = False
        Try
            Dim sLine As String = sKey & "=" & If(TypeOf oValue Is [Enum], Convert.ToInt64(oValue).ToString, CStr(oValue))
            Dim aLines As List(Of String) = IniLines(sFile)
            Dim iSectionLine As Integer
            Dim iLine As Integer = KeyLineIndex(aLines, sSection, sKey, iSectionLine)
            If iLine >= 0 Then
                aLines(iLine) = sLine
            ElseIf iSectionLine >= 0 Then
                aLines.Insert(iSectionLine + 1, sLine)
            Else
                aLines.Add("[" & sSection & "]")
                aLines.Add(sLine)
            End If
            File.WriteAllLines(sFile, aLines.ToArray)
            zzRet = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "WriteToIniFile", ex.Message, Erl)
        End Try
        Return zzRet
    End Function

    ''' <summary>
    ''' Waits the given number of seconds while the message loop keeps running, so pages load and
    ''' timers tick in the meantime.
    ''' </summary>
    Public Sub Wait(ByVal dSeconds As Double)
        Try
            Dim dUntil As Date = Now.AddSeconds(dSeconds)
            Do While Now < dUntil
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "Wait", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the open-file dialog filtered on sPattern, starting from sLastFile's folder (or the
    ''' current file's). True, with sFile set, when the user picks a file.
    ''' </summary>
    Public Function BrowseMeAFile(ByRef MyDialog As OpenFileDialog, ByRef sFile As String, ByVal sPattern As String, ByVal sLastFile As String) As Boolean
        Dim zzRet As Boolean = False
        Try
            Dim sStart As String = IIf(sLastFile <> "", sLastFile, sFile)
            MyDialog.Filter = sPattern & "|" & sPattern
            If sStart <> "" AndAlso Directory.Exists(Path.GetDirectoryName(sStart)) Then
                MyDialog.InitialDirectory = Path.GetDirectoryName(sStart)
                MyDialog.FileName = Path.GetFileName(sStart)
            End If
            If MyDialog.ShowDialog = DialogResult.OK Then
                sFile = MyDialog.FileName
                zzRet = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BrowseMeAFile", ex.Message, Erl)
        End Try
        Return zzRet
    End Function

    ''' <summary>
    ''' Shows the folder dialog starting at sPath; sPath gets the chosen folder on OK.
    ''' </summary>
    Public Function BrowseMyFolder(ByRef MyDialog As FolderBrowserDialog, ByRef sPath As String) As Boolean
        Dim zzRet As Boolean = False
        Try
            If Directory.Exists(sPath) Then MyDialog.SelectedPath = sPath
            If MyDialog.ShowDialog = DialogResult.OK Then
                sPath = MyDialog.SelectedPath
                zzRet = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "BrowseMyFolder", ex.Message, Erl)
        End Try
        Return zzRet
    End Function

    ''' <summary>
    ''' The row of a workbook's table list (ACE sorts it by name and lists named ranges too) that
    ''' holds the workbook's first sheet, the first one xl/workbook.xml lists.
    ''' </summary>
    Public Function FirstSheetRow(ByVal sWorkbook As String, ByVal dtTables As DataTable) As Integer
        Dim iRow As Integer = 0
        Using oZip As Compression.ZipArchive = Compression.ZipFile.OpenRead(sWorkbook)
            Dim sFirstSheet As String = XDocument.Load(oZip.GetEntry("xl/workbook.xml").Open()).Descendants.First(Function(x) x.Name.LocalName = "sheet").@name & "$"
            For i As Integer = 0 To dtTables.Rows.Count - 1
                If dtTables.Rows(i)(2).ToString.Trim("'"c) = sFirstSheet Then iRow = i
            Next
        End Using
        Return iRow
    End Function

    ''' <summary>
    ''' Writes sText to sPath, replacing the file when bOverwrite is set and appending otherwise.
    ''' The text is written in the Windows ANSI code page (one byte a character, so Acomba's fixed
    ''' columns hold); with "Export all files in ASCII" the accents are dropped and it is plain ASCII.
    ''' </summary>
    Public Function TextToFile(ByVal sText As String, ByVal sPath As String, ByVal bOverwrite As Boolean) As Boolean
        Dim zzRet As Boolean = False
        Try
            Dim oEncoding As Encoding = Encoding.GetEncoding(1252)
            If gbExportInASCII Then
                sText = RemoveAccents(sText)
                oEncoding = Encoding.ASCII
            End If
            If bOverwrite Then
                File.WriteAllText(sPath, sText, oEncoding)
            Else
                File.AppendAllText(sPath, sText, oEncoding)
            End If
            zzRet = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TextToFile", ex.Message, Erl)
        End Try
        Return zzRet
    End Function

    Public Function WritetextToFile(ByVal sText As String, ByVal sPath As String) As Boolean
        Return TextToFile(sText, sPath, True)
    End Function

    Public Function DoubleQuoteMyPath(ByVal sPath As String) As String
        Return Chr(34) & sPath & Chr(34)
    End Function

    ''' <summary>
    ''' The machine's IPv4 addresses, separated by ", " (loopback left out).
    ''' </summary>
    Public Function GetIPv4Addresses() As String
        Dim zzRet As String = ""
        Try
            zzRet = String.Join(", ", Net.Dns.GetHostAddresses(Net.Dns.GetHostName()).Where(Function(a) a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork AndAlso Not Net.IPAddress.IsLoopback(a)))
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetIPv4Addresses", ex.Message, Erl)
        End Try
        Return zzRet
    End Function
End Module
