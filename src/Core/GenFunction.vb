Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' General functions shared by the pages: the session check, dates, client scripts and the log.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' A request whose session has no user is sent to the sign-in page and goes no further.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session Is Nothing OrElse Len(context.Session("UserCode")) = 0 Then
                context.Response.Redirect(ConfigurationManager.AppSettings("SignInPage"), True)
            End If
        End Sub

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Returns True and the date when the text is a date in exactly that format.
        ''' </summary>
        Public Function ConvertToDate(ByVal text As String, ByRef result As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(Trim(text), format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
        End Function

        ''' <summary>
        ''' Registers the script with the page's ScriptManager, so that it runs after a full and after
        ''' a partial postback. addScriptTag wraps it to run once the document is ready.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTag As Boolean)
            If addScriptTag Then script = "$(document).ready(function() {   " & script & "});"
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

        ''' <summary>
        ''' Appends a line with the time, the message and the exception to the log file. It never throws.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal moduleName As String)
            Try
                Dim path As String = HttpContext.Current.Server.MapPath(ConfigurationManager.AppSettings("LogFile"))
                Directory.CreateDirectory(System.IO.Path.GetDirectoryName(path))
                File.AppendAllText(path, Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & vbTab & userCode & vbTab & moduleName & vbTab & message & vbTab & If(ex Is Nothing, "", ex.ToString().Replace(vbLf, " ")) & Environment.NewLine)
            Catch
            End Try
        End Sub

    End Class

End Namespace
