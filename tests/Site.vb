' A browser's session on the started site, and the site's database.
Public Class Site
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("PETTYCASH_URL"), "http://127.0.0.1:8086")
    Private Const ConnectionString As String = "Host=127.0.0.1;Port=55432;Database=pettycash;Username=postgres"

    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
    Public Html As String
    Public Address As Uri

    Public Sub SignIn(ByVal userCode As String, Optional ByVal counter As String = "IP1")
        ' From the sign-in page that the site sent the browser to, or straight to it.
        Dim signInPage As String = If(Address IsNot Nothing AndAlso Address.AbsolutePath = "/Login.aspx", Address.PathAndQuery, "/Login.aspx")
        Send(HttpMethod.Post, signInPage, New Dictionary(Of String, String) From {{"UserCode", userCode}, {"HoCode", "MH"}, {"IpCounter", counter}})
    End Sub

    Public Function Open(Optional ByVal serial As String = Nothing) As String
        Return Send(HttpMethod.Get, "/IP/PettyCash.aspx" & If(serial Is Nothing, "", "?pccslno=" & serial), Nothing)
    End Function

    ' Posts the page back as the browser does when a script runs __doPostBack(target) in the update panel.
    Public Function PostBack(ByVal target As String, ByVal changes As Dictionary(Of String, String)) As String
        Dim fields As Dictionary(Of String, String) = Form()
        For Each change In changes
            fields(change.Key) = change.Value
        Next
        fields("__EVENTTARGET") = target
        fields("ScriptManager1") = "UpdatePanel1|" & target
        fields("__ASYNCPOST") = "true"
        Return Send(HttpMethod.Post, Address.PathAndQuery, fields)
    End Function

    ' Calls a page method of the page as its scripts do, and returns the JSON answer.
    Public Function PageMethod(ByVal name As String, ByVal json As String) As String
        Dim content As New StringContent(json, Text.Encoding.UTF8, "application/json")
        Return client.PostAsync(BaseUrl & "/IP/PettyCash.aspx/" & name, content).Result.Content.ReadAsStringAsync().Result
    End Function

    Private Function Send(ByVal method As HttpMethod, ByVal path As String, ByVal fields As Dictionary(Of String, String)) As String
        Dim request As New HttpRequestMessage(method, BaseUrl & path)
        If fields IsNot Nothing Then request.Content = New FormUrlEncodedContent(fields)
        If fields IsNot Nothing AndAlso fields.ContainsKey("__ASYNCPOST") Then request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Dim response As HttpResponseMessage = client.SendAsync(request).Result
        Address = response.RequestMessage.RequestUri
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ' The fields that a browser sends with the form: inputs and selects that are not buttons or disabled.
    Public Function Form() As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input\b[^>]*>")
            If Regex.IsMatch(tag.Value, "type=""(button|submit)""|disabled") Then Continue For
            fields(Attribute(tag.Value, "name")) = Attribute(tag.Value, "value")
        Next
        For Each sel As Match In Regex.Matches(Html, "<select\b[^>]*name=""(\w+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim chosen As Match = Regex.Match(sel.Groups(2).Value, "<option[^>]*selected[^>]*>")
            If Not chosen.Success Then chosen = Regex.Match(sel.Groups(2).Value, "<option[^>]*>")
            fields(sel.Groups(1).Value) = Attribute(chosen.Value, "value")
        Next
        Return fields
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, "\b" & name & "=""([^""]*)""").Groups(1).Value)
    End Function

    ' The text of a label, or the value of an input, as the page shows it now.
    Public Function Shown(ByVal id As String) As String
        Dim label As Match = Regex.Match(Html, "<label id=""" & id & """[^>]*>(.*?)</label>", RegexOptions.Singleline)
        If label.Success Then Return label.Groups(1).Value.Trim()
        Return Attribute(Regex.Match(Html, "<input[^>]*id=""" & id & """[^>]*>").Value, "value")
    End Function

    Public Shared Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using con As New Npgsql.NpgsqlConnection(ConnectionString), cmd As New Npgsql.NpgsqlCommand(sql, con)
            con.Open()
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, values(i))
            Next
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            Return dt
        End Using
    End Function
End Class
