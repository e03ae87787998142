Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

''' <summary>Helpers of the pages: client script, the session check, the log file and dates.</summary>
Public Class GenFunction

    ''' <summary>Registers a script with the page's ScriptManager, in $(document).ready when addScriptTag is set.</summary>
    Public Sub RunScript(ByVal page As Page, ByVal script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            script = "$(document).ready(function() {   " + script + "});"
        End If
        ScriptManager.RegisterClientScriptBlock(page, page.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), script, True)
    End Sub

    ''' <summary>Sends a request with no signed-in user to the sign-in page (setting SignInUrl).</summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If Convert.ToString(context.Session("UserCode")) = "" Then
            context.Response.Redirect(ConfigurationManager.AppSettings("SignInUrl"))
        End If
    End Sub

    ''' <summary>Appends the time, the message and the exception to the log file (setting LogFile).</summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal formName As String, ByVal userCode As String)
        Dim path As String = ConfigurationManager.AppSettings("LogFile")
        If path.StartsWith("~") Then path = HttpContext.Current.Server.MapPath(path)
        File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " " & formName & " " & userCode & Environment.NewLine & Convert.ToString(ex) & Environment.NewLine)
    End Sub

    ''' <summary>Reads text written in exactly the given format; False when it is not.</summary>
    Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
        Return Date.TryParseExact(Trim(text), format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
    End Function

End Class
