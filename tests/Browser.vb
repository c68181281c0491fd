''' <summary>
''' Drives the site as a browser does: it keeps the session cookie, reads the form of the page it
''' was last sent, and posts that form back with its hidden fields, chosen list items and ticks.
''' </summary>
Public Class Browser

    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {
        .BaseAddress = New Uri(Environment.GetEnvironmentVariable("SITE_URL") & "/AdminPanel/")}
    Public Html As String
    Public Address As Uri
    ''' <summary>What the next post carries, read from the last page; a test changes it first.</summary>
    Public Form As Dictionary(Of String, String)

    Public Sub Open(ByVal page As String)
        Load(Client.GetAsync(page).Result)
    End Sub

    Public Sub SignIn()
        Open("login.aspx")
        Form("txtUser") = "admin"
        Form("txtPassword") = "admin"
        Click("btnLogin")
    End Sub

    ''' <summary>Posts the form as the named button does.</summary>
    Public Sub Click(ByVal button As String)
        Form(Name(button)) = button
        Load(Client.PostAsync(Address, New FormUrlEncodedContent(Form)).Result)
    End Sub

    ''' <summary>Chooses an item of a list that posts back when it changes.</summary>
    Public Sub Choose(ByVal list As String, ByVal value As String)
        Form(Name(list)) = value
        Form("__EVENTTARGET") = Name(list)
        Load(Client.PostAsync(Address, New FormUrlEncodedContent(Form)).Result)
    End Sub

    ''' <summary>The names of the form's fields whose ID is id, in the order of the page.</summary>
    Public Function Names(ByVal id As String) As List(Of String)
        Return Regex.Matches(Html, "name=""([^""]*)""").Select(Function(m) m.Groups(1).Value).
            Where(Function(n) n = id OrElse n.EndsWith("$" & id)).ToList()
    End Function

    Public Function Name(ByVal id As String) As String
        Return Names(id).Single()
    End Function

    Public Function Options(ByVal list As String) As String()
        Dim items As String = Regex.Match(Html, "<select name=""[^""]*" & list & """.*?</select>", RegexOptions.Singleline).Value
        Return Regex.Matches(items, ">([^<]*)</option>").Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    ''' <summary>The grid, one line an object: its title, then its actions, a ticked one with a *.</summary>
    Public Function Grid() As String()
        Return Regex.Split(Html, "lblObjectTitle[^>]*>").Skip(1).Select(Function(row) row.Substring(0, row.IndexOf("<"c)) & ":" &
            String.Concat(Regex.Matches(row, "<td>([^<]*)</td><td>\s*<input[^>]*type=""checkbox""([^>]*)>").
                Select(Function(m) " " & m.Groups(1).Value & If(m.Groups(2).Value.Contains("checked"), "*", "")))).ToArray()
    End Function

    ''' <summary>Ticks or clears the box of an action in the row of an object.</summary>
    Public Sub Tick(ByVal title As String, ByVal action As String, ByVal ticked As Boolean)
        Dim row As String = Regex.Split(Html, "lblObjectTitle[^>]*>").Single(Function(r) r.StartsWith(title & "<"))
        Dim box As String = Regex.Match(row, "<td>" & action & "</td><td>\s*<input[^>]*name=""([^""]*)""").Groups(1).Value
        If ticked Then Form(box) = "on" Else Form.Remove(box)
    End Sub

    Public Function Message() As String
        Return Regex.Match(Html, "lblError""[^>]*>([^<]*)<").Groups(1).Value
    End Function

    Private Sub Load(ByVal response As HttpResponseMessage)
        response.EnsureSuccessStatusCode()
        Address = response.RequestMessage.RequestUri
        Html = response.Content.ReadAsStringAsync().Result
        Form = New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input ([^>]*)>")
            Dim attributes = Regex.Matches(input.Value, "(\w+)=""([^""]*)""").ToDictionary(Function(m) m.Groups(1).Value, Function(m) WebUtility.HtmlDecode(m.Groups(2).Value))
            Select Case attributes("type")
                Case "submit"
                Case "checkbox"
                    If attributes.ContainsKey("checked") Then Form(attributes("name")) = "on"
                Case Else
                    Form(attributes("name")) = If(attributes.ContainsKey("value"), attributes("value"), "")
            End Select
        Next
        For Each list As Match In Regex.Matches(Html, "<select name=""([^""]*)"".*?</select>", RegexOptions.Singleline)
            Dim chosen As Match = Regex.Match(list.Value, "<option selected=""selected"" value=""([^""]*)""")
            Form(list.Groups(1).Value) = If(chosen.Success, chosen, Regex.Match(list.Value, "<option value=""([^""]*)""")).Groups(1).Value
        Next
    End Sub

End Class
