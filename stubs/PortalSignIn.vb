' A plain stand-in for the portal's sign-in page, which is not part of these files: it checks no
' password. Login.aspx?user=CODE&ho=HOSPITAL&patient=PTNO puts that portal user into the session under
' the keys that the portal's pages read, as the sign-in does, and sends the browser on to the Patient List.
Public Class PortalSignIn
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If String.IsNullOrEmpty(context.Request("user")) Then
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form>" &
                "<p>Portal user <input name=""user""> Hospital <input name=""ho"" value=""1""> Patient <input name=""patient"">" &
                " <input type=""submit"" value=""Sign in""></p></form></body></html>")
            Return
        End If
        context.Session("PortalUserCode") = context.Request("user")
        context.Session("HoCode") = context.Request("ho")
        context.Session("PortalPatient") = context.Request("patient")
        context.Response.Redirect("~/PP/PatientList.aspx", False)
    End Sub
End Class
