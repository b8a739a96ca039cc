Imports System.Collections.Specialized
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Text


''' <summary>
''' Sends SQL text and JSON to a remote HTTP service and turns the replies into strings or
''' DataTables. Most request methods read the module-level settings below. Before they send, they
''' push the protocol onto the process-wide ServicePointManager and, when flagged, install
''' ValidateRemoteCertificate as the certificate callback. EstablishProperProtocol can probe the
''' check endpoint to pick a TLS version, so it has to run before other calls for its choice to take
''' effect. Table data travels as text, with "^%^%" between columns and "^^%^" between rows, while
''' JSON goes through a hand-rolled splitter. Exceptions are logged through WriteToErrorLog and
''' swallowed, so callers see an empty string or an empty table when something fails.
''' </summary>
Module modREST
    Private msModuleName As String = "modREST"

    ''' <summary>
    ''' With the default True, EstablishProperProtocol skips all probing and leaves the three
    ''' settings below as they are.
    ''' </summary>
    Public gbWebServiceOverWriteSecurity As Boolean = True ''Set to True to override the Security Protocol and Certificate check.

    'Modify These values as needed
    Public gsWebService As String = "sugarcrm.zaldatia.com"
    ''' <summary>
    ''' Picks "https" or "http" only for URLs built from gsWebService. gsWebServicePath carries its
    ''' own scheme, so for methods using that path this flag only decides whether the protocol and
    ''' callback are set.
    ''' </summary>
    Public gbWebServiceSecure As Boolean = True
    ''' <summary>
    ''' When True, request methods install ValidateRemoteCertificate, which still accepts a
    ''' certificate only when it has no policy errors.
    ''' </summary>
    Public gbCertificateAcceptAny As Boolean = False
    ''' <summary>
    ''' Assigned to ServicePointManager.SecurityProtocol before each secure request;
    ''' EstablishProperProtocol may lower it to Tls11 or Tls.
    ''' </summary>
    Public goSecurityProtocolType As SecurityProtocolType = SecurityProtocolType.Tls12

    ''' <summary>
    ''' Base for RESTCheck_in, RESTInsert, RESTUpdate and RESTUpdateFromQuery. Endpoint file names
    ''' are appended directly, so this must end with a slash.
    ''' </summary>
    Public gsWebServicePath As String = "https://sugarcrm.zaldatia.com/evbevio/rest/"

#Region "HTTP REST TYPES"

    ''' <summary>
    ''' MethodName turns each member into the verb text that RESTRequest puts on the request.
    ''' </summary>
    Public Enum Method_enum

        'POST Creates a new resource.
        'GET  Retrieves a resource.
        'PUT  Creates a new resource or updates an existing resource.
        'PATCH Partially updates an existing resource.
        'DELETE Removes resources.
        'HEAD Same as GET but returns status and header, without the response body
        'OPTION Returns the HTTP methods supported.

        GET_en
        POST_en
        PUT_e
        PATCH_e
        DELETE_e
        HEAD_e
        OPTION_e

    End Enum

    ''' <summary>
    ''' ModuleFileName maps each member to an endpoint file; Version is the only member.
    ''' </summary>
    Public Enum RestModule_enum

        Version ' = Name of module

    End Enum

#End Region 'HTTP REST TYPES


    ''' <summary>
    ''' Probes the check endpoint with the protocol and flags passed in, not the module globals, and
    ''' returns True only when the body is exactly "2". Any exception is logged and gives False.
    ''' </summary>
    Public Function RESTCheck2(oSecurityProtocolType As SecurityProtocolType, UseSecure As Boolean, AcceptAnyCert As Boolean) As Boolean
        Dim bRetVal As Boolean = False
        Try
            Dim sRESTURL As String = "http" & IIf(UseSecure = True, "s", "") & "://" & gsWebService & "/sugarcrm/rest/check.php"

            Using oRESTClient As WebClient = New WebClient()
                If UseSecure = True Then
                    ' ServicePointManager settings are static, so this protocol stays in force for
                    ' every later request in the process, even after a failed probe.
                    System.Net.ServicePointManager.SecurityProtocol = oSecurityProtocolType
                    If AcceptAnyCert = True Then
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
                    End If
                End If
                Dim htmlCode As String = oRESTClient.DownloadString(sRESTURL)
                ' Exact comparison: a reply such as "2" followed by a newline counts as a failure.
                If htmlCode = "2" Then
                    bRetVal = True
                End If
            End Using
        Catch ex As Exception
            WriteToErrorLog("modREST", "RESTCheck", ex.Message, 0)
        End Try
        Return bRetVal
    End Function

    ''' <summary>
    ''' Tries Tls12, then Tls11, then Tls, and stops at the first that passes RESTCheck2, writing
    ''' the chosen settings into the globals. Its result is always True whatever happened, so
    ''' callers learn the outcome only from goSecurityProtocolType and the flags.
    ''' </summary>
    Public Function EstablishProperProtocol()
        Try
            If gbWebServiceOverWriteSecurity = False Then
                If RESTCheck2(SecurityProtocolType.Tls12, True, False) Then
                    gbWebServiceSecure = True : gbCertificateAcceptAny = False
                    goSecurityProtocolType = SecurityProtocolType.Tls12
                    ' Exit Try skips the remaining weaker probes once one succeeds.
                    Exit Try
                End If

                If RESTCheck2(SecurityProtocolType.Tls11, True, False) Then
                    gbWebServiceSecure = True : gbCertificateAcceptAny = False
                    goSecurityProtocolType = SecurityProtocolType.Tls11
                    Exit Try
                End If

                If RESTCheck2(SecurityProtocolType.Tls, True, False) Then
                    gbWebServiceSecure = True : gbCertificateAcceptAny = False
                    goSecurityProtocolType = SecurityProtocolType.Tls
                    Exit Try
                End If
                ' Only TLS with a valid certificate is tried. When no check passes, the settings stay
                ' as they were: there is no fall back to SSL 3.0, to any certificate or to plain HTTP.
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "EstablishProperProtocol", ex.Message, Erl)
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns "" for any member without a Case.
    ''' </summary>
    Private Function ModuleFileName(MyModule As RestModule_enum) As String
        Dim sRetStr = ""
        Try

            Select Case MyModule

                Case RestModule_enum.Version : sRetStr = "get.php" ' = Name of module

            End Select
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SqlStatementForMyModule", ex.Message, 0)
        End Try
        Return sRetStr
    End Function

    ''' <summary>
    ''' Flattens the rows into one string. For two rows ("a","b") and ("c","d") it gives
    ''' "a^%^%b^^%^c^%^%d". Column names are not written, while TextToDataTable reads its first
    ''' segment as headers. A table with no rows gives "". Rows with no columns make the Substring
    ''' length negative, which throws; the error is logged and "" is returned.
    ''' </summary>
    Public Function DataTableToText(ByRef dt As DataTable) As String
        Dim sRetStr = ""
        Try

            If dt.Rows.Count > 0 Then
                Dim sRow = ""
                For iRow As Integer = 0 To dt.Rows.Count - 1
                    ' Each row starts from the text built so far, so sRow accumulates all earlier
                    ' rows.
                    Dim sCol = sRow
                    For iCol = 0 To dt.Columns.Count - 1
                        sCol = sCol & dt.Rows(iRow).Item(iCol).ToString & "^%^%"
                    Next
                    ' Removes the trailing four-character column separator.
                    sCol = sCol.Substring(0, Len(sCol) - 4)
                    sRow = sCol & "^^%^"
                Next
                ' Removes the final four-character row separator.
                sRow = sRow.Substring(0, Len(sRow) - 4)
                sRetStr = sRow
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DataTableToText", ex.Message, 0)
        End Try
        Return sRetStr
    End Function


    ''' <summary>
    '''     This function uses the REST API to download a datatable of the SQL DATA
    ''' </summary>
    ''' <returns>A datatable containing the data returned by the SQL</returns>
    ''' <remarks></remarks>
    Public Function RESTBigGet(sSQL As String) As DataTable
        ' Stays "" if the request fails. The table declared next stays empty in that case too.
        Dim sTextData = ""
        Dim Results As DataTable = New DataTable()
        Try
            ' Uses gsWebService and the secure flag, so http and https both depend on
            ' gbWebServiceSecure here.
            Dim sRESTURL As String = "http" & IIf(gbWebServiceSecure = True, "s", "") & "://" & gsWebService & "/sugarcrm/rest/bigget.php"

            Using oRESTClient As WebClient = New WebClient()
                If gbWebServiceSecure = True Then
                    System.Net.ServicePointManager.SecurityProtocol = goSecurityProtocolType
                    If gbCertificateAcceptAny = True Then
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
                    End If
                End If

                Dim parameters As NameValueCollection = New NameValueCollection
                parameters.Add("sSelect", sSQL)

                ' UploadValues posts the SQL as a form-encoded field named "sSelect", the same
                ' field name every SQL endpoint in this module uses.
                Dim response As Byte() = oRESTClient.UploadValues(sRESTURL, "POST", parameters)
                sTextData = (New UTF8Encoding).GetString(response)

                ' The reply must be in the "^%^%"/"^^%^" format with a header row first, because
                ' TextToDataTable reads it that way.
                Results = TextToDataTable(sTextData)

            End Using
        Catch ex As Exception
            WriteToErrorLog("modREST", "RESTGet", ex.Message, 0)
        End Try
        Return Results
    End Function


    ''' <summary>
    ''' Returns True only when sslPolicyErrors is SslPolicyErrors.None, and False when it is
    ''' Nothing. So even with gbCertificateAcceptAny set, a certificate with any policy error is
    ''' rejected.
    ''' </summary>
    Public Function ValidateRemoteCertificate(sender As Object, certificate As Object, chain As Object, sslPolicyErrors As Object, Optional Object1 As Object = Nothing, Optional Object2 As Object = Nothing, Optional Object3 As Object = Nothing, Optional Object4 As Object = Nothing, Optional Object5 As Object = Nothing, Optional Object6 As Object = Nothing) As Boolean
        If sslPolicyErrors Is Nothing Then Return False
        Return DirectCast(sslPolicyErrors, SslPolicyErrors) = System.Net.Security.SslPolicyErrors.None
    End Function


    Dim BigGetSQL As String
    Dim BigGetDataTable As DataTable = New DataTable()

    ''' <summary>
    ''' SystemDefault and -2 act as "not given" markers, and those values are replaced by the module
    ''' globals. The two Integer flags count as true when nonzero. When the reply is not "2" or an
    ''' exception occurs, the method decrements the shared iCheck and calls itself with no
    ''' arguments, so retries use the module globals rather than the caller's values.
    ''' </summary>
    Public Function RESTCheck(Optional oSecurityProtocolType As SecurityProtocolType = SecurityProtocolType.SystemDefault, Optional UseSecure As Integer = -2, Optional AcceptAnyCert As Integer = -2) As Boolean
        Dim bRetVal As Boolean = False

        Try
10:
            If oSecurityProtocolType = SecurityProtocolType.SystemDefault Then
                oSecurityProtocolType = goSecurityProtocolType
            End If
20:
            If UseSecure = -2 Then
                ' CInt(CBool(True)) is -1 and False is 0; later code only tests against 0.
                UseSecure = CInt(CBool(gbWebServiceSecure))
            End If
            If AcceptAnyCert = -2 Then
                AcceptAnyCert = CInt(CBool(gbCertificateAcceptAny))
            End If
            Dim sRESTURL As String = "http" & IIf(UseSecure <> 0, "s", "") & "://" & gsWebService & "/sugarcrm/rest/check.php"

            Using oRESTClient As WebClient = New WebClient()
                If UseSecure <> 0 Then
                    System.Net.ServicePointManager.SecurityProtocol = oSecurityProtocolType
                    If AcceptAnyCert <> 0 Then
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
                    End If
                End If
                Dim htmlCode As String = oRESTClient.DownloadString(sRESTURL)
                If htmlCode = "2" Then
                    ' A success resets the budget to 5, not the initial 10. Each later failure
                    ' chain therefore makes at most 5 requests: the counter goes 4, 3, 2, 1, 0,
                    ' and the fifth call stops.
                    iCheck = 5
                    bRetVal = True
                Else
                    iCheck -= 1
                    ' Leaving here returns the default False.
                    If iCheck <= 0 Then Exit Function

                    RESTCheck()
                End If

            End Using
        Catch ex As Exception
            iCheck -= 1
            ' The exception path draws on the same counter as a bad reply, so mixed failures share
            ' one budget.
            If iCheck <= 0 Then Exit Function

            bRetVal = RESTCheck()

            ' Logging happens after the nested retry returns, so errors from deeper retries are
            ' written before the outer one.
            WriteToErrorLog("modREST", "RESTCheck", ex.Message, 0)
        End Try
        Return bRetVal
    End Function

    ''' <summary>
    ''' Holds the result of RESTCheck_in, which is a Sub and returns nothing.
    ''' </summary>
    Dim RESTCheckBoolean As Boolean
    ''' <summary>
    ''' Retry budget shared by RESTCheck and RESTCheck_in. Being module-level, it carries over
    ''' between separate calls and is not reset until a check succeeds.
    ''' </summary>
    Dim iCheck As Integer = 10

    ''' <summary>
    ''' Same check as RESTCheck, but it uses gsWebServicePath and writes its result to
    ''' RESTCheckBoolean. Its retries call RESTCheck, which builds its URL from gsWebService
    ''' instead.
    ''' </summary>
    Private Sub RESTCheck_in()
        RESTCheckBoolean = False

        Try

            Dim sRESTURL As String = gsWebServicePath + "check.php"

            Using oRESTClient As WebClient = New WebClient()
                ' The Boolean flag is compared with 0; True converts to -1, so the test matches
                ' the flag's value.
                If gbWebServiceSecure <> 0 Then
                    System.Net.ServicePointManager.SecurityProtocol = goSecurityProtocolType
                    If gbCertificateAcceptAny <> 0 Then
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
                    End If
                End If
                Dim htmlCode As String = oRESTClient.DownloadString(sRESTURL)
                If htmlCode = "2" Then
                    iCheck = 5
                    RESTCheckBoolean = True
                Else
                    iCheck -= 1
                    If iCheck = 0 Then Exit Sub

                    RESTCheck()
                End If

            End Using
        Catch ex As Exception
            iCheck -= 1
            If iCheck <= 0 Then Exit Sub

            RESTCheckBoolean = RESTCheck()

            WriteToErrorLog(msModuleName, "RESTCheck_in", ex.Message, 0)
        End Try
    End Sub


    ''' <summary>
    '''    This function uses the REST API to INSERT data
    ''' </summary>
    ''' <returns>The text returned by the service</returns>
    ''' <remarks></remarks>
    Public Function RESTInsert(sTableName As String, NamesAndValues As NameValueCollection) As String

        Dim sReturnString = ""

        Try

            ' Posts to insert.php under gsWebServicePath and returns the service's reply text
            ' unchanged.
            Dim sRESTURL As String = gsWebServicePath + "insert.php"

            Using oRESTClient As WebClient = New WebClient()
                If gbWebServiceSecure <> 0 Then
                    System.Net.ServicePointManager.SecurityProtocol = goSecurityProtocolType
                    If gbCertificateAcceptAny <> 0 Then
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
                    End If
                End If

                Dim sqlNames = ""
                Dim sqlValues = ""
                ' Names are quoted as identifiers and values as strings, with their backslashes and
                ' quotes escaped, so the text is stored as given.
                For Each key In NamesAndValues.Keys
                    ' Example: keys Name and Qty with values O'Brien and 3 give names "`Name`,
                    ' `Qty`" and values "'O''Brien', '3'" after trimming. A key added twice
                    ' appears once, and Item returns its values joined by commas. A value of
                    ' Nothing makes ToString throw, which is logged, and "" is returned.
                    sqlNames = sqlNames & "`" & key.Replace("`", "``") & "`, "
                    sqlValues = sqlValues & "'" & NamesAndValues.Item(key).ToString.Replace("\", "\\").Replace("'", "''") & "', "
                Next
                ' Trims the trailing ", ". An empty collection makes the length -2, which throws,
                ' so nothing is sent and "" is returned.
                sqlNames = sqlNames.Substring(0, Len(sqlNames) - 2)
                sqlValues = sqlValues.Substring(0, Len(sqlValues) - 2)


                Dim sSQL = ""
                ' sTableName goes into the statement as given, without quoting, so the caller must
                ' pass a valid table name.
                sSQL = sSQL & " INSERT INTO " & sTableName & " "
                sSQL = sSQL & " (" & sqlNames & ")  "
                sSQL = sSQL & " VALUES (" & sqlValues & ") "


                Dim parameters As NameValueCollection = New NameValueCollection
                parameters.Add("sSelect", sSQL)

                Dim response As Byte() = oRESTClient.UploadValues(sRESTURL, "POST", parameters)

                sReturnString = (New UTF8Encoding).GetString(response)
            End Using
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "RESTInsert", ex.Message, 0)
        End Try

        Return sReturnString
    End Function

    ''' <summary>
    '''    This function uses the REST API to UPDATE data
    ''' </summary>
    ''' <returns>The text returned by the service</returns>
    ''' <remarks></remarks>
    Public Function RESTUpdate(sTableName As String, ID As Long, NamesAndValues As NameValueCollection) As String

        Dim sReturnString = ""

        Try

            ' Posts to update.php under gsWebServicePath.
            Dim sRESTURL As String = gsWebServicePath + "update.php"

            Using oRESTClient As WebClient = New WebClient()
                If gbWebServiceSecure <> 0 Then
                    System.Net.ServicePointManager.SecurityProtocol = goSecurityProtocolType
                    If gbCertificateAcceptAny <> 0 Then
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
                    End If
                End If

                Dim sqlAll = ""
                ' Quoted and escaped as in RESTInsert.
                For Each key In NamesAndValues.Keys
                    ' Builds pairs such as "`Qty` = '3', `Name` = 'x'", using the same quoting as
                    ' the insert.
                    sqlAll = sqlAll & "`" & key.Replace("`", "``") & "` = '" & NamesAndValues.Item(key).ToString.Replace("\", "\\").Replace("'", "''") & "', "
                Next
                ' An empty collection throws here, just as in RESTInsert, so no request is made.
                sqlAll = sqlAll.Substring(0, Len(sqlAll) - 2)


                Dim sSQL = ""
                sSQL = sSQL & " UPDATE " & sTableName & " SET "
                sSQL = sSQL & " " & sqlAll & " "
                ' The key column is always named ID. For ID 42 this appends " WHERE ID = 42".
                sSQL = sSQL & " WHERE ID = " & ID


                Dim parameters As NameValueCollection = New NameValueCollection
                parameters.Add("sSelect", sSQL)

                Dim response As Byte() = oRESTClient.UploadValues(sRESTURL, "POST", parameters)

                sReturnString = (New UTF8Encoding).GetString(response)
            End Using
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "RESTUpdate", ex.Message, 0)
        End Try

        Return sReturnString
    End Function

    ''' <summary>
    '''    This function uses the REST API to UPDATE data
    ''' </summary>
    ''' <returns>The text returned by the service</returns>
    ''' <remarks></remarks>
    Public Function RESTUpdateFromQuery(sQuery As String) As String

        Dim sReturnString = ""

        Try

            ' Sends the caller's statement unchanged to the same update endpoint, using the same
            ' "sSelect" field.
            Dim sRESTURL As String = gsWebServicePath + "update.php"

            Using oRESTClient As WebClient = New WebClient()
                If gbWebServiceSecure <> 0 Then
                    System.Net.ServicePointManager.SecurityProtocol = goSecurityProtocolType
                    If gbCertificateAcceptAny <> 0 Then
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
                    End If
                End If

                Dim parameters As NameValueCollection = New NameValueCollection
                parameters.Add("sSelect", sQuery)

                Dim response As Byte() = oRESTClient.UploadValues(sRESTURL, "POST", parameters)
                sReturnString = (New UTF8Encoding).GetString(response)

            End Using
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "RESTUpdateFromQuery", ex.Message, 0)
        End Try

        Return sReturnString
    End Function




    ''' <summary>
    ''' Splits on "^^%^" into rows, then splits each row on "^%^%". The first segment becomes the
    ''' column names, and the rest are added as rows in that column order. A duplicate name, or a
    ''' row with more fields than there are columns, throws; the table built so far is returned.
    ''' </summary>
    Private Function TextToDataTable(ByVal sText As String) As DataTable
        Dim dt As New DataTable
        Try
            Dim sRows = sText.Split(New String() {"^^%^"}, StringSplitOptions.None)

            If sRows.Length > 0 Then
                'Create titles in datatable
                For i As Integer = 0 To sRows.Length - 1
                    Dim sCols = sRows(i).Split(New String() {"^%^%"}, StringSplitOptions.None)

                    If i = 0 Then
                        For j As Integer = 0 To sCols.Length - 1
                            dt.Columns.Add(sCols(j))
                        Next

                    Else
                        Dim row As DataRow = dt.NewRow()
                        ' Adds the string array as the row's item values; a row with fewer fields
                        ' leaves its remaining columns at their defaults.
                        dt.Rows.Add(sCols)
                    End If
                Next
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TextToDataTable", ex.Message, Erl)
        End Try

        Return dt
    End Function



    ''' <summary>
    ''' Returns "" for any value without a Case. Each verb text is passed to the request exactly as
    ''' written here.
    ''' </summary>
    Public Function MethodName(MyMethod As Method_enum) As String
        Dim sRetStr = ""
        Try

            Select Case MyMethod

                Case Method_enum.DELETE_e : sRetStr = "DELETE"
                Case Method_enum.GET_en : sRetStr = "GET"
                Case Method_enum.HEAD_e : sRetStr = "HEAD"
                Case Method_enum.OPTION_e : sRetStr = "OPTION"
                Case Method_enum.PATCH_e : sRetStr = "PATCH"
                Case Method_enum.POST_en : sRetStr = "POST"
                Case Method_enum.PUT_e : sRetStr = "PUT"

            End Select
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MethodName", ex.Message, 0)
        End Try
        Return sRetStr
    End Function

    ''' <summary>
    '''     Sends a REST request with the given method
    ''' </summary>
    ''' <param name="uri">a URI to post the JSON.</param>
    ''' <param name="jsonDataBytes">the JSON as a byte array.</param>
    ''' <remarks></remarks>
    Public Function RESTRequest(uri As Uri, jsonDataBytes As Byte(), MyMethod As Method_enum) As String
        Dim sReturnString = ""
        Try
            Dim contentType As String = "application/json"

            ' Same global protocol and callback setup as the other request methods, applied before
            ' the request is created.
            If gbWebServiceSecure <> 0 Then
                System.Net.ServicePointManager.SecurityProtocol = goSecurityProtocolType
                If gbCertificateAcceptAny <> 0 Then
                    System.Net.ServicePointManager.Expect100Continue = True
                    System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
                End If
            End If

            ' Create the web request  
            Dim request As WebRequest = WebRequest.Create(uri)

            ' Set the content type and method  
            request.ContentType = contentType
            ' Whatever MethodName returns becomes the HTTP verb.
            request.Method = MethodName(MyMethod)

            ' Create a request stream  
            request.ContentLength = jsonDataBytes.Length
            ' ContentLength must be set before the stream is opened. If jsonDataBytes is Nothing,
            ' the Length access above throws, the error is logged, and "" is returned.
            Dim stream As Stream = request.GetRequestStream()

            ' Write the bytes  
            stream.Write(jsonDataBytes, 0, jsonDataBytes.Length)
            stream.Close()

            ' Get the response  
            Dim response As Stream = request.GetResponse().GetResponseStream()

            ' Get the response value  
            Dim reader As New StreamReader(response)
            Dim responseValue As String = reader.ReadToEnd()

            ' Close the response reader  
            reader.Close()
            response.Close()

            ' Return the response value  
            sReturnString = responseValue
        Catch ex As Exception
            ' Logged under the name "SendRequest".
            WriteToErrorLog(msModuleName, "SendRequest", ex.Message, 0)
        End Try
        Return sReturnString
    End Function


    ''' <summary>
    '''     Uses the REST GET method to get data and outputs to a datatable
    ''' </summary>
    ''' <param name="sURL">a URI to post the JSON.</param>
    ''' <remarks></remarks>
    Function RESTGetToDataTable(sURL As String) As DataTable
        Dim Results As DataTable = New DataTable()
        Try
            Using oRESTClient As WebClient = New WebClient()
                If gbWebServiceSecure <> 0 Then
                    System.Net.ServicePointManager.SecurityProtocol = goSecurityProtocolType
                    If gbCertificateAcceptAny <> 0 Then
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateRemoteCertificate
                    End If
                End If

                ' sURL is used as given, scheme included; gbWebServiceSecure only decides whether
                ' the protocol and callback are set.
                Dim htmlCode As String = oRESTClient.DownloadString(sURL)

                Results = ConvertJSONToDataTable(htmlCode)

            End Using
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "RESTGetToDataTable", ex.Message, 0)
        End Try
        Return Results
    End Function


    ''' <summary>
    ''' Removes every "[" and "]", splits the text on "}" into objects, and splits each object on
    ''' "," into key:value fields. This requires flat objects whose keys and values contain no
    ''' commas, colons, braces or brackets. Column names come from the first object only.
    ''' </summary>
    Private Function ConvertJSONToDataTable(jsonString As String) As DataTable
        Dim dt As DataTable = New DataTable()
        ' For "[{...},{...}]" the split gives three items. The second starts with a comma that the
        ' empty-entry split removes, and the third is "".
        Dim items As String() = jsonString.Replace("[", String.Empty).Replace("]", String.Empty).Split("}"c)

        Dim allcolumns = New List(Of String)()
        For Each item In items

            Dim strFields As String() = item.Replace("{", String.Empty).Replace("}", String.Empty).Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)

            For Each field As String In strFields
                Try
                    Dim idx As Integer = field.IndexOf(":")
                    ' idx - 1 drops the character before the colon, the key's closing quote. For
                    ' "\"id\":\"7\"", idx is 4, so the key text is "\"id" and the value text is
                    ' "\"7\"".
                    Dim colname As String = field.Substring(0, idx - 1)
                    Dim colval As String = field.Substring(idx + 1)

                    If Not allcolumns.Contains(colname) Then

                        allcolumns.Add(colname.Replace("\""", """").Replace("""", ""))
                    End If
                Catch ex As Exception
                    ' A field with no colon gives an index of -1, which makes Substring throw. In
                    ' this first pass that becomes a parse error thrown to the caller.
                    Throw New Exception(String.Format("Error Parsing Column Name : {0}", field))
                End Try
            Next

            ' Leaves after the first object, so later objects cannot add columns.
            Exit For
        Next

        'Creates a column for every column needed
        For Each colname As String In allcolumns
            dt.Columns.Add(colname)
        Next

        For Each item In items

            Dim strFields As String() = item.Replace("{", String.Empty).Replace("}", String.Empty).Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)

            Dim dr As DataRow = dt.NewRow()

            For Each field As String In strFields
                Try
                    Dim idx As Integer = field.IndexOf(":")
                    ' Removes escape sequences and quotes, so the example field gives column "id"
                    ' and value "7". Numbers and booleans are stored as text.
                    Dim colname As String = field.Substring(0, idx - 1).Replace("\""", """").Replace("""", "")
                    Dim colval As String = field.Substring(idx + 1).Replace("\""", """").Replace("""", "").Replace("\/", "/")
                    ' A key missing from the first object throws here. The empty Catch drops that
                    ' field, and the rest of the row is kept.
                    dr(colname) = colval
                Catch ex As Exception
                End Try
            Next

            ' Skips the empty item left after the last "}", so no blank row is added.
            If strFields.Length > 0 Then
                dt.Rows.Add(dr)
            End If
        Next

        Return dt
    End Function



End Module
