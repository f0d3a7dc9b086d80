'Talks HTTP to the site that start.sh serves, and reads table kunde to see what a sign-up stored
Public Class WebShopTests

    ''' <summary>
    ''' Passing False leaves the 302 of a successful sign-up unfollowed, so its status and Location
    ''' can be checked. The cookie container keeps the session cookie, so one client keeps one
    ''' session and one basket.
    ''' </summary>
    Private Shared Function nyKlient(Optional ByVal foelgOmdirigering As Boolean = True) As HttpClient
        Dim handler As New HttpClientHandler With {.AllowAutoRedirect = foelgOmdirigering, .CookieContainer = New CookieContainer}
        Return New HttpClient(handler) With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}
    End Function

    Private Shared Function hent(ByVal klient As HttpClient, ByVal url As String) As String
        ' Blocks on Result; GetStringAsync throws on a non-success status, so a failing page fails
        ' the test.
        Return klient.GetStringAsync(url).Result
    End Function

    Private Shared Function find(ByVal html As String, ByVal moenster As String) As String
        ' Returns group 1 of the first match, HTML-decoded, and an empty string when nothing
        ' matches; Singleline lets .*? cross line breaks.
        Return System.Web.HttpUtility.HtmlDecode(Regex.Match(html, moenster, RegexOptions.Singleline).Groups(1).Value)
    End Function

    Private Shared Function opretBruger(ByVal klient As HttpClient, ByVal navn As String, ByVal brugernavn As String) As HttpResponseMessage
        ' The form is fetched first so the post can send back its __VIEWSTATE and
        ' __EVENTVALIDATION, which WebForms needs to treat it as a click on btnOpretBruger.
        Dim side As String = hent(klient, "nyBruger.aspx")
        Dim felter As New Dictionary(Of String, String) From {
            {"__VIEWSTATE", find(side, "id=""__VIEWSTATE"" value=""([^""]*)""")},
            {"__EVENTVALIDATION", find(side, "id=""__EVENTVALIDATION"" value=""([^""]*)""")},
            {"txtNavn", navn}, {"txtAdresse", "Vejen 1"}, {"txtTelefonnummer", "12345678"}, {"txtEmail", "kunde@example.dk"},
            {"txtBrugernavn", brugernavn}, {"txtKodeord1", "hemmelig"}, {"txtKodeord2", "hemmelig"}, {"btnOpretBruger", "Opret bruger"}}
        Return klient.PostAsync("nyBruger.aspx", New FormUrlEncodedContent(felter)).Result
    End Function

    ''' <summary>
    ''' Returns kolonne for every kunde row with this username, so an empty list means nothing was
    ''' stored. kolonne is joined into the SQL, while the username goes in as a parameter.
    ''' </summary>
    Private Shared Function kundeFelt(ByVal brugernavn As String, Optional ByVal kolonne As String = "kundeNavn") As List(Of String)
        Dim vaerdier As New List(Of String)
        Using forbindelse As New NpgsqlConnection("Host=127.0.0.1;Database=webshop;Username=webshop;Password=webshop")
            forbindelse.Open()
            Using kommando As New NpgsqlCommand("SELECT " & kolonne & " FROM kunde WHERE kundeBrugernavn = @brugernavn", forbindelse)
                kommando.Parameters.AddWithValue("brugernavn", brugernavn)
                Using laeser As NpgsqlDataReader = kommando.ExecuteReader()
                    While laeser.Read()
                        vaerdier.Add(laeser.GetString(0))
                    End While
                End Using
            End Using
        End Using
        Return vaerdier
    End Function

    <Fact>
    Public Sub SignUpStoresTheCustomerAsTypedAndGoesToTheFrontPage()
        ' The apostrophe checks that quotes are stored as typed; the GUID keeps the username
        ' unique on each run.
        Dim brugernavn As String = "o'hara-" & Guid.NewGuid().ToString("N")
        Dim svar As HttpResponseMessage = opretBruger(nyKlient(False), "Anne O'Hara", brugernavn)

        Assert.Equal(HttpStatusCode.Found, svar.StatusCode)
        Assert.EndsWith("default.aspx", svar.Headers.Location.OriginalString)
        Assert.Equal({"Anne O'Hara"}, kundeFelt(brugernavn))
        'Only a salt and the PBKDF2 hash of the password are stored
        Dim gemt As Byte() = Convert.FromBase64String(kundeFelt(brugernavn, "kundeKodeord").Single())
        ' The Base64 value holds a 16-byte salt followed by the 20-byte hash, derived with 10000
        ' iterations.
        Assert.Equal(gemt.Skip(16), New System.Security.Cryptography.Rfc2898DeriveBytes("hemmelig", gemt.Take(16).ToArray(), 10000).GetBytes(20))

        'The validators hold on the server too: an empty name adds no row
        brugernavn = "tom-" & Guid.NewGuid().ToString("N")
        ' 200 rather than 302 means the form was shown again instead of redirecting.
        Assert.Equal(HttpStatusCode.OK, opretBruger(nyKlient(False), "", brugernavn).StatusCode)
        Assert.Empty(kundeFelt(brugernavn))
    End Sub

    <Fact>
    Public Sub TakenUsernameIsRefusedAndAddsNoRow()
        ' The < must come back HTML-encoded as &lt; in the refusal page.
        Dim brugernavn As String = "kunde<3-" & Guid.NewGuid().ToString("N")
        opretBruger(nyKlient(), "Første", brugernavn)
        Dim svar As HttpResponseMessage = opretBruger(nyKlient(False), "Anden", brugernavn)

        Assert.Equal(HttpStatusCode.OK, svar.StatusCode)
        Dim side As String = svar.Content.ReadAsStringAsync().Result
        Assert.Contains("er allerede taget", find(side, "<span id=""lblBesked"">(.*?)</span>"))
        Assert.Contains("'kunde&lt;3-", side)
        ' The name stays Første, so the refused sign-up neither added a row nor overwrote the
        ' first one.
        Assert.Equal({"Første"}, kundeFelt(brugernavn))
    End Sub

    <Fact>
    Public Sub VisvareShowsTheWareAndItsBasketLink()
        Dim side As String = hent(nyKlient(), "Visvare.aspx?vareid=2")

        Assert.Equal("Te-æske", find(side, "<span id=""lblNavn"">(.*?)</span>"))
        Assert.Equal("Trææske med seks rum til tebreve", find(side, "<span id=""lblBeskrivelse"">(.*?)</span>"))
        Assert.Contains("129.00", find(side, "<span id=""lblPris"">(.*?)</span>"))
        Assert.Equal("default.aspx?handling=tilfoej&vareid=2", find(side, "id=""linkTilKurv"" href=""([^""]*)"""))
    End Sub

    <Fact>
    Public Sub TwoWaresAddedThroughTheLinkStandInTheSameBasket()
        Dim klient As HttpClient = nyKlient()
        Dim forside As String = hent(klient, "default.aspx")
        Assert.Contains("<a href=""Visvare.aspx?vareid=3"">Viskestykke</a>", forside)

        For Each vareid As String In {"1", "3"}
            ' Follows each ware's own basket link, so Visvare's link and default.aspx's tilfoej
            ' handling are tested together in one session.
            forside = hent(klient, find(hent(klient, "Visvare.aspx?vareid=" & vareid), "id=""linkTilKurv"" href=""([^""]*)"""))
        Next
        'A number that no ware has adds nothing
        forside = hent(klient, "default.aspx?handling=tilfoej&vareid=999")

        Dim kurv As String = find(forside, "<ul id=""lstKurv"">(.*?)</ul>")
        ' Two items, from wares 1 and 3; 999 matches no ware and adds nothing.
        Assert.Equal(2, Regex.Matches(kurv, "<li>").Count)
        Assert.Contains("Kaffekop - 49.95 kr.", kurv)
        Assert.Contains("Viskestykke - 35.50 kr.", kurv)
    End Sub

End Class
