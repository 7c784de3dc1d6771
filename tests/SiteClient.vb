Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>A browser's part against the started site (host/start): signs in through the stand-in, opens the
''' page and posts its form back as the browser would, with its hidden fields and view state.</summary>
Public Class SiteClient
    ''' <summary>
    ''' The address the started site listens on.
    ''' </summary>
    Public Const Base As String = "http://127.0.0.1:8080"
    ''' <summary>
    ''' Opens the page for admitted patient PT1001 on admission IP5001 with doctor D001.
    ''' </summary>
    Public Const Admitted As String = "/NS/SurgeryRequest.aspx?Pt_No=PT1001&IpNo=IP5001&AdmitDate=&DoCode=D001"

    ''' <summary>
    ''' The cookie container carries the session cookie from request to request, so the sign-in
    ''' persists.
    ''' </summary>
    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
    Public Property Html As String
    Public Property Url As String
    ''' <summary>
    ''' The current form's values, rebuilt on every Load and posted back by PostBack.
    ''' </summary>
    Public ReadOnly Fields As New Dictionary(Of String, String)

    Public Shared Function SignedIn(Optional ByVal path As String = Admitted) As SiteClient
        Dim site As New SiteClient
        ' An unsigned session is redirected to the sign-in page. HttpClient follows the redirect,
        ' so Url ends up as the sign-in URL carrying ReturnUrl.
        site.Open(path)
        ' Posting the codes stores them in the session and redirects back to the page.
        site.Send(site.Url, "UserCode=U1&HoCode=H01&OutletCode=OU01")
        Return site
    End Function

    Public Sub Open(ByVal path As String)
        Load(_client.GetAsync(Base & path).Result)
    End Sub

    Private Sub Send(ByVal url As String, ByVal body As String)
        Load(_client.PostAsync(url, New StringContent(body, Encoding.UTF8, "application/x-www-form-urlencoded")).Result)
    End Sub

    Private Sub Load(ByVal response As HttpResponseMessage)
        ' Checked after redirects have been followed; any final status other than 200 fails the
        ' test.
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        ' The final URL after redirects is where later posts go, just as a browser posts a form
        ' back to its own page.
        Url = response.RequestMessage.RequestUri.ToString
        Html = response.Content.ReadAsStringAsync().Result
        Fields.Clear()
        For Each m As Match In Regex.Matches(Html, "<input\b([^>]*)>")
            Dim a = Attributes(m.Groups(1).Value)
            ' An input without a type counts as text. Checkboxes and buttons are left out, so a
            ' button is posted only when Click adds it.
            If a.ContainsKey("name") AndAlso {"text", "hidden"}.Contains(If(a.ContainsKey("type"), a("type"), "text")) Then
                Fields(a("name")) = If(a.ContainsKey("value"), a("value"), "")
            End If
        Next
        For Each m As Match In Regex.Matches(Html, "<select\b[^>]*name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            ' If no option is marked selected, the first option's value is used, as a browser
            ' would. The pattern expects selected before value.
            Dim selected = Regex.Match(m.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            Fields(m.Groups(1).Value) = If(selected.Success, selected, Regex.Match(m.Groups(2).Value, "<option value=""([^""]*)""")).Groups(1).Value
        Next
        For Each m As Match In Regex.Matches(Html, "<textarea\b[^>]*name=""([^""]+)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            ' Textarea content is HTML-decoded and trimmed before it is posted back.
            Fields(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value.Trim)
        Next
    End Sub

    Private Shared Function Attributes(ByVal text As String) As Dictionary(Of String, String)
        Dim a As New Dictionary(Of String, String)
        ' Only double-quoted attributes are read, and attribute names are lower-cased so lookups
        ' ignore case.
        For Each m As Match In Regex.Matches(text, "([\w-]+)=""([^""]*)""")
            a(m.Groups(1).Value.ToLower) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return a
    End Function

    ''' <summary>The full name of the index-th control whose name ends with $suffix (or is suffix).</summary>
    Public Function Name(ByVal suffix As String, Optional ByVal index As Integer = 0) As String
        ' ASP.NET names nested controls like ctl00$Main$txtName, so matching "$" plus the suffix
        ' finds them. Distinct keeps repeated names once, and index picks among controls repeated
        ' across rows.
        Dim names = Regex.Matches(Html, "name=""([^""]*)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).
            Where(Function(n) n = suffix OrElse n.EndsWith("$" & suffix)).Distinct().ToList()
        ' Fails with the suffix and index when there are too few matching controls.
        Assert.True(names.Count > index, "no control " & suffix & " #" & index)
        Return names(index)
    End Function

    Public Function Value(ByVal suffix As String, Optional ByVal index As Integer = 0) As String
        Return Fields(Name(suffix, index))
    End Function

    Public Sub SetValue(ByVal suffix As String, ByVal text As String, Optional ByVal index As Integer = 0)
        Fields(Name(suffix, index)) = text
    End Sub

    Private Sub PostBack(ByVal extra As String)
        ' Posts every field URL-encoded, including view state and the hidden fields, followed by
        ' the event's own pair.
        Dim body = String.Join("&", Fields.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value)))
        Send(Url, body & "&" & extra)
    End Sub

    ''' <summary>A submit button (Button).</summary>
    Public Sub Click(ByVal suffix As String, Optional ByVal index As Integer = 0)
        Dim n = Name(suffix, index)
        ' Posting the button's name marks it as the button that was clicked; the value does not
        ' matter.
        PostBack(WebUtility.UrlEncode(n) & "=x")
    End Sub

    ''' <summary>An image button (ImageButton): the browser posts where it was clicked.</summary>
    Public Sub ClickImage(ByVal suffix As String, Optional ByVal index As Integer = 0)
        Dim n = WebUtility.UrlEncode(Name(suffix, index))
        ' An image button posts name.x and name.y instead of its name.
        PostBack(n & ".x=5&" & n & ".y=5")
    End Sub

    ''' <summary>What a control's __doPostBack posts.</summary>
    Public Sub DoPostBack(ByVal target As String)
        ' __EVENTTARGET names the control that raised the postback. It stays in Fields until the
        ' next Load rebuilds them.
        Fields("__EVENTTARGET") = target
        PostBack("")
    End Sub

    Public Function Warned(ByVal message As String) As Boolean
        ' Looks for the exact script the page emits for a warning; the message must match it
        ' character for character.
        Return Html.Contains("ShowError('Warning','" & message & "');")
    End Function

    ''' <summary>The earlier-requests table row of a request item.</summary>
    Public Function PreviousRow(ByVal slno As String) As String
        ' Splitting on "<tr>" gives one piece per row. The match is the row whose hidItemSlno
        ' field holds slno. Returns Nothing when no row has it.
        Return Html.Split({"<tr>"}, StringSplitOptions.None).FirstOrDefault(Function(r) Regex.IsMatch(r, "\$hidItemSlno""[^>]*value=""" & slno & """"))
    End Function
End Class
