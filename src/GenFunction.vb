Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

''' <summary>
''' Functions shared by the site's pages: the sign-in check, date parsing, scripts for the browser
''' and the error log.
''' </summary>
Public Class GenFunction

    ''' <summary>
    ''' Sends a browser whose session holds no hospital code to the sign-in page, with the address
    ''' to come back to, and ends the response.
    ''' </summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If Convert.ToString(context.Session("HoCode")) = "" Then
            context.Response.Redirect(ConfigurationManager.AppSettings("SignInUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
        End If
    End Sub

    Public Function ConvertToDate(ByVal text As String, ByRef result As DateTime, ByVal format As String) As Boolean
        Return DateTime.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
    End Function

    ''' <summary>
    ''' Runs the script in the browser after this response, on a full or a partial postback. With
    ''' onLoad the script is the body of a function run once the page has loaded, so a return in it,
    ''' such as the grid's "return false;" on paging, ends only that function. Without onLoad the
    ''' script runs at once.
    ''' </summary>
    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal onLoad As Boolean)
        If onLoad Then
            script = "$(function () {" & vbLf & script & vbLf & "})"
        End If
        ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script & ";" & vbLf, True)
    End Sub

    ''' <summary>Appends the time, the message, the exception and the two details to the log file.</summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal detail1 As String, ByVal detail2 As String)
        Dim path As String = System.Web.Hosting.HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFile"))
        Directory.CreateDirectory(System.IO.Path.GetDirectoryName(path))
        File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & vbLf & Convert.ToString(ex) & vbLf & detail1 & " " & detail2 & vbLf)
    End Sub
End Class
