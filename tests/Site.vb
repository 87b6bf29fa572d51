Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Npgsql

''' <summary>The served site as a browser uses it: one session, the last page, its form.</summary>
Public Class Browser
    Public Const PagePath As String = "/Physiotherapy/PhysiotherapyRequests.aspx"
    Public Shared ReadOnly Root As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080")
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
    Public Page As String
    Public Address As Uri
    ''' <summary>Where set, postbacks are partial ones of this UpdatePanel, as the page's script makes them.</summary>
    Public UpdatePanel As String

    Public Function Open(ByVal path As String) As String
        Return Keep(client.GetAsync(Root & path).Result)
    End Function

    Public Function SignIn(ByVal hoCode As String) As String
        Return Open("/SignIn.ashx?HoCode=" & hoCode & "&ReturnUrl=" & WebUtility.UrlEncode(PagePath))
    End Function

    ''' <summary>Posts the last page's form back as __doPostBack(target, argument) does, with the fields changed.</summary>
    Public Function PostBack(ByVal target As String, ByVal argument As String, ParamArray changes() As String) As String
        Dim form As Dictionary(Of String, String) = Fields()
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = argument
        For i As Integer = 0 To changes.Length - 1 Step 2
            form(changes(i)) = changes(i + 1)
        Next
        Dim request As New HttpRequestMessage(HttpMethod.Post, Root & PagePath)
        If UpdatePanel IsNot Nothing Then
            form("ScriptManager1") = UpdatePanel & "|" & target
            form("__ASYNCPOST") = "true"
            request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        End If
        request.Content = New FormUrlEncodedContent(form)
        Return Keep(client.SendAsync(request).Result)
    End Function

    Public Function PostJson(ByVal path As String, ByVal json As String) As String
        Return Keep(client.PostAsync(Root & path, New StringContent(json, Text.Encoding.UTF8, "application/json")).Result)
    End Function

    ''' <summary>The inputs a browser would post: text and hidden inputs, and each select's chosen option.</summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Page, "<input [^>]*>")
            Dim type As String = Attribute(input.Value, "type")
            If type = "text" OrElse type = "hidden" Then form(Attribute(input.Value, "name")) = Attribute(input.Value, "value")
        Next
        For Each list As Match In Regex.Matches(Page, "<select name=""(\w+)""(.*?)</select>", RegexOptions.Singleline)
            form(list.Groups(1).Value) = Regex.Match(list.Groups(2).Value, "selected=""selected"" value=""([^""]*)""").Groups(1).Value
        Next
        Return form
    End Function

    Public Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, "\s" & name & "=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>The grid's rows, each as the texts of its cells.</summary>
    Public Function GridRows() As List(Of String())
        Dim grid As String = Regex.Match(Page, "<table [^>]*id=""grdPendingList"".*?</table>", RegexOptions.Singleline).Value
        Return Regex.Matches(grid, "<tr[^>]*>(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match).
            Select(Function(row) Regex.Matches(row.Groups(1).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline).Cast(Of Match).
                Select(Function(cell) Regex.Replace(cell.Groups(1).Value, "<[^>]*>", "").Trim()).ToArray()).
            Where(Function(cells) cells.Length = 10).ToList()
    End Function

    Private Function Keep(ByVal response As HttpResponseMessage) As String
        Address = response.RequestMessage.RequestUri
        Page = response.Content.ReadAsStringAsync().Result
        Return Page
    End Function
End Class

''' <summary>The database of the served site, as src/Web.config names it.</summary>
Public Module Database
    Private ReadOnly ConnectionString As String = XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src", "Web.config")).
        Descendants("connectionStrings").Elements("add").First().Attribute("connectionString").Value

    ''' <summary>Empties the tables, then runs the statements that put in a test's own rows.</summary>
    Public Sub Load(ByVal sql As String)
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand("TRUNCATE Physiotherapy_Procedure, PHYSIOTHERAPY, PROCEDURES, DOCTOR, PATIENT; " & sql, connection)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
