' Stand-in pages of ClearView (www.qssweb.com/clearview), from the data file:
'   mcdsso/mcdsso.aspx      signs in to ClearView with a gas.mcd.com ticket, then goes to the inbox
'   inbox/inbox.aspx        the inbox
' Without a live ClearView session (cookie ASP.NET_SessionId, ended after the data file's
' sessionMinutes without a request) every ClearView page goes to mcdsso.aspx, which goes through
' gas.mcd.com single sign-on (so to the sign-in page when signed out there too).
Public Class ClearViewPages
    Implements IPages

    Public Const InboxUrl As String = "https://www.qssweb.com/clearview/inbox/inbox.aspx"
    Private Const SsoPath As String = "/clearview/mcdsso/mcdsso.aspx"

    Public Function Serve(q As Request, oServer As Server) As Boolean Implements IPages.Serve
        If q.Host <> "www.qssweb.com" OrElse Not q.Path.StartsWith("/clearview/") Then Return False
        Dim iMinutes As Integer = CInt(If(oServer.Data.@sessionMinutes, "20"))
        If q.Path.TrimEnd("/"c) = SsoPath Then
            Dim oTicket As Session = oServer.FindSession("ticket", q.Param("ticket"))
            If oTicket IsNot Nothing Then
                oServer.EndSession(q.Param("ticket"))
                q.SetCookie("ASP.NET_SessionId", oServer.NewSession("clearview", oTicket.User))
                q.Redirect(InboxUrl)
            ElseIf oServer.FindSession("clearview", q.Cookie("ASP.NET_SessionId"), iMinutes) IsNot Nothing Then
                q.Redirect(InboxUrl)
            Else
                q.Redirect("https://gas.mcd.com/nidp/app/sso?app=clearview")
            End If
            Return True
        End If
        Dim oSession As Session = oServer.FindSession("clearview", q.Cookie("ASP.NET_SessionId"), iMinutes)
        If oSession Is Nothing Then
            q.Redirect("https://www.qssweb.com" & SsoPath)
            Return True
        End If
        Select Case q.Path
            Case "/clearview/inbox/inbox.aspx"
                Inbox(q, oServer, oSession)
            Case Else
                Return False
        End Select
        Return True
    End Function

    Private Sub Inbox(q As Request, oServer As Server, oSession As Session)
        Dim sRows As String = ""
        For Each oStore As XElement In oServer.Data.Elements("Store")
            sRows &= "<tr><td>" & Request.Encode(oStore.@number & " - " & oStore.@name) & "</td><td>" & oStore.Elements("Day").Count() & " days</td></tr>" & vbLf
        Next
        q.Page("ClearView - Inbox", "<h1>ClearView</h1><p>Signed in as " & Request.Encode(oSession.User.@accountName) & "</p>" & vbLf &
               "<table id=""ctl00_wa_tblInbox"">" & vbLf & sRows & "</table>")
    End Sub
End Class
