' Talks to the running site (./site start) as a browser does.
Module Site
    Public Const PageUrl As String = "http://127.0.0.1:8080/RadiologyBillSearch.aspx"
    Public ReadOnly Client As New HttpClient()

    Public Function GetPage() As String
        Return Client.GetStringAsync(PageUrl).Result
    End Function

    ' Posts the form of page back with its hidden state, the given fields and the button that was clicked.
    Public Function Post(page As String, button As String, ParamArray fields() As String) As String
        Dim form As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(page, "name=""(__\w+)"" id=""\w+"" value=""([^""]*)""")
            form(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        form("__EVENTTARGET") = button
        For i = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Dim response = Client.PostAsync(PageUrl, New FormUrlEncodedContent(form)).Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ' Calls the page method name with a JSON body and returns the JSON answer.
    Public Function CallPageMethod(name As String, body As String) As String
        Dim response = Client.PostAsync(PageUrl & "/" & name, New StringContent(body, Encoding.UTF8, "application/json")).Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ' The bill list's rows, each as the texts that its cells show.
    Public Function Rows(page As String) As List(Of String())
        Return (From row As Match In Regex.Matches(page, "<tr onclick=""CollectSample\(this\);"">(.*?)</tr>", RegexOptions.Singleline)
                Select (From cell As Match In Regex.Matches(row.Groups(1).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline)
                        Select Regex.Replace(cell.Groups(1).Value, "(?s)<div[^>]*display:none.*?</div>|<[^>]+>|\s+", " ").Trim()).ToArray()).ToList()
    End Function
End Module
