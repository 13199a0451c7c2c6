''' <summary>
''' Drives the started site over HTTP, at SITE_URL or http://127.0.0.1:8080: signs in through the
''' stand-in, reads the list's rows, posts back as the browser would and calls the page methods.
''' </summary>
Public Class Site
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public Const Page As String = "/NS/IncidentPendingList.aspx"

    Public Shared Function NewClient(Optional ByVal followRedirects As Boolean = True) As HttpClient
        Return New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = followRedirects}) With {.BaseAddress = New Uri(BaseUrl)}
    End Function

    Public Shared Function SignedIn(ByVal userCode As String) As HttpClient
        Dim client As HttpClient = NewClient()
        client.GetStringAsync("/Login.aspx?UserCode=" & userCode).Wait()
        Return client
    End Function

    Public Shared Function GetList(ByVal client As HttpClient, ByVal query As String) As String
        Return client.GetStringAsync(Page & query).Result
    End Function

    ''' <summary>Posts the form of html back with the given event target and changed fields.</summary>
    Public Shared Function PostBack(ByVal client As HttpClient, ByVal query As String, ByVal html As String, ByVal target As String, ParamArray changes() As String) As String
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(html, "<input [^>]*>")
            Dim name As String = Attribute(input.Value, "name"), type As String = Attribute(input.Value, "type")
            If name IsNot Nothing AndAlso (type = "hidden" OrElse type = "text") Then fields(name) = If(Attribute(input.Value, "value"), "")
        Next
        fields("__EVENTTARGET") = target
        For i As Integer = 0 To changes.Length - 1 Step 2
            fields(changes(i)) = changes(i + 1)
        Next
        Dim response As HttpResponseMessage = client.PostAsync(Page & query, New FormUrlEncodedContent(fields)).Result
        Return response.EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result
    End Function

    Public Shared Function CallMethod(ByVal client As HttpClient, ByVal method As String, ByVal json As String) As String
        Dim content As New StringContent(json, Text.Encoding.UTF8, "application/json")
        Return client.PostAsync(Page & "/" & method, content).Result.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>The list's rows, each as its HTML.</summary>
    Public Shared Function Rows(ByVal html As String) As List(Of String)
        Return Regex.Split(html, "<tr class=""RwData"">").Skip(1).Select(Function(row) row.Substring(0, row.IndexOf("</tr>"))).ToList()
    End Function

    Public Shared Function IncidentNumbers(ByVal html As String) As List(Of String)
        Return Rows(html).Select(Function(row) Regex.Match(row, "INC-\d+").Value).ToList()
    End Function

    Public Shared Function Row(ByVal html As String, ByVal incidentNo As String) As String
        Return Rows(html).Single(Function(r) r.Contains(incidentNo))
    End Function

    ''' <summary>The text of each cell of a row, tags removed and white space folded.</summary>
    Public Shared Function Cells(ByVal row As String) As List(Of String)
        Return Regex.Matches(row, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline).Select(Function(m) Regex.Replace(Regex.Replace(m.Groups(1).Value, "<[^>]*>", " "), "\s+", " ").Trim()).ToList()
    End Function

    ''' <summary>The form name of the control with this ID in a row.</summary>
    Public Shared Function NameIn(ByVal row As String, ByVal id As String) As String
        Return Regex.Match(row, "name=""([^""]*\$" & id & ")""").Groups(1).Value
    End Function

    Public Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function
End Class
