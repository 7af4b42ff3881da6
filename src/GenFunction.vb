Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

''' <summary>The hospital program's common helpers that the page calls.</summary>
Public Class GenFunction

    ''' <summary>Sends a request with no signed-in user to the sign-in page, which returns to this one.</summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session("UserCode") Is Nothing Then
            context.Response.Redirect(VirtualPathUtility.ToAbsolute(ConfigurationManager.AppSettings("SignInPage")) &
                "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
        End If
    End Sub

    ''' <summary>Runs the script in the browser when the response arrives, on a full and on a partial postback alike.</summary>
    Public Sub RunScript(page As Page, script As String, onLoad As Boolean)
        ScriptManager.RegisterStartupScript(page, page.GetType(), "RunScript" & onLoad & script, script, True)
    End Sub

    ''' <summary>Exact parse in the invariant culture: False, and no throw, for text that is not a date.</summary>
    Public Function ConvertToDate(text As String, ByRef result As Date, format As String) As Boolean
        Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
    End Function

    Public Function GetDateString(day As Date, format As String) As String
        Return day.ToString(format, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Appends the message and the exception to the log file in the folder of the LogFolder setting.</summary>
    Public Sub AddToLogFile(message As String, ex As Exception, userCode As String, moduleName As String)
        Dim folder As String = ConfigurationManager.AppSettings("LogFolder")
        If folder.StartsWith("~") Then folder = Hosting.HostingEnvironment.MapPath(folder)
        Directory.CreateDirectory(folder)
        File.AppendAllText(Path.Combine(folder, "indent.log"), String.Format("{0:yyyy-MM-dd HH:mm:ss} {1} {2} {3}{4}{5}{4}",
            Date.Now, userCode, moduleName, message, Environment.NewLine, ex))
    End Sub

End Class
