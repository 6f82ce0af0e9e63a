Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>Helpers that the screens share: browser scripts, the session, dates and the error log.</summary>
    Public Class GenFunction

        ''' <summary>Runs the script in the browser after this response, on full and partial postbacks alike:
        ''' after the page's controls when isStartupScript, else before them.</summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal isStartupScript As Boolean)
            If isStartupScript Then
                ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
            Else
                ScriptManager.RegisterClientScriptBlock(page, page.GetType(), script, script, True)
            End If
        End Sub

        ''' <summary>Sends a request whose session holds no signed-in user to the sign-in page (setting LoginPage), with the way back.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If Convert.ToString(context.Session("UserCode")) = "" Then
                context.Response.Redirect(ConfigurationManager.AppSettings("LoginPage") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
            End If
        End Sub

        ''' <summary>True, with the date, when text is a date in the given format.</summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        ''' <summary>The date in the given format; empty for no date.</summary>
        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            If value = Date.MinValue Then Return ""
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Appends the message and the exception to the log file (setting LogFile, relative to the application's folder).</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal pageName As String)
            Dim logFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("LogFile"))
            Directory.CreateDirectory(Path.GetDirectoryName(logFile))
            File.AppendAllText(logFile, String.Format("{0:yyyy-MM-dd HH:mm:ss} {1} {2} {3}{4}{5}{4}", Date.Now, userCode, pageName, message, Environment.NewLine, ex))
        End Sub

    End Class

End Namespace
