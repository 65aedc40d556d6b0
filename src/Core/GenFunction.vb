Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Helpers that the pages share: the session check, the log file, dates in a fixed format and
    ''' scripts that run in the browser.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Raises an error when the request has no ASP.NET session. Sign-in itself belongs to the
        ''' larger system.
        ''' </summary>
        Public Sub CheckSession()
            If HttpContext.Current Is Nothing OrElse HttpContext.Current.Session Is Nothing Then
                Throw New ApplicationException("The request has no session")
            End If
        End Sub

        ''' <summary>
        ''' Appends one dated line with the message and the exception to the file that the LogFile
        ''' setting names. The last two arguments are blank in every call of this page.
        ''' </summary>
        Public Sub AddToLogFile(ByVal strMessage As String, ByVal ex As Exception, ByVal strPara1 As String, ByVal strPara2 As String)
            Dim strPath As String = HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFile"))
            Directory.CreateDirectory(Path.GetDirectoryName(strPath))
            File.AppendAllText(strPath, GetDateString(DateTime.Now, "yyyy-MM-dd HH:mm:ss") & " " & strMessage & " " & ex.ToString().Replace(Environment.NewLine, " ") & Environment.NewLine)
        End Sub

        ''' <summary>
        ''' The date in the given format, the same on every server.
        ''' </summary>
        Public Function GetDateString(ByVal dtValue As Date, ByVal strFormat As String) As String
            Return dtValue.ToString(strFormat, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' True, with the date in dtResult, when strDate is a date in exactly the given format.
        ''' </summary>
        Public Function ConvertToDate(ByVal strDate As String, ByRef dtResult As Date, ByVal strFormat As String) As Boolean
            Return Date.TryParseExact(strDate, strFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, dtResult)
        End Function

        ''' <summary>
        ''' Runs the script in the browser when the page, or the async postback's response, arrives.
        ''' Each call has its own key, so two calls in one request both run.
        ''' </summary>
        Public Sub RunScript(ByVal objPage As Page, ByVal strScript As String, ByVal bAddScriptTags As Boolean)
            ScriptManager.RegisterStartupScript(objPage, objPage.GetType(), Guid.NewGuid().ToString(), strScript, bAddScriptTags)
        End Sub
    End Class
End Namespace
