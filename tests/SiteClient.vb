Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>One browser's session on the started site (SITE_URL): it opens the page and posts its form back.</summary>
Public Class SiteClient

    Public Const PagePath As String = "/Theatre/ResourceApprovalMarking.aspx"
    Private ReadOnly _client As HttpClient
    Private _query As String

    ''' <summary>The last page, and where it was answered from after the redirects.</summary>
    Public Property Html As String
    Public Property Address As Uri

    Public Sub New()
        _client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {
            .BaseAddress = New Uri(If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8087"))}
    End Sub

    ''' <summary>Signs the user of the hospital in through the sign-in stand-in, which returns to the page.</summary>
    Public Function SignInAndOpen(ByVal userCode As String, ByVal hoCode As String, ByVal query As String) As String
        _query = query
        Return Read(_client.GetAsync("/SignIn.ashx?UserCode=" & userCode & "&HoCode=" & hoCode & "&ReturnUrl=" & Uri.EscapeDataString(PagePath & query)))
    End Function

    Public Function Open(ByVal query As String) As String
        _query = query
        Return Fetch(PagePath & query)
    End Function

    Public Function Fetch(ByVal path As String) As String
        Return Read(_client.GetAsync(path))
    End Function

    ''' <summary>Posts the form back as a browser does, with its fields (no boxes ticked) and the given name, value pairs.</summary>
    Public Function Post(ByVal ParamArray fields As String()) As String
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim name As String = Attribute(input.Value, "name"), type As String = Attribute(input.Value, "type")
            If name IsNot Nothing AndAlso type <> "checkbox" AndAlso type <> "submit" AndAlso type <> "button" Then
                form(name) = WebUtility.HtmlDecode(If(Attribute(input.Value, "value"), ""))
            End If
        Next
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Return Read(_client.PostAsync(PagePath & _query, New FormUrlEncodedContent(form)))
    End Function

    ''' <summary>The value of the page's input of that id.</summary>
    Public Function Value(ByVal id As String) As String
        Return Attribute(Regex.Match(Html, "<input [^>]*id=""" & id & """[^>]*>").Value, "value")
    End Function

    ''' <summary>The listed row of the patient named so; empty when there is none.</summary>
    Public Function Row(ByVal patientName As String) As String
        Return Regex.Match(Html, "<tr class=""RwData""(?:(?!</tr>).)*title='" & patientName & "'.*?</tr>", RegexOptions.Singleline).Value
    End Function

    ''' <summary>The form name of the tick box of the patient's row.</summary>
    Public Function TickBoxOf(ByVal patientName As String) As String
        Return Attribute(Regex.Match(Row(patientName), "<input [^>]*type=""checkbox""[^>]*>").Value, "name")
    End Function

    Private Function Read(ByVal answer As Task(Of HttpResponseMessage)) As String
        Dim response As HttpResponseMessage = answer.Result
        Address = response.RequestMessage.RequestUri
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(found.Success, found.Groups(1).Value, Nothing)
    End Function

End Class
