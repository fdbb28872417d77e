Imports System.Configuration
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Domain

    Public Class GenFunction

        ' Sends the browser to the sign-in page, with this page's address to come back to, when
        ' the session holds no signed-in user.
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If Convert.ToString(context.Session("UserName")) = "" Then
                context.Response.Redirect(ConfigurationManager.AppSettings("SignInUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
            End If
        End Sub

        ' Appends one entry to App_Data/ErrorLog.txt.
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal detail1 As String, ByVal detail2 As String)
            Dim folder As String = HttpContext.Current.Server.MapPath("~/App_Data")
            Dim entry As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & vbCrLf
            If Not IsNothing(ex) Then entry &= ex.GetType().FullName & vbCrLf & ex.StackTrace & vbCrLf
            If detail1 <> "" Then entry &= detail1 & vbCrLf
            If detail2 <> "" Then entry &= detail2 & vbCrLf
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), entry & vbCrLf)
        End Sub

        ' Registers the script for the first load and for UpdatePanel postbacks alike; each call
        ' gets its own key, so none replaces another. afterLoad holds it until the page has loaded.
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal afterLoad As Boolean)
            If afterLoad Then script = "$(function () { " & script & " });"
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

    End Class

End Namespace
