Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web.Hosting

Namespace Cylaza.Sysatro.CAS.Core
    Public Class GenFunction
        Public Const SignInUrl As String = "~/Login.aspx"

        ''' <summary>Sends a visitor who has not signed in to the sign-in page.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session Is Nothing OrElse context.Session("UserCode") Is Nothing Then
                context.Response.Redirect(SignInUrl, True)
            End If
        End Sub

        ''' <summary>Runs a script on the page after a full load and after an UpdatePanel postback, in the order
        ''' the calls are made; onReady waits for the document to be ready.</summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal onReady As Boolean)
            Dim count As Integer = CInt(If(page.Items("RunScriptCount"), 0)) + 1
            page.Items("RunScriptCount") = count
            If onReady Then script = "$(function () { " & script & " });"
            ScriptManager.RegisterStartupScript(page, page.GetType(), "RunScript" & count, script, True)
        End Sub

        ''' <summary>Appends a line to the day's log file in the folder that the LogFolder setting names.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal formName As String, ByVal userCode As String)
            Dim folder As String = ConfigurationManager.AppSettings("LogFolder")
            If folder.StartsWith("~") Then folder = HostingEnvironment.MapPath(folder)
            Directory.CreateDirectory(folder)
            Dim line As String = Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & formName & " " & userCode & " " & message & If(ex Is Nothing, "", vbCrLf & ex.ToString()) & vbCrLf
            File.AppendAllText(Path.Combine(folder, "CAS_" & Date.Today.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & ".log"), line)
        End Sub

        ''' <summary>Reads a date written in the given format or as dd/MM/yyyy; False when it is neither.</summary>
        Public Function ConvertToDate(ByVal text As String, ByRef result As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(Trim(text), New String() {format, "dd/MM/yyyy"}, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
        End Function

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
