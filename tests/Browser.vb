Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A browser on the started site: it signs in through the stand-in, keeps the session cookie, and
''' posts a page's form back as the browser would, with __VIEWSTATE and __EVENTVALIDATION, firing
''' buttons and row commands the way their rendered markup fires them.
''' </summary>
Public Class Browser
    Public Shared ReadOnly Address As String = "http://" & Setting("LAUNDRY_ADDRESS", "127.0.0.1") & ":" & Setting("LAUNDRY_PORT", "8080") & "/"
    Public Const PagePath As String = "Laundry/IssueReceipt.aspx?Module=LAUNDRY"

    Private ReadOnly _client As HttpClient
    Public Property Url As String
    Public Property Html As String
    ''' <summary>The form's fields as the browser would post them, in the page's order.</summary>
    Public Property Fields As New List(Of KeyValuePair(Of String, String))

    ''' <summary>Signs in at that outlet; Nothing stays signed out.</summary>
    Public Sub New(Optional ByVal outletCode As String = "NS1")
        _client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {.BaseAddress = New Uri(Address)}
        If outletCode IsNot Nothing Then Send(HttpMethod.Post, "SignIn.aspx", {"UserCode", "ADMIN", "HoCode", "H01", "OutletCode", outletCode})
    End Sub

    Private Shared Function Setting(ByVal name As String, ByVal fallback As String) As String
        Return If(Environment.GetEnvironmentVariable(name), fallback)
    End Function

    Public Function Open(Optional ByVal path As String = PagePath) As Browser
        Send(HttpMethod.Get, path, Nothing)
        Return Me
    End Function

    Public Function GetText(ByVal path As String) As String
        Return _client.GetStringAsync(path).Result
    End Function

    Private Sub Send(ByVal method As HttpMethod, ByVal path As String, ByVal form As IEnumerable(Of String))
        Dim request As New HttpRequestMessage(method, path)
        If form IsNot Nothing Then
            Dim pairs As New List(Of KeyValuePair(Of String, String))
            Dim values As String() = form.ToArray()
            For i As Integer = 0 To values.Length - 1 Step 2
                pairs.Add(New KeyValuePair(Of String, String)(values(i), values(i + 1)))
            Next
            request.Content = New FormUrlEncodedContent(pairs)
        End If
        Dim response As HttpResponseMessage = _client.SendAsync(request).Result
        Html = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, path & " answered " & CInt(response.StatusCode) & ": " & Html)
        Assert.DoesNotContain("Exception stack trace", Html)
        Url = response.RequestMessage.RequestUri.PathAndQuery.TrimStart("/"c)
        ReadFields()
    End Sub

    ''' <summary>
    ''' The fields that a browser posts: text and hidden inputs that are not disabled, checked
    ''' checkboxes and the selected option of each list that the page's script leaves enabled.
    ''' </summary>
    Private Sub ReadFields()
        Fields.Clear()
        For Each m As Match In Regex.Matches(Html, "<input([^>]*)>|<select([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim attributes As String = m.Groups(1).Value & m.Groups(2).Value
            Dim name As String = Attribute(attributes, "name")
            If name Is Nothing OrElse attributes.Contains("disabled=""disabled""") OrElse attributes.Contains("aspNetDisabled") Then Continue For
            If m.Groups(2).Success Then
                Dim selected As Match = Regex.Match(m.Groups(3).Value, "<option selected=""selected"" value=""([^""]*)""")
                If Not selected.Success Then selected = Regex.Match(m.Groups(3).Value, "<option value=""([^""]*)""")
                Fields.Add(New KeyValuePair(Of String, String)(name, selected.Groups(1).Value))
                Continue For
            End If
            Dim type As String = If(Attribute(attributes, "type"), "text")
            If type = "checkbox" AndAlso attributes.Contains("checked=""checked""") Then
                Fields.Add(New KeyValuePair(Of String, String)(name, "on"))
            ElseIf type = "text" OrElse type = "hidden" Then
                Fields.Add(New KeyValuePair(Of String, String)(name, If(Attribute(attributes, "value"), "")))
            End If
        Next
    End Sub

    Private Shared Function Attribute(ByVal attributes As String, ByVal name As String) As String
        Dim m As Match = Regex.Match(attributes, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    ''' <summary>A field's value; a name ending in $ takes the item grid's entry row.</summary>
    Default Public Property Field(ByVal name As String) As String
        Get
            Return Fields.First(Function(f) f.Key = FieldName(name)).Value
        End Get
        Set(ByVal value As String)
            Dim key As String = FieldName(name)
            Dim index As Integer = Fields.FindIndex(Function(f) f.Key = key)
            If index < 0 Then
                Fields.Add(New KeyValuePair(Of String, String)(key, value))
            Else
                Fields(index) = New KeyValuePair(Of String, String)(key, value)
            End If
        End Set
    End Property

    Private Function FieldName(ByVal name As String) As String
        If Not name.StartsWith("$") Then Return name
        Return Regex.Match(Html, "name=""(rptItemSelection\$ctl\d+\" & name & ")""").Groups(1).Value
    End Function

    ''' <summary>
    ''' Clicks a button or image button by its name (a name starting with $ in the entry row),
    ''' posting the form the way its markup does.
    ''' </summary>
    Public Function Click(ByVal name As String) As Browser
        Dim key As String = FieldName(name)
        Dim button As String = Regex.Match(Html, "<input[^>]*name=""" & Regex.Escape(key) & """[^>]*>").Value
        Assert.False(button = "", "No button " & key)
        Dim form As New List(Of String)
        Dim target As String = ""
        If button.Contains("type=""image""") Then
            form.AddRange({key & ".x", "8", key & ".y", "8"})
        ElseIf button.Contains("__doPostBack") Then
            target = key
        Else
            form.AddRange({key, Attribute(button, "value")})
        End If
        For Each f As KeyValuePair(Of String, String) In Fields
            If f.Key = "__EVENTTARGET" Then
                form.AddRange({f.Key, target})
            Else
                form.AddRange({f.Key, f.Value})
            End If
        Next
        Send(HttpMethod.Post, Url, form)
        Return Me
    End Function

    ''' <summary>Fills the entry row as choosing the item in its list and typing the quantity does.</summary>
    Public Function AddItem(ByVal code As String, ByVal name As String, ByVal quantity As String) As Browser
        Me("$txtITEMS") = name
        Me("$txtITEMactiveList") = name
        Me("$txtITEMhideList") = code
        Me("$TxtStock") = Database.Scalar("SELECT lln_stock FROM ll_item WHERE itm_code = '" & code & "'")
        Me("$txtISSUEDquantity") = quantity
        Return Click("$imgAdd")
    End Function

    ''' <summary>The messages that the server's registered scripts show, as kind: text.</summary>
    Public ReadOnly Property Messages As List(Of String)
        Get
            Return Regex.Matches(Html, "ShowError\('(\w+)','((?:\\'|[^'])*)'\)").Select(Function(m) m.Groups(1).Value & ": " & Regex.Unescape(m.Groups(2).Value)).ToList()
        End Get
    End Property

    ''' <summary>The item grid's rows as "Sl No. name x quantity".</summary>
    Public ReadOnly Property Rows As List(Of String)
        Get
            Return Regex.Matches(Html, "\$(hidSLno|hidItemName|hidIssuedQuantity)""[^>]*value=""([^""]*)""").Select(Function(m) m.Groups(2).Value).
                Chunk(3).Select(Function(row) row(0) & ". " & row(1) & " x " & row(2)).ToList()
        End Get
    End Property

    ''' <summary>The search list's rows, their cells joined by |.</summary>
    Public ReadOnly Property SearchRows As List(Of String)
        Get
            Dim list As String = Regex.Match(Html, "<tbody>(.*?)</table>", RegexOptions.Singleline).Groups(1).Value
            Return Regex.Matches(list, "<tr>(.*?)</tr>", RegexOptions.Singleline).Select(Function(r) String.Join("|",
                Regex.Matches(r.Groups(1).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline).Select(Function(c) Regex.Replace(c.Groups(1).Value, "<[^>]*>|\s+", " ").Trim()))).ToList()
        End Get
    End Property

    ''' <summary>The rendered tag of the element with that id.</summary>
    Public Function Tag(ByVal id As String) As String
        Return Regex.Match(Html, "<\w+[^>]*\sid=""" & id & """[^>]*>").Value
    End Function
End Class
