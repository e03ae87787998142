' STAND-IN for the hospital system's sign-in, which lies outside this program. It signs anybody in
' with no password: it puts the user code, user name, hospital code and store counter typed into
' its form into the session (UserCode, UserName, HoCode, StoreCounter) and goes to the page.
Imports System.Web
Imports System.Web.SessionState

Public Class SignIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim form As Specialized.NameValueCollection = context.Request.Form
        If context.Request.HttpMethod = "POST" AndAlso form("UserCode") <> "" Then
            For Each key As String In New String() {"UserCode", "UserName", "HoCode", "StoreCounter"}
                context.Session(key) = form(key)
            Next
            context.Response.Redirect("~/PharmacyStore/PurchaseOrderMarking.aspx", False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body><h3>Sign in (stand-in)</h3><form method=""post"">")
        For Each field As String() In New String()() {New String() {"UserCode", "U1"}, New String() {"UserName", "Store User"}, New String() {"HoCode", "H1"}, New String() {"StoreCounter", "ST1"}}
            context.Response.Write("<p><label>" & field(0) & " <input name=""" & field(0) & """ value=""" & HttpUtility.HtmlAttributeEncode(field(1)) & """/></label></p>")
        Next
        context.Response.Write("<p><input type=""submit"" value=""Sign in""/></p></form></body></html>")
    End Sub

End Class
