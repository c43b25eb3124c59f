Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web

Namespace Cylaza.Mediware.CAS.Domain

    Public Class GenFunction

        ''' <summary>
        ''' Succeeds only when text matches format exactly under the invariant culture; on failure
        ''' it returns False and leaves value at Date.MinValue.
        ''' </summary>
        Public Function ConvertToDate(text As String, ByRef value As Date, format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        Public Function GetDateString(value As Object, format As String) As String
            ' Nothing and DBNull give an empty string so null columns show blank; any other value
            ' goes through CDate and throws if it is not a date.
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return CDate(value).ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Appends the time, the message and the exception to log.txt in appSetting LogFolder.</summary>
        Public Sub AddToLogFile(message As String, ex As Exception, a As String, b As String)
            Dim folder = ConfigurationManager.AppSettings("LogFolder")
            Directory.CreateDirectory(folder)
            ' Convert.ToString gives an empty string for a missing exception, so the line is still
            ' written with just the time and message.
            File.AppendAllText(Path.Combine(folder, "log.txt"), Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & " " & Convert.ToString(ex) & Environment.NewLine)
        End Sub

        ''' <summary>Sends a request without Session("UserCode") to appSetting SignInUrl with its ReturnUrl.</summary>
        Public Sub CheckSession()
            Dim ctx = HttpContext.Current
            ' A missing session key also converts to an empty string, so absent and blank user
            ' codes both redirect.
            If Convert.ToString(ctx.Session("UserCode")) = "" Then
                Dim url = ConfigurationManager.AppSettings("SignInUrl")
                If url.StartsWith("~") Then url = VirtualPathUtility.ToAbsolute(url)
                ctx.Response.Redirect(url & "?ReturnUrl=" & HttpUtility.UrlEncode(ctx.Request.RawUrl))
            End If
        End Sub

    End Class

End Namespace
