Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' The page helpers the EMR pages share: client scripts, the error log, the session check and
    ''' date parsing.
    ''' </summary>
    Public Class GenFunction

        Private Shared _scriptNo As Integer

        ''' <summary>
        ''' Registers Script for the page under a key of its own, inside $(document).ready when
        ''' addScriptTag is True.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal Script As String, ByVal addScriptTag As Boolean)
            If addScriptTag Then Script = "$(document).ready(function() {   " & Script & "});"
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), "GenScript" & Threading.Interlocked.Increment(_scriptNo), Script, True)
        End Sub

        ''' <summary>
        ''' Appends the message and the exception to App_Data/ErrorLog.txt.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal source As String)
            Dim path As String = HostingEnvironment.MapPath("~/App_Data/ErrorLog.txt")
            SyncLock GetType(GenFunction)
                File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & Environment.NewLine & If(ex Is Nothing, "", ex.ToString() & Environment.NewLine))
            End SyncLock
        End Sub

        ''' <summary>
        ''' Sends a request whose session has no UserCode to the sign-in page, which returns to it.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("UserCode") Is Nothing Then
                context.Response.Redirect(VirtualPathUtility.ToAbsolute("~/signin.axd") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        ''' <summary>
        ''' Parses text in exactly the given format (invariant culture) into result.
        ''' </summary>
        Public Function ConvertToDate(ByVal text As String, ByRef result As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
        End Function

    End Class

End Namespace
