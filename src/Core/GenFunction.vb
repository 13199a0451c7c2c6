Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Helpers shared by the incident pages: date parsing, the error log, the session check and
    ''' client script registration.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>Parses Text exactly in Format; Value stays as it was when the text does not parse.</summary>
        Public Sub ConvertToDate(ByVal Text As String, ByRef Value As Date, ByVal Format As String)
            Dim parsed As Date
            If Date.TryParseExact(Text, Format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then Value = parsed
        End Sub

        ''' <summary>Appends the message, the details and the exception to App_Data/ErrorLog.txt.</summary>
        Public Sub AddToLogFile(ByVal Message As String, ByVal ex As Exception, ByVal Detail1 As String, ByVal Detail2 As String)
            Dim folder As String = Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data")
            Directory.CreateDirectory(folder)
            Dim entry As String = Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & Message
            If Detail1 <> "" Then entry = entry & " " & Detail1
            If Detail2 <> "" Then entry = entry & " " & Detail2
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), entry & Environment.NewLine & Convert.ToString(ex) & Environment.NewLine)
        End Sub

        ''' <summary>Sends a visitor who has not signed in to the sign-in page and ends the response.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If Convert.ToString(context.Session("UserCode")) = "" Then
                context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        Public Sub RunScript(ByVal Page As Page, ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
            If addScriptTag Then Script = "$(document).ready(function() {   " & Script & "});"
            ScriptManager.RegisterClientScriptBlock(Page, Page.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
        End Sub
    End Class
End Namespace
