Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core

    Public Class GenFunction

        ''' <summary>Appends the message and the exception to the day's log file in the folder set by "LogFolder".</summary>
        Public Sub AddToLogFile(ByVal sMessage As String, ByVal ex As Exception, ByVal sUserCode As String, ByVal sFormName As String)
            Dim sFolder As String = ConfigurationManager.AppSettings("LogFolder")
            If sFolder.StartsWith("~") Then sFolder = HostingEnvironment.MapPath(sFolder)
            Directory.CreateDirectory(sFolder)
            File.AppendAllText(Path.Combine(sFolder, "Log_" & DateTime.Now.ToString("yyyyMMdd") & ".txt"),
                DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & sUserCode & " " & sFormName & " " & sMessage & Environment.NewLine &
                If(ex Is Nothing, "", ex.ToString & Environment.NewLine))
        End Sub

        ''' <summary>Has the script run in the browser after this response, a partial postback's too.
        ''' With bOnReady it waits for the document to be ready.</summary>
        Public Sub RunScript(ByVal oPage As Page, ByVal sScript As String, ByVal bOnReady As Boolean)
            If bOnReady Then sScript = "$(function () { " & sScript & " });"
            ScriptManager.RegisterStartupScript(oPage, oPage.GetType(), Guid.NewGuid().ToString(), sScript, True)
        End Sub

        ''' <summary>Sends a request whose session has no signed-in user to the sign-in page, which returns to it.</summary>
        Public Sub CheckSession()
            Dim ctx As HttpContext = HttpContext.Current
            If ctx.Session Is Nothing OrElse ctx.Session("UserCode") Is Nothing Then
                ctx.Response.Redirect(ConfigurationManager.AppSettings("LoginUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(ctx.Request.RawUrl), True)
            End If
        End Sub

        Public Function GetDateString(ByVal oDate As Object, ByVal sFormat As String) As String
            If oDate Is Nothing OrElse IsDBNull(oDate) OrElse oDate.ToString = "" Then Return ""
            Return CDate(oDate).ToString(sFormat, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Parses text in exactly the given format; says whether it could.</summary>
        Public Function ConvertToDate(ByVal sDate As String, ByRef dteDate As Date, ByVal sFormat As String) As Boolean
            Return Date.TryParseExact(sDate, sFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, dteDate)
        End Function

    End Class

End Namespace
