' Runs against the site that ./start serves, signing in through the sign-in stand-in.
Public Class PageTests
    Const Site As String = "http://127.0.0.1:8080"

    Private Shared Function Sql(text As String, ParamArray values() As Object) As Object
        Using connection As New NpgsqlConnection("Host=127.0.0.1;Database=security;Username=security;Password=security")
            connection.Open()
            Using command As New NpgsqlCommand(text, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("p" & i, values(i))
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Creates a list holding the given number of empty password rows and returns its new ID. With
    ''' 0, generate_series yields no rows, so the list stays empty.
    ''' </summary>
    Private Shared Function NewList(passwords As Integer) As Integer
        Dim id As Integer = CInt(Sql("INSERT INTO PasswordLists (PasswordList, TreePath) VALUES ('Test list', '\Tests') RETURNING PasswordListID"))
        Sql("INSERT INTO Passwords (PasswordListID) SELECT @p0 FROM generate_series(1, @p1)", id, passwords)
        Return id
    End Function

    ''' <summary>
    ''' Each call makes a fresh random user ID, so tests share no rights. The user is granted the
    ''' 'Request Access to Passwords' feature only when asked.
    ''' </summary>
    Private Shared Function NewUser(canRequestAccess As Boolean) As String
        Dim user As String = Guid.NewGuid().ToString()
        If canRequestAccess Then Sql("INSERT INTO FeaturesAccess VALUES (@p0, 'Request Access to Passwords')", user)
        Return user
    End Function

    Private Shared Function NewClient() As HttpClient
        ' Redirects are not followed, so tests can read a redirect's Location header instead of
        ' the page it points to.
        Return New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})
    End Function

    ''' <summary>
    ''' The first request stores the user and the list in the session. The second must use the same
    ''' client, because the cookies it keeps tie both requests to that session.
    ''' </summary>
    Private Shared Async Function OpenPage(client As HttpClient, user As String, listID As Integer) As Task(Of HttpResponseMessage)
        Await client.GetAsync($"{Site}/stubs/signin.aspx?UserID={user}&PasswordListID={listID}")
        Return Await client.GetAsync(Site & "/insufficientpermissions3.aspx")
    End Function

    ''' <summary>
    ''' Each case names the element IDs that must appear, and the other IDs of the four must be
    ''' absent. For example, True with 0 passwords expects only NoPasswordsDiv.
    ''' </summary>
    <Theory>
    <InlineData(True, 2, "RequestListAccessDiv1 RequestAccessButton")>
    <InlineData(False, 2, "RequestListAccessDiv2")>
    <InlineData(True, 0, "NoPasswordsDiv")>
    Public Async Function ShowsOnlyTheMessageThatFits(canRequestAccess As Boolean, passwords As Integer, shown As String) As Task
        Using client As HttpClient = NewClient()
            Dim html As String = Await (Await OpenPage(client, NewUser(canRequestAccess), NewList(passwords))).Content.ReadAsStringAsync()
            For Each id As String In {"RequestListAccessDiv1", "RequestAccessButton", "RequestListAccessDiv2", "NoPasswordsDiv"}
                Assert.True(shown.Split(" "c).Contains(id) = html.Contains($"id=""{id}"""), id)
            Next
            ' The style block must sit inside the head element.
            Assert.Matches("<head[^>]*>[\s\S]*<style[\s\S]*</head>", html)
        End Using
    End Function

    <Fact>
    Public Async Function RedirectsWhenTheListDoesNotExist() As Task
        Using client As HttpClient = NewClient()
            ' List ID 0 is expected to match no list, so the page should redirect instead of
            ' rendering.
            Dim response As HttpResponseMessage = Await OpenPage(client, NewUser(True), 0)
            Assert.Equal("/passwords/shared/default.aspx", response.Headers.Location?.OriginalString)
        End Using
    End Function

    <Fact>
    Public Async Function RequestAccessButtonSendsTheUserOnToRequestAccess() As Task
        Using client As HttpClient = NewClient()
            Dim html As String = Await (Await OpenPage(client, NewUser(True), NewList(1))).Content.ReadAsStringAsync()
            ' Builds a WebForms postback that clicks the button. The hidden view state and event
            ' validation values are copied from the rendered page and HTML-decoded.
            Dim fields As New Dictionary(Of String, String) From {{"__EVENTTARGET", "RequestAccessButton"}, {"__EVENTARGUMENT", ""}}
            For Each name As String In {"__VIEWSTATE", "__EVENTVALIDATION"}
                fields(name) = WebUtility.HtmlDecode(Regex.Match(html, $"id=""{name}"" value=""([^""]*)""").Groups(1).Value)
            Next
            Dim response As HttpResponseMessage = Await client.PostAsync(Site & "/insufficientpermissions3.aspx", New FormUrlEncodedContent(fields))
            Assert.Equal("/passwords/shared/requestpasswordssearch.aspx", response.Headers.Location?.OriginalString)
        End Using
    End Function
End Class
