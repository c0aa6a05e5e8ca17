' STAND-IN for the hospital system's sign-in, which is not part of this page. It asks for no password:
' it puts the chosen sample user's UserCode, UserName, HoCode and StoreCounter into the session and goes on
' to the PO approval page. Served at /Login.aspx (web/web.config); /Login.aspx?user=CODE signs in at once.
Imports System.Data
Imports System.Text
Imports System.Web
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Domain

Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim chosen As DataTable = DataAccess.GetTable("SELECT USC_CODE, USC_NAME, HO_CODE, USC_STORECOUNTER FROM USERS WHERE USC_CODE = @user",
                                                      "user", context.Request.QueryString("user"))
        If chosen.Rows.Count = 1 Then
            context.Session("UserCode") = chosen.Rows(0)("USC_CODE")
            context.Session("UserName") = chosen.Rows(0)("USC_NAME")
            context.Session("HoCode") = chosen.Rows(0)("HO_CODE")
            context.Session("StoreCounter") = chosen.Rows(0)("USC_STORECOUNTER")
            context.Response.Redirect("~/PharmacyStore/POMultiApproval.aspx")
            Return
        End If
        Dim html As New StringBuilder("<html><head><title>Sign in (stand-in)</title></head><body><form method='get'><select name='user'>")
        For Each row As DataRow In DataAccess.GetTable("SELECT USC_CODE, USC_NAME FROM USERS ORDER BY USC_CODE").Rows
            html.Append("<option value='" & row("USC_CODE") & "'>" & HttpUtility.HtmlEncode(row("USC_NAME")) & "</option>")
        Next
        context.Response.Write(html.Append("</select> <input type='submit' value='Sign in' /></form></body></html>").ToString())
    End Sub

End Class
