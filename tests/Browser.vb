''' <summary>
''' A browser's session on the started site (SITE_URL): it keeps its cookie and posts the page's
''' form back with the fields a browser sends.
''' </summary>
Public Class Browser
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
    Private ReadOnly url As String = Environment.GetEnvironmentVariable("SITE_URL")
    Public Property Page As String

    Public Sub New(Optional query As String = "")
        Page = client.GetStringAsync(url & query).Result
    End Sub

    ''' <summary>The form's field and postback names that end in id, in page order.</summary>
    Public Function Names(id As String) As List(Of String)
        Return Regex.Matches(Page, "[\w$]+\$" & id & "\b").Select(Function(m) m.Value).Distinct().ToList()
    End Function

    ''' <summary>The text of the element whose id ends in id ("" when it is not rendered).</summary>
    Public Function Shown(id As String) As String
        Return Regex.Match(Page, "id=""\w*" & id & "(_\d+)?""[^>]*>(.*?)</", RegexOptions.Singleline).Groups(2).Value
    End Function

    ''' <summary>The tag of the input whose name ends in id.</summary>
    Public Function Input(id As String) As String
        Return Regex.Match(Page, "<input [^>]*name=""[\w$]+\$" & id & """[^>]*>").Value
    End Function

    Public Function Value(id As String) As String
        Return Fields()(Names(id)(0))
    End Function

    ''' <summary>The radio button's onclick: RadioCheck unchecks the other rows, then it posts back.</summary>
    Public Sub SelectAccount(row As Integer)
        Dim form = Fields()
        Dim radios = Names("uxselectrdo")
        For Each radio In radios
            form.Remove(radio)
        Next
        form(radios(row)) = "uxselectrdo"
        Send(form, radios(row))
    End Sub

    Public Sub PostBack(target As String, Optional argument As String = "")
        Send(Fields(), target, argument)
    End Sub

    ''' <summary>Types each (id, text) pair into its field, then clicks the button.</summary>
    Public Sub Click(button As String, ParamArray typed() As String)
        Dim form = Fields()
        For i = 0 To typed.Length - 1 Step 2
            form(Names(typed(i))(0)) = typed(i + 1)
        Next
        form(Names(button)(0)) = button
        Send(form, "")
    End Sub

    Private Function Fields() As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each tag In Regex.Matches(Page, "<input [^>]*>").Select(Function(m) m.Value)
            Dim type = Attribute(tag, "type")
            If type <> "submit" AndAlso (type <> "radio" OrElse tag.Contains("checked=")) Then
                form(Attribute(tag, "name")) = WebUtility.HtmlDecode(Attribute(tag, "value"))
            End If
        Next
        For Each area As Match In Regex.Matches(Page, "<textarea [^>]*name=""([^""]+)""[^>]*>\r?\n?(.*?)</textarea>", RegexOptions.Singleline)
            form(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        Return form
    End Function

    Private Shared Function Attribute(tag As String, name As String) As String
        Return Regex.Match(tag, " " & name & "=""([^""]*)""").Groups(1).Value
    End Function

    Private Sub Send(form As Dictionary(Of String, String), target As String, Optional argument As String = "")
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = argument
        Page = client.PostAsync(url, New FormUrlEncodedContent(form)).Result.Content.ReadAsStringAsync().Result
    End Sub
End Class
