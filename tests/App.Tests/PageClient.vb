Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization
Imports Xunit

''' <summary>
''' Drives the running test site (PHYSIO_URL) as a browser would: signs in, opens the page, and posts
''' its form back with the fields a browser sends (no disabled fields, only ticked boxes).
''' </summary>
Public Class PageClient
    Private ReadOnly Http As HttpClient
    Private Path As String
    Public Html As String
    Public ReadOnly Fields As New Dictionary(Of String, String)

    Public Sub New(Optional hospital As String = "H1")
        Http = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer}) With {
            .BaseAddress = New Uri(If(Environment.GetEnvironmentVariable("PHYSIO_URL"), "http://127.0.0.1:8081"))}
        Http.GetStringAsync("/SignIn.ashx?UserCode=U1&DoCode=D1&HoCode=" & hospital).Wait()
    End Sub

    Public Sub Open(query As String)
        Path = "/EMR/Physiotherapy.aspx?" & query
        Read(Http.GetAsync(Path).Result)
    End Sub

    ''' <summary>Posts the form back as a click on the button whose ID is target.</summary>
    Public Sub Click(target As String)
        Fields("__EVENTTARGET") = target
        Read(Http.PostAsync(Path, New FormUrlEncodedContent(Fields)).Result)
    End Sub

    ''' <summary>Calls a page method with a JSON body and returns its "d".</summary>
    Public Function Method(name As String, body As Object) As Object
        Dim json As New JavaScriptSerializer
        Dim r = Http.PostAsync("/EMR/Physiotherapy.aspx/" & name, New StringContent(json.Serialize(body), Text.Encoding.UTF8, "application/json")).Result
        Return json.Deserialize(Of Dictionary(Of String, Object))(r.Content.ReadAsStringAsync().Result)("d")
    End Function

    Private Sub Read(r As HttpResponseMessage)
        Html = r.Content.ReadAsStringAsync().Result
        Assert.True(r.StatusCode = HttpStatusCode.OK, Html)
        Fields.Clear()
        For Each m As Match In Regex.Matches(Html, "<(input)\b([^>]*)>|<(select|textarea)\b([^>]*)>(.*?)</\3>", RegexOptions.Singleline)
            Dim a = Attributes(m.Groups(2).Value & m.Groups(4).Value)
            Dim type = If(a.ContainsKey("type"), a("type"), "")
            If Not a.ContainsKey("name") OrElse a.ContainsKey("disabled") OrElse type = "button" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Not a.ContainsKey("checked") Then Continue For
            Select Case m.Groups(1).Value & m.Groups(3).Value
                Case "input" : Fields(a("name")) = If(a.ContainsKey("value"), a("value"), If(type = "checkbox" OrElse type = "radio", "on", ""))
                Case "textarea" : Fields(a("name")) = WebUtility.HtmlDecode(m.Groups(5).Value)
                Case Else
                    Dim options = Regex.Matches(m.Groups(5).Value, "<option([^>]*)>").Cast(Of Match).Select(Function(o) Attributes(o.Groups(1).Value))
                    Dim chosen = If(options.FirstOrDefault(Function(o) o.ContainsKey("selected")), options.FirstOrDefault())
                    If chosen IsNot Nothing Then Fields(a("name")) = chosen("value")
            End Select
        Next
    End Sub

    Private Shared Function Attributes(text As String) As Dictionary(Of String, String)
        Dim a As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(text, "([\w-]+)(?:=(?:""([^""]*)""|'([^']*)'))?")
            a(m.Groups(1).Value.ToLower()) = WebUtility.HtmlDecode(m.Groups(2).Value & m.Groups(3).Value)
        Next
        Return a
    End Function

    ''' <summary>The values of the repeater fields whose names start with prefix and end with $id, in page order.</summary>
    Public Function Values(prefix As String, id As String) As String()
        Return Fields.Where(Function(f) f.Key.StartsWith(prefix) AndAlso f.Key.EndsWith("$" & id)).Select(Function(f) f.Value).ToArray()
    End Function

    ''' <summary>Ticks ChkSelect in the item of the repeater whose hidden field holds value.</summary>
    Public Sub Tick(repeater As String, value As String)
        Dim field = Fields.First(Function(f) f.Key.StartsWith(repeater & "$") AndAlso f.Value = value).Key
        Fields(field.Substring(0, field.LastIndexOf("$") + 1) & "ChkSelect") = "on"
    End Sub
End Class
