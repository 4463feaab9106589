''' <summary>
''' Drives the running site (SITE_URL) as a browser does: signs in through the stand-in sign-in, then
''' posts the page's form back with its hidden fields and the values shown, as the user changed them.
''' </summary>
Public Class Browser

    Private Const Prefix As String = "ctl00$CPH_HelpDesk$"
    Private Shared ReadOnly Site As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Private ReadOnly Changes As New Dictionary(Of String, String)

    Public Property Html As String

    Public Sub New(userId As String, Optional accountId As Integer = 1)
        Html = Client.GetStringAsync(Site & "/SignIn.ashx?UserId=" & userId & "&CustomerId=1&AccountId=" & accountId & "&OrgElementId=7").Result
    End Sub

    ''' <summary>Types into a text box, ticks a check box ("on") or picks a list entry without posting back.</summary>
    Public Sub SetValue(control As String, value As String)
        Changes(Prefix & control) = value
    End Sub

    ''' <summary>Picks an entry of a list that posts back at once.</summary>
    Public Sub Choose(list As String, value As String)
        SetValue(list, value)
        Post(Prefix & list, Nothing)
    End Sub

    Public Sub Click(button As String)
        Post("", Prefix & button)
    End Sub

    Private Sub Post(eventTarget As String, button As String)
        Dim form As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]+"" value=""([^""]*)""")
            form(m.Groups(1).Value) = m.Groups(2).Value
        Next
        For Each m As Match In Regex.Matches(Html, "<select name=""([^""]+)""")
            form(m.Groups(1).Value) = Selected(m.Groups(1).Value.Substring(Prefix.Length))
        Next
        For Each m As Match In Regex.Matches(Html, "<input type=""text""(?: value=""([^""]*)"")?[^>]* name=""([^""]+)""")
            form(m.Groups(2).Value) = WebUtility.HtmlDecode(m.Groups(1).Value)
        Next
        For Each m As Match In Regex.Matches(Html, "<textarea[^>]* name=""([^""]+)""[^>]*>\r?\n?([^<]*)</textarea>")
            form(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        For Each m As Match In Regex.Matches(Html, "type=""checkbox"" name=""([^""]+)"" checked=""checked""")
            form(m.Groups(1).Value) = "on"
        Next
        For Each change In Changes
            form(change.Key) = change.Value
        Next
        Changes.Clear()
        form("__EVENTTARGET") = eventTarget
        If button IsNot Nothing Then form(button) = "x"
        Dim response = Client.PostAsync(Site & "/DepositeAccountRequest.aspx", New FormUrlEncodedContent(form)).Result
        Html = response.Content.ReadAsStringAsync().Result
    End Sub

    Private Function ListMarkup(list As String) As Match
        Return Regex.Match(Html, "<select name=""" & Regex.Escape(Prefix & list) & """.*?</select>", RegexOptions.Singleline)
    End Function

    ''' <summary>The texts of a list's entries, or Nothing when the list is not rendered.</summary>
    Public Function Options(list As String) As String()
        Dim m As Match = ListMarkup(list)
        If Not m.Success Then Return Nothing
        Return Regex.Matches(m.Value, "<option[^>]*>([^<]*)</option>").Cast(Of Match)().Select(Function(o) o.Groups(1).Value).ToArray()
    End Function

    ''' <summary>The value of a list's selected entry: the first entry when none is marked.</summary>
    Public Function Selected(list As String) As String
        Dim m As Match = ListMarkup(list)
        Dim chosen As Match = Regex.Match(m.Value, "<option selected=""selected"" value=""([^""]*)""")
        If chosen.Success Then Return chosen.Groups(1).Value
        Return Regex.Match(m.Value, "<option value=""([^""]*)""").Groups(1).Value
    End Function

    Public Function Rendered(control As String) As Boolean
        Return Html.Contains("id=""ctl00_CPH_HelpDesk_" & control & """")
    End Function

    ''' <summary>The messages that the page shows as alerts when it loads.</summary>
    Public Function Alerts() As String()
        Return Regex.Matches(Html, "alert\(""((?:[^""\\]|\\.)*)""\);").Cast(Of Match)().Select(Function(m) Regex.Unescape(m.Groups(1).Value)).ToArray()
    End Function

End Class
