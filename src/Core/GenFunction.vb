' Helpers shared by the pages: a session check that redirects to sign-in, client script
' registration, an error log under App_Data, and invariant-culture date parsing and formatting.
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core
    Public Class GenFunction
        Public Const SignInUrl As String = "~/SignIn.aspx"

        ''' <summary>Sends a request that has no signed-in user to the sign-in page.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            ' An empty UserCode counts as signed out, just like a missing one.
            If context.Session("UserCode") Is Nothing OrElse context.Session("UserCode").ToString() = "" Then
                context.Response.Redirect(SignInUrl)
            End If
        End Sub

        Public Sub RunScript(ByVal page As Page, ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
            If addScriptTag Then Script = "$(document).ready(function() {   " & Script & "});"
            ' The key is the time to the second plus a random number, so several blocks registered
            ' within one second on a page normally get different keys and all run.
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), Date.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
        End Sub

        ''' <summary>Appends a line for the exception to App_Data/ErrorLog.txt.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal remarks As String)
            Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data")
            ' Creates the folder on first use; an existing folder is left as it is.
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), Date.Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & message & " " & userCode & " " & remarks & vbCrLf & ex.ToString() & vbCrLf)
        End Sub

        Public Sub ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String)
            ' Text that does not match the format sets value to Date.MinValue; no exception is
            ' raised.
            Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Sub

        Public Function GetDateString(ByVal value As Object, ByVal format As String) As String
            Return CDate(value).ToString(format, CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
