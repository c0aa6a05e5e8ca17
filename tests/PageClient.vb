Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Uses the started program over HTTP as a browser does: signs in through the stand-in, posts the page's
''' own form back and calls its page methods. APP_URL names the server (tests/run.sh starts one).
''' </summary>
Public Class PageClient
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("APP_URL"), "http://127.0.0.1:8089")
    Public Const PagePath As String = "/PharmacyStore/POMultiApproval.aspx"
    Private ReadOnly _cookies As New CookieContainer

    ''' <summary>The page as last served.</summary>
    Public Property Html As String

    Public Shared Function SignIn(ByVal userCode As String) As PageClient
        Dim client As New PageClient
        client.Html = client.Send("/Login.aspx?user=" & userCode).Body
        Return client
    End Function

    Public Function Send(ByVal path As String, Optional ByVal body As String = Nothing, Optional ByVal contentType As String = Nothing,
                         Optional ByVal followRedirect As Boolean = True) As (Status As HttpStatusCode, Location As String, Body As String)
        Dim request As HttpWebRequest = CType(WebRequest.Create(BaseUrl & path), HttpWebRequest)
        request.CookieContainer = _cookies
        request.AllowAutoRedirect = followRedirect
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = contentType
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(body)
            request.GetRequestStream().Write(bytes, 0, bytes.Length)
        End If
        Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse), reader As New StreamReader(response.GetResponseStream())
            Return (response.StatusCode, response.Headers("Location"), reader.ReadToEnd())
        End Using
    End Function

    ''' <summary>
    ''' Posts the page's form back after a click on target: every field the page holds (ticked boxes only, nothing disabled),
    ''' changed by the name/value pairs given; a value of Nothing unticks a box.
    ''' </summary>
    Public Function PostBack(ByVal target As String, ByVal ParamArray changes() As String) As String
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim name As String = Attribute(input.Value, "name"), type As String = Attribute(input.Value, "type")
            If name Is Nothing OrElse type = "button" OrElse input.Value.Contains("disabled=") Then Continue For
            If type = "checkbox" AndAlso Not input.Value.Contains("checked=") Then Continue For
            fields(name) = If(type = "checkbox", "on", If(Attribute(input.Value, "value"), ""))
        Next
        For i As Integer = 0 To changes.Length - 1 Step 2
            If changes(i + 1) Is Nothing Then fields.Remove(changes(i)) Else fields(changes(i)) = changes(i + 1)
        Next
        fields("__EVENTTARGET") = target
        fields("__EVENTARGUMENT") = ""
        Html = Send(PagePath, String.Join("&", fields.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value))),
                    "application/x-www-form-urlencoded").Body
        Return Html
    End Function

    ''' <summary>Calls a page method with a JSON POST and returns its answer, the string d.</summary>
    Public Function CallMethod(ByVal name As String, ByVal json As String) As String
        Dim answer As String = Send(PagePath & "/" & name, json, "application/json; charset=utf-8").Body
        Return Regex.Unescape(Regex.Match(answer, "^\{""d"":""(.*)""\}$", RegexOptions.Singleline).Groups(1).Value)
    End Function

    ''' <summary>The value of the page's input of that name, or Nothing when the page has no such input.</summary>
    Public Function Field(ByVal name As String) As String
        Dim input As Match = Regex.Match(Html, "<input [^>]*name=""" & Regex.Escape(name) & """[^>]*>")
        Return If(input.Success, If(Attribute(input.Value, "value"), ""), Nothing)
    End Function

    ''' <summary>The list's row of a PO, or Nothing when the list does not hold it.</summary>
    Public Function Row(ByVal poNo As String) As String
        For Each part As String In Html.Split({"<tr style=""cursor: pointer !important;"">"}, StringSplitOptions.None).Skip(1)
            If part.Contains(poNo & vbCrLf) Then Return part.Substring(0, part.IndexOf("</tr>"))
        Next
        Return Nothing
    End Function

    ''' <summary>The prefix of the names of a PO's row controls, e.g. rptGRNWiseSearch$ctl02$.</summary>
    Public Function RowPrefix(ByVal poNo As String) As String
        Return Regex.Match(Row(poNo), "name=""([^""]*\$)hidpocslno""").Groups(1).Value
    End Function

    Public Function Status(ByVal poNo As String) As String
        Return Regex.Match(Row(poNo), "lblAppStatus[^>]*>([^<]*)<").Groups(1).Value
    End Function

    Public Function IsLocked(ByVal poNo As String) As Boolean
        Return Row(poNo).Contains("$chkAppprove"" disabled=")
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function
End Class
