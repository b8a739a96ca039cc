' Stand-in pages of the sign-in chain, from the data file's User and MfaCard:
'   www.atmcd.com/                       the portal; signed out, it goes through gas.mcd.com single sign-on
'   gas.mcd.com/nidp/app/sso?app=...     single sign-on: a ticket for the portal or ClearView, else the sign-in
'   gas.mcd.com/nidp/app/login           sign-in (user and password), again with an error when wrong
'   gas.mcd.com/nidp/app/mfa             the grid card code of one row; a wrong code restarts the sign-in
'   login.microsoftonline.com/kmsi       "Stay signed in?", whose buttons go back to the portal
' Tokens: cookies GASSESSION (gas.mcd.com), GASMFA (pending code), ATMCDSESSION (portal); one-time tickets
' carry the signed-in user from one host to the next.
Public Class SignInPages
    Implements IPages

    Public Const SignInUrl As String = "https://gas.mcd.com/nidp/app/login?id=mcd&sid=0"
    Public Const PortalUrl As String = "https://www.atmcd.com/"

    Public Function Serve(q As Request, oServer As Server) As Boolean Implements IPages.Serve
        Select Case q.Host
            Case "www.atmcd.com", "atmcd.com"
                Portal(q, oServer)
            Case "gas.mcd.com"
                Select Case q.Path
                    Case "/nidp/app/sso" : SingleSignOn(q, oServer)
                    Case "/nidp/app/login" : SignIn(q, oServer)
                    Case "/nidp/app/mfa" : Mfa(q, oServer)
                    Case Else : Return False
                End Select
            Case "login.microsoftonline.com"
                If q.Path <> "/kmsi" Then Return False
                StaySignedIn(q, oServer)
            Case Else
                Return False
        End Select
        Return True
    End Function

    Private Sub Portal(q As Request, oServer As Server)
        Dim oTicket As Session = oServer.FindSession("ticket", q.Param("ticket"))
        If oTicket IsNot Nothing Then
            oServer.EndSession(q.Param("ticket"))
            q.SetCookie("ATMCDSESSION", oServer.NewSession("portal", oTicket.User))
            q.Redirect(PortalUrl)
            Return
        End If
        Dim sToken As String = q.Cookie("ATMCDSESSION")
        Dim oSession As Session = oServer.FindSession("portal", sToken)
        If oSession Is Nothing Then
            q.Redirect("https://gas.mcd.com/nidp/app/sso?app=portal")
            Return
        End If
        Dim u As XElement = oSession.User
        q.Page("Access McD", "<h1>Welcome, " & Request.Encode(u.@accountName) & "</h1>" & vbLf &
               "<script>var session = {accountName:""" & Request.Encode(u.@accountName) & """, sessionId:""" & sToken & """, userId:""" & Request.Encode(u.@userId) & """};</script>" & vbLf &
               "<ul id=""apps""><li><a href=""https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx"">Clearview</a></li></ul>")
    End Sub

    Private Sub SingleSignOn(q As Request, oServer As Server)
        Dim oSession As Session = oServer.FindSession("gas", q.Cookie("GASSESSION"))
        If oSession Is Nothing Then
            q.Redirect(SignInUrl)
        ElseIf q.Param("app") = "clearview" Then
            q.Redirect("https://www.qssweb.com/clearview/mcdsso/mcdsso.aspx?ticket=" & oServer.NewSession("ticket", oSession.User))
        Else
            q.Redirect(PortalUrl & "?ticket=" & oServer.NewSession("ticket", oSession.User))
        End If
    End Sub

    Private Sub SignIn(q As Request, oServer As Server)
        Dim sError As String = q.Param("errorMsg")
        If q.Method = "POST" Then
            Dim oUser As XElement = oServer.Data.Elements("User").FirstOrDefault(Function(u) u.@name.Equals(q.Param("Ecom_User_ID").Trim(), StringComparison.OrdinalIgnoreCase) AndAlso u.@password = q.Param("Ecom_Password"))
            Dim aRows = oServer.Data.Element("MfaCard").Elements("Cell").ToList()
            If oUser IsNot Nothing Then
                Dim sRow As String = aRows(oServer.RandomNumber(aRows.Count)).@row
                q.SetCookie("GASMFA", oServer.NewSession("mfa", oUser, sRow))
                q.Redirect("https://gas.mcd.com/nidp/app/mfa")
                Return
            End If
            sError = "The user name or the password is incorrect."
        End If
        Dim sUser As String = Request.Encode(q.Param("Ecom_User_ID"))
        q.Page("Sign In", "<h1>Sign in</h1>" & vbLf &
               If(sError = "", "", "<p id=""errorMessage"" class=""error"">" & Request.Encode(sError) & "</p>" & vbLf) &
               "<form id=""managersForm"" method=""post"" action=""/nidp/app/login?id=mcd&amp;sid=0""><h2>Managers</h2>" & vbLf &
               "<input type=""text"" id=""UsernameInputTxtManagers"" name=""Ecom_User_ID"" value=""" & sUser & """>" & vbLf &
               "<input type=""password"" id=""PasswordInputManagers"" name=""Ecom_Password"" value="""">" & vbLf &
               "<input type=""submit"" id=""btnSubmitManagers"" value=""Sign In""></form>" & vbLf &
               "<form id=""loginForm2"" method=""post"" action=""/nidp/app/login?id=mcd&amp;sid=0""><h2>Restaurant staff</h2>" & vbLf &
               "<input type=""text"" id=""UsernameInputTxt"" name=""Ecom_User_ID"" value="""">" & vbLf &
               "<input type=""password"" id=""PasswordInput"" name=""Ecom_Password"" value="""">" & vbLf &
               "<input type=""submit"" id=""btnSubmit"" value=""Sign In""></form>")
    End Sub

    Private Sub Mfa(q As Request, oServer As Server)
        Dim sToken As String = q.Cookie("GASMFA")
        Dim oPending As Session = oServer.FindSession("mfa", sToken)
        If oPending Is Nothing Then
            q.Redirect(SignInUrl)
        ElseIf q.Method = "POST" Then
            oServer.EndSession(sToken)
            Dim oCell As XElement = oServer.Data.Element("MfaCard").Elements("Cell").First(Function(c) c.@row = oPending.Row)
            If q.Param("code").Trim() = oCell.@code Then
                q.SetCookie("GASSESSION", oServer.NewSession("gas", oPending.User))
                q.Redirect("https://login.microsoftonline.com/kmsi?ticket=" & oServer.NewSession("ticket", oPending.User))
            Else
                q.Redirect(SignInUrl & "&errorMsg=" & Uri.EscapeDataString("The code for #" & oPending.Row & " is incorrect."))
            End If
        Else
            q.Page("Verification", "<form id=""loginForm"" method=""post"" action=""/nidp/app/mfa"">" & vbLf &
                   "<p>Enter the code of cell #" & oPending.Row & " of your grid card.</p>" & vbLf &
                   "<input type=""text"" id=""code"" name=""code"" value="""" autocomplete=""off"">" & vbLf &
                   "<button type=""submit"" id=""continueButton"">Continue</button></form>")
        End If
    End Sub

    Private Sub StaySignedIn(q As Request, oServer As Server)
        Dim oTicket As Session = oServer.FindSession("ticket", q.Param("ticket"))
        If oTicket Is Nothing Then
            q.Redirect(PortalUrl)
        ElseIf q.Method = "POST" Then
            q.Redirect(PortalUrl & "?ticket=" & q.Param("ticket"))
        Else
            q.Page("Stay signed in?", "<form method=""post"" action=""/kmsi"">" & vbLf &
                   "<div id=""displayName"">" & Request.Encode(oTicket.User.@displayName) & "</div>" & vbLf &
                   "<div>Stay signed in?</div>" & vbLf &
                   "<input type=""hidden"" name=""ticket"" value=""" & q.Param("ticket") & """>" & vbLf &
                   "<input type=""checkbox"" id=""KmsiCheckboxField"" name=""DontShowAgain"" value=""true""> <label for=""KmsiCheckboxField"">Don't show this again</label>" & vbLf &
                   "<input type=""submit"" id=""idBtn_Back"" name=""idBtn_Back"" value=""No"">" & vbLf &
                   "<input type=""submit"" id=""idSIButton9"" name=""idSIButton9"" value=""Yes""></form>")
        End If
    End Sub
End Class
