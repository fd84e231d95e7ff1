Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports MySqlConnector

''' <summary>A page of the served site, and the postbacks a user makes on it.</summary>
Public Class SitePage
    ''' <summary>
    ''' Ends with a slash, so page names and query strings are appended directly.
    ''' </summary>
    Public Const Root As String = "http://127.0.0.1:8080/"
    ''' <summary>
    ''' The posted-name prefix of the controls. Text and Items match the client id instead, which
    ''' uses "_" in place of "$".
    ''' </summary>
    Public Const Prefix As String = "zone$ctl00$"
    ''' <summary>
    ''' Redirects are not followed, so a redirect response comes back with its Location header for
    ''' RedirectedTo.
    ''' </summary>
    Private Shared ReadOnly Client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})

    Public ReadOnly Html As String
    Public ReadOnly Address As String
    Public ReadOnly RedirectedTo As String

    Private Sub New(address As String, response As HttpResponseMessage)
        Me.Address = address
        Html = response.Content.ReadAsStringAsync().Result
        RedirectedTo = response.Headers.Location?.ToString()
        ' The page body is the failure message, so a server error page shows up in a failed test.
        Assert.True(response.IsSuccessStatusCode OrElse RedirectedTo IsNot Nothing, Html)
    End Sub

    Public Shared Function Open(Optional page As String = "default.aspx") As SitePage
        ' The address is kept so that later posts go back to the same page.
        Return New SitePage(Root & page, Client.GetAsync(Root & page).Result)
    End Function

    ''' <summary>The entries the form posts as it stands: inputs, text areas and selections.</summary>
    Public Function Fields() As Dictionary(Of String, String)
        ' Submit inputs are skipped, so only the button that Save adds is posted, as a browser
        ' posts only the clicked one. A later field with the same name overwrites an earlier one.
        Dim result As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input ([^>]*)>")
            Dim name As String = Attr(input.Value, "name")
            If name IsNot Nothing AndAlso Attr(input.Value, "type") <> "submit" Then result(name) = If(Attr(input.Value, "value"), "")
        Next
        For Each area As Match In Regex.Matches(Html, "<textarea [^>]*name=""([^""]*)""[^>]*>([^<]*)</textarea>")
            result(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value).Trim()
        Next
        ' This matches the select markup that RadComboBox renders, with name as the first
        ' attribute. With no option selected, "0" is posted, meaning the first option, as a
        ' browser would post it.
        For Each list As Match In Regex.Matches(Html, "<select name=""([^""]*)""[\s\S]*?</select>")
            Dim chosen As Match = Regex.Match(list.Value, "<option value=""(\d+)"" selected")
            result(list.Groups(1).Value) = If(chosen.Success, chosen.Groups(1).Value, "0")
        Next
        Return result
    End Function

    Private Shared Function Attr(tag As String, name As String) As String
        ' Takes the first name="..." attribute in the tag, HTML-decoded, or Nothing when the tag
        ' has none.
        Dim m As Match = Regex.Match(tag, "\b" & name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    ''' <summary>Posts the form with the given entries changed, as __doPostBack or a button does.</summary>
    Public Function Post(target As String, argument As String, Optional changes As Dictionary(Of String, String) = Nothing) As SitePage
        ' The post starts from every current field, so view state and untouched entries go back as
        ' they were rendered.
        Dim form As Dictionary(Of String, String) = Fields()
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = argument
        If changes IsNot Nothing Then
            For Each change In changes
                ' Changes override fields and may add names that the page does not render.
                form(change.Key) = change.Value
            Next
        End If
        Return New SitePage(Address, Client.PostAsync(Address, New FormUrlEncodedContent(form)).Result)
    End Function

    ''' <summary>Clicks the link showing the text, e.g. a menu item, tab or panel item.</summary>
    Public Function Click(text As String) As SitePage
        ' The HTML is decoded first so the quotes inside the href are literal. The link text must
        ' follow the tag directly, and the first matching link wins, e.g. a panel item link yields
        ' its path such as "2:0" as the argument.
        Dim link As Match = Regex.Match(WebUtility.HtmlDecode(Html), "__doPostBack\('([^']*)','([^']*)'\)""[^>]*>" & Regex.Escape(text) & "</a>")
        Assert.True(link.Success, "no link " & text)
        Return Post(link.Groups(1).Value, link.Groups(2).Value)
    End Function

    Public Function Save(button As String, Optional changes As Dictionary(Of String, String) = Nothing) As SitePage
        If changes Is Nothing Then changes = New Dictionary(Of String, String)
        ' The button is posted by name with an empty event target, which is how a submit button
        ' posts.
        changes(Prefix & button) = "Save"
        Return Post("", "", changes)
    End Function

    ''' <summary>The text of the control with the id, e.g. a label.</summary>
    Public Function Text(id As String) As String
        ' Takes the text up to the first tag after the element with that client id, trimmed.
        ' Returns Nothing when no such element is rendered.
        Dim m As Match = Regex.Match(Html, "id=""zone_ctl00_" & id & """[^>]*>([^<]*)<")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value).Trim(), Nothing)
    End Function

    ''' <summary>The posted entry of the input, or for a drop-down the text of its selection.</summary>
    Public Function Entry(name As String) As String
        Dim list As Match = Regex.Match(Html, "<select name=""" & Regex.Escape(Prefix & name) & """[\s\S]*?</select>")
        ' For a drop-down this is the text of the option marked "*", with the mark removed, or
        ' Nothing when no option is selected.
        If list.Success Then Return Options(name).FirstOrDefault(Function(o) o.StartsWith("*"))?.Substring(1)
        ' Otherwise the value comes from Fields, and a name that is not there throws.
        Return Fields()(Prefix & name)
    End Function

    ''' <summary>The texts of a drop-down's options, the selected one marked with "*".</summary>
    Public Function Options(name As String) As List(Of String)
        ' When no select matches, list.Value is empty, so the result is an empty list rather than
        ' an error.
        Dim list As Match = Regex.Match(Html, "<select name=""" & Regex.Escape(Prefix & name) & """[\s\S]*?</select>")
        Return Regex.Matches(list.Value, "<option value=""\d+""( selected=""selected"")?>([^<]*)<").Cast(Of Match)().
            Select(Function(o) If(o.Groups(1).Success, "*", "") & WebUtility.HtmlDecode(o.Groups(2).Value).Trim()).ToList()
    End Function

    ''' <summary>The texts of the panel bar's items, depth-first.</summary>
    Public Function Items(bar As String) As List(Of String)
        ' Takes the bar's markup up to the first "</ul>" that is followed by "</div>", then
        ' returns every link text in the order rendered.
        Dim list As Match = Regex.Match(Html, "<ul id=""zone_ctl00_" & bar & """[\s\S]*?</ul>\s*</div>")
        Return Regex.Matches(list.Value, ">([^<>]+)</a>").Cast(Of Match)().Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToList()
    End Function

    Public Function Selected(control As String) As String
        ' Only RenderLink writes class="selected" right after the href, so this finds the selected
        ' item of a menu, tab strip or panel bar by its control name. Returns Nothing when none is
        ' selected.
        Dim m As Match = Regex.Match(WebUtility.HtmlDecode(Html), "__doPostBack\('zone\$ctl00\$" & control & "','[^']*'\)"" class=""selected"">([^<]*)<")
        Return If(m.Success, m.Groups(1).Value, Nothing)
    End Function
End Class

''' <summary>The survey database the site works on.</summary>
Public Module Db
    Private Const Connection As String = "Server=127.0.0.1;Port=3306;Database=marketsurvey;User ID=survey;Password=survey"

    Public Function Rows(sql As String, ParamArray values() As Object) As List(Of Object())
        ' Each call opens its own connection and disposes it afterwards.
        Using conn As New MySqlConnection(Connection), command As New MySqlCommand(sql, conn)
            For i As Integer = 0 To values.Length - 1
                ' Values bind by position: the first becomes @p0, the second @p1, and so on.
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            conn.Open()
            Dim result As New List(Of Object())
            Using reader = command.ExecuteReader()
                While reader.Read()
                    ' Each row is an array sized to the column count, filled in the order the
                    ' query selects its columns.
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    result.Add(row)
                End While
            End Using
            Return result
        End Using
    End Function

    Public Sub Execute(sql As String, ParamArray values() As Object)
        ' Runs through Rows and discards the result, so statements that return no result set
        ' simply produce an empty list.
        Rows(sql, values)
    End Sub
End Module
