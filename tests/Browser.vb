Imports System.Net
Imports System.Text.RegularExpressions

'   The page as a browser without scripts uses it: cookies, redirects, and full postbacks of the form last served
Public Class Browser
    '   How the page names the controls of its content placeholder
    Public Const Prefix As String = "ctl00$ContentPlaceHolder1$"

    Private ReadOnly Cookies As New CookieContainer
    Private Url As Uri
    Public Html As String

    Public Sub New(ByVal site As Site, ByVal path As String)
        Url = New Uri(site.Url)
        Send(path, Nothing)
    End Sub

    '   Posts what a browser sends of the form (no buttons, nothing disabled, only ticked boxes), changed by pairs of
    '   control ID (or a __ field) and value; a value of Nothing drops that field
    Public Function Post(ByVal ParamArray changes() As String) As String
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input[^>]*>")
            Dim tag As String = input.Value
            Dim type As String = Attribute(tag, "type")
            If type = "submit" OrElse type = "button" OrElse type = "image" OrElse tag.Contains("disabled=") OrElse
               (type = "checkbox" AndAlso Not tag.Contains("checked=")) Then Continue For
            fields(Attribute(tag, "name")) = If(type = "checkbox", "on", Attribute(tag, "value"))
        Next
        For Each list As Match In Regex.Matches(Html, "<select name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim options As MatchCollection = Regex.Matches(list.Groups(2).Value, "<option( selected=""selected"")? value=""([^""]*)""")
            Dim chosen As Match = If(options.Cast(Of Match).FirstOrDefault(Function(o) o.Groups(1).Success), options(0))
            fields(list.Groups(1).Value) = chosen.Groups(2).Value
        Next
        For i As Integer = 0 To changes.Length - 1 Step 2
            Dim name As String = If(changes(i).StartsWith("__"), changes(i), Prefix & changes(i))
            If changes(i + 1) Is Nothing Then fields.Remove(name) Else fields(name) = changes(i + 1)
        Next
        Return Send(Url.AbsolutePath, String.Join("&", fields.Select(Function(f) Uri.EscapeDataString(f.Key) & "=" & Uri.EscapeDataString(f.Value))))
    End Function

    '   The postback of a control that posts through __doPostBack
    Public Function PostBack(ByVal target As String, ByVal argument As String, ByVal ParamArray changes() As String) As String
        Return Post({"__EVENTTARGET", Prefix & target, "__EVENTARGUMENT", argument}.Concat(changes).ToArray)
    End Function

    '   A click on the edit icon of the grid's row that shows that user name
    Public Function Edit(ByVal userName As String) As String
        Dim row As Match = Regex.Matches(Html, "<tr[^>]*>(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match).First(Function(r) r.Value.Contains("<td>" & userName & "</td>"))
        Dim button As String = Attribute(Regex.Match(row.Value, "<input type=""image""[^>]*>").Value, "name").Substring(Prefix.Length)
        Return Post(button & ".x", "1", button & ".y", "1")
    End Function

    '   The user names that the grid shows
    Public Function Listed() As String()
        Return Regex.Matches(Html, "imgEdit_\d+""[^>]*/>\s*</td><td>([^<]*)</td>").Cast(Of Match).Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToArray
    End Function

    Public Function Shows(ByVal controlID As String) As Boolean
        Return Html.Contains("name=""" & Prefix & controlID & """")
    End Function

    Public Function Input(ByVal controlID As String) As String
        Return Regex.Match(Html, "<input[^>]*name=""" & Regex.Escape(Prefix & controlID) & """[^>]*>").Value
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, "\b" & name & "=""([^""]*)""").Groups(1).Value)
    End Function

    Private Function Send(ByVal path As String, ByVal body As String) As String
        Dim request As HttpWebRequest = WebRequest.Create(New Uri(Url, path))
        request.CookieContainer = Cookies
        request.UserAgent = "Mozilla/5.0 (X11; Linux x86_64) Chrome/120.0"
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using writer As New StreamWriter(request.GetRequestStream())
                writer.Write(body)
            End Using
        End If
        Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
            Url = response.ResponseUri
            Html = reader.ReadToEnd()
        End Using
        Return Html
    End Function
End Class
