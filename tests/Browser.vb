Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>Works the page over HTTP as a browser posts it: the form's fields go back with the changes a user makes.</summary>
Friend Class Browser
    Friend Const PagePath As String = "/PharmacyStore/IndentPreparation2.aspx"
    ''' <summary>
    ''' The server address comes from INDENT_URL when that variable is set.
    ''' </summary>
    Private Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("INDENT_URL"), "http://127.0.0.1:8090")
    ''' <summary>
    ''' The cookie container carries the session cookie from sign-in to later requests, so each
    ''' Browser is a separate session.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Friend Page As String
    Friend Address As Uri

    Friend Shared Function SignedIn() As Browser
        Dim browser As New Browser()
        ' Posts the sign-in form; on success the client follows the redirect to ReturnUrl.
        browser.Send(browser.Request(HttpMethod.Post, "/Login.aspx?ReturnUrl=" & WebUtility.UrlEncode(PagePath), "user=U1&store=ST1&hospital=H1"))
        Return browser
    End Function

    Friend Function Request(method As HttpMethod, path As String, Optional form As String = Nothing) As HttpRequestMessage
        Dim message As New HttpRequestMessage(method, BaseUrl & path)
        If form IsNot Nothing Then message.Content = New StringContent(form, Encoding.UTF8, "application/x-www-form-urlencoded")
        Return message
    End Function

    Friend Function Send(message As HttpRequestMessage) As String
        Dim response As HttpResponseMessage = client.SendAsync(message).Result
        ' RequestMessage is the last request after any redirects, so Address is the final URL.
        Address = response.RequestMessage.RequestUri
        Page = response.Content.ReadAsStringAsync().Result
        ' Any non-success status fails the test, with the response body as its message.
        Assert.True(response.IsSuccessStatusCode, Page)
        Return Page
    End Function

    Friend Function Open() As String
        Return Send(Request(HttpMethod.Get, PagePath))
    End Function

    Private Shared Function Attr(tag As String, name As String) As String
        ' Only name="value" with double quotes and leading whitespace is found. The value is
        ' HTML-decoded, so value="a&amp;b" gives a&b, and a missing attribute gives Nothing.
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    ''' <summary>The fields the browser would post: no buttons, no disabled inputs, no unchecked boxes.</summary>
    Friend Function Fields() As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Page, "<input[^>]*>")
            Dim name As String = Attr(m.Value, "name"), type As String = If(Attr(m.Value, "type"), "text")
            ' Buttons are left out because a browser sends only the clicked one, which Post adds.
            If name Is Nothing OrElse {"submit", "image", "button"}.Contains(type) OrElse Attr(m.Value, "disabled") IsNot Nothing Then Continue For
            If type = "checkbox" Then
                ' A checked box with no value posts "on", as browsers do.
                If Attr(m.Value, "checked") IsNot Nothing Then result(name) = If(Attr(m.Value, "value"), "on")
            Else
                result(name) = If(Attr(m.Value, "value"), "")
            End If
        Next
        ' Only selects whose first attribute is name are found.
        For Each m As Match In Regex.Matches(Page, "<select name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim chosen As Match = Regex.Match(m.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            ' Without a selected option the first option is posted, as a browser defaults; a
            ' select with no options posts an empty string.
            If Not chosen.Success Then chosen = Regex.Match(m.Groups(2).Value, "<option value=""([^""]*)""")
            result(m.Groups(1).Value) = WebUtility.HtmlDecode(chosen.Groups(1).Value)
        Next
        For Each m As Match In Regex.Matches(Page, "<textarea name=""([^""]*)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            ' Textarea content is HTML-decoded, and a later field with the same name overwrites an
            ' earlier one.
            result(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return result
    End Function

    ''' <summary>Posts the form back with the changes; a name ending in "." clicks that image button.</summary>
    Friend Function Post(ParamArray changes() As String) As String
        Dim form As Dictionary(Of String, String) = Fields()
        ' changes are name/value pairs; an image-button name still takes a whole pair and its
        ' second element is ignored, as in Post("btSave.", "", "qty", "5").
        For i As Integer = 0 To changes.Length - 1 Step 2
            If changes(i).EndsWith(".") Then
                ' ASP.NET recognises an image-button click by the name.x and name.y fields.
                form(changes(i) & "x") = "4"
                form(changes(i) & "y") = "4"
            Else
                form(changes(i)) = changes(i + 1)
            End If
        Next
        Return Send(Request(HttpMethod.Post, PagePath, String.Join("&", form.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value)))))
    End Function

    ''' <summary>The name of the footer's (the repeater's last item's) control with this id.</summary>
    Friend Function Footer(id As String) As String
        ' Last throws when the footer has no such control.
        Return Names("RptAddItems", id).Last()
    End Function

    Friend Function Names(repeater As String, id As String) As List(Of String)
        ' Matches repeater names such as RptAddItems$ctl03$ followed by the id. repeater and id go
        ' into the regex unescaped, so they must be plain names.
        Return Regex.Matches(Page, "name=""(" & repeater & "\$ctl\d+\$" & id & ")""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    ''' <summary>The values of the inputs whose name ends with $id (or is id), in page order.</summary>
    Friend Function Values(id As String) As List(Of String)
        ' Attributes may come in any order, and an input without a value gives an empty string.
        Return Regex.Matches(Page, "<input[^>]*\sname=""(?:[^""]*\$)?" & id & """[^>]*>").Cast(Of Match).Select(Function(m) If(Attr(m.Value, "value"), "")).ToList()
    End Function

    ''' <summary>The messages the response's scripts show.</summary>
    Friend Function Messages() As List(Of String)
        ' Takes the second quoted argument of each ShowError call, trimmed.
        Return Regex.Matches(Page, "ShowError\('[^']*','([^']*)'\)").Cast(Of Match).Select(Function(m) m.Groups(1).Value.Trim()).ToList()
    End Function

    ''' <summary>Calls a page method as the browser's script does, and returns its answer's "d".</summary>
    Friend Function CallMethod(method As String, json As String) As Object
        Dim message As HttpRequestMessage = Request(HttpMethod.Post, PagePath & "/" & method)
        message.Content = New StringContent(json, Encoding.UTF8, "application/json")
        Dim answer As String = Send(message)
        ' ASP.NET page methods wrap their result in a JSON object under "d"; the value comes back
        ' as JavaScriptSerializer deserialised it.
        Return CType(New System.Web.Script.Serialization.JavaScriptSerializer().DeserializeObject(answer), Dictionary(Of String, Object))("d")
    End Function

End Class
