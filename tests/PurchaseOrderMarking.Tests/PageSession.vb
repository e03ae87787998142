Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Drives the served page as a browser does: signs in through the sign-in stand-in, keeps the
''' session cookie, reads the form's inputs from each answer and posts them back with the user's
''' changes and the control that the click posts.
''' </summary>
Public Class PageSession

    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("PAGE_URL"), "http://127.0.0.1:8080")
    Public Const PagePath As String = "/PharmacyStore/PurchaseOrderMarking.aspx"

    Private ReadOnly cookies As New CookieContainer
    Public Property Html As String
    Public Property Fields As Dictionary(Of String, String)

    ''' <summary>Signs in with the given user and store and opens the page.</summary>
    Public Shared Function SignIn(ByVal userCode As String, ByVal storeCounter As String) As PageSession
        Dim session As New PageSession
        session.Send("/SignIn.aspx", "UserCode=" & userCode & "&UserName=Tester&HoCode=H1&StoreCounter=" & storeCounter).Close()
        session.Load(session.Send(PagePath, Nothing))
        Return session
    End Function

    ''' <summary>Requests a path (a POST when there is a body) without following redirects.</summary>
    Public Function Send(ByVal path As String, ByVal body As String) As HttpWebResponse
        Dim request As HttpWebRequest = CType(WebRequest.Create(BaseUrl & path), HttpWebRequest)
        request.CookieContainer = cookies
        request.AllowAutoRedirect = False
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
            Using stream As Stream = request.GetRequestStream()
                stream.Write(bytes, 0, bytes.Length)
            End Using
        End If
        Try
            Return CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            Return CType(ex.Response, HttpWebResponse)
        End Try
    End Function

    Private Sub Load(ByVal response As HttpWebResponse)
        Using response
            Assert.Equal(HttpStatusCode.OK, response.StatusCode)
            Using reader As New StreamReader(response.GetResponseStream())
                Html = reader.ReadToEnd()
            End Using
        End Using
        Fields = New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input[^>]*>")
            Dim name As Match = Regex.Match(input.Value, "name=""([^""]*)""")
            Dim type As String = Regex.Match(input.Value, "type=""([^""]*)""").Groups(1).Value
            If name.Success AndAlso Not {"checkbox", "image", "button", "submit"}.Contains(type) Then
                Fields(name.Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
            End If
        Next
    End Sub

    ''' <summary>An attribute of the tag that holds key='value', as the page's script reads it.</summary>
    Public Function TagAttribute(ByVal key As String, ByVal value As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Html, key & "='" & value & "'[^>]*" & name & "='([^']*)'").Groups(1).Value)
    End Function

    ''' <summary>The name of a control in a row of rptList or RptPurchase (row 0 is the first item).</summary>
    Public Shared Function RowField(ByVal list As String, ByVal row As Integer, ByVal id As String) As String
        Return list & "$ctl" & (row + 1).ToString("00") & "$" & id
    End Function

    ''' <summary>The name of a control in RptPurchase's footer.</summary>
    Public Function FooterField(ByVal id As String) As String
        Return Fields.Keys.Single(Function(name) name.StartsWith("RptPurchase$") AndAlso name.EndsWith("$" & id))
    End Function

    ''' <summary>Posts the form back with the given name, value pairs; a name ending in ".x" clicks an image button.</summary>
    Public Sub Post(ByVal ParamArray changes As String())
        Dim form As New Dictionary(Of String, String)(Fields)
        form("__EVENTTARGET") = ""
        form("__EVENTARGUMENT") = ""
        For i As Integer = 0 To changes.Length - 1 Step 2
            form(changes(i)) = changes(i + 1)
            If changes(i).EndsWith(".x") Then form(changes(i).Replace(".x", ".y")) = changes(i + 1)
        Next
        Load(Send(PagePath, String.Join("&", form.Select(Function(field) WebUtility.UrlEncode(field.Key) & "=" & WebUtility.UrlEncode(field.Value)))))
    End Sub

End Class
