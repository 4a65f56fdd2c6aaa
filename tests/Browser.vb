''' <summary>
''' Opens the site that start.sh serves with its own cookies, and posts the page back as the browser
''' does: with the hidden fields (view state) of the last answer and the values that a test sets.
''' </summary>
Public Class Browser
    Public Const Site As String = "http://127.0.0.1:8080/"
    Private Const Prefix As String = "ctl00$CPH_HelpDesk$"

    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer})
    Public Property Html As String

    Public Function Open(ByVal path As String) As String
        Html = client.GetStringAsync(Site & path).Result
        Return Html
    End Function

    ''' <summary>Posts the page back with the given control values, named by their IDs.</summary>
    Public Function PostBack(ParamArray ByVal values As String()) As String
        Dim fields As New Dictionary(Of String, String)
        For Each hidden As Match In Regex.Matches(Html, "<input type=""hidden"" name=""([^""]*)""[^>]*value=""([^""]*)""")
            fields(hidden.Groups(1).Value) = Web.HttpUtility.HtmlDecode(hidden.Groups(2).Value)
        Next
        For i As Integer = 0 To values.Length - 1 Step 2
            fields(Prefix & values(i)) = values(i + 1)
        Next
        Dim answer = client.PostAsync(Site & "MoneyTransfer.aspx", New FormUrlEncodedContent(fields)).Result
        Html = answer.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    Public Function Value(ByVal id As String) As String
        Dim tag As String = Regex.Match(Html, "<input[^>]*id=""ctl00_CPH_HelpDesk_" & id & """[^>]*>").Value
        Return Web.HttpUtility.HtmlDecode(Regex.Match(tag, "value=""([^""]*)""").Groups(1).Value)
    End Function

    Public Function Options(ByVal id As String) As String()
        Dim list As String = Regex.Match(Html, "<select[^>]*id=""ctl00_CPH_HelpDesk_" & id & """.*?</select>", RegexOptions.Singleline).Value
        Return (From item As Match In Regex.Matches(list, "<option[^>]*>([^<]*)</option>")
                Select Web.HttpUtility.HtmlDecode(item.Groups(1).Value)).ToArray()
    End Function
End Class
