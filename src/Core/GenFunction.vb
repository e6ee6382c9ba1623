Namespace Cylaza.Mediware.CAS.Core
    Public Class GenFunction

        ' Sends a request that has no portal user in its session to the portal's sign-in page, and ends it.
        Public Sub CheckPotalSession()
            If HttpContext.Current.Session("PortalUserCode") Is Nothing Then
                HttpContext.Current.Response.Redirect("~/Login.aspx", True)
            End If
        End Sub

        ' Runs script in the browser once this response has arrived, after a full postback and after
        ' the UpdatePanel's partial one alike. everyCall True gives each call a key of its own, so that
        ' all the scripts of a response run, in the order given; False keys the script by its text.
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal everyCall As Boolean)
            Dim key As String = If(everyCall, "RunScript" & Guid.NewGuid().ToString("N"), script)
            ScriptManager.RegisterStartupScript(page, page.GetType(), key, script, True)
        End Sub

        ' Appends the message and the exception to the site's error log, App_Data/ErrorLog.txt.
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userName As String, ByVal pageName As String)
            Dim logFile As String = HttpContext.Current.Server.MapPath("~/App_Data/ErrorLog.txt")
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(logFile))
            IO.File.AppendAllText(logFile, Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & userName & " " & pageName & " " & message &
                Environment.NewLine & ex.ToString() & Environment.NewLine)
        End Sub

        ' Reads text that is in the given format exactly; False leaves value at Nothing.
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AllowWhiteSpaces, value)
        End Function

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, Globalization.CultureInfo.InvariantCulture)
        End Function

    End Class
End Namespace
