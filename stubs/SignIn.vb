' Stand-in for the larger program's sign-in and counter choice, which this page does not hold.
' It signs in whoever asks: /SignIn.aspx?UserCode=..&CACounterCode=..&hoCode=.. puts the three values
' into the session and sends the browser on to the refund page; without a UserCode it shows a form that asks for them.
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
        If String.IsNullOrEmpty(context.Request.QueryString("UserCode")) Then
            context.Response.Write("<html><body><h3>Sign in</h3><form method=""get"">User <input name=""UserCode"" /> Counter <input name=""CACounterCode"" />" &
                " Hospital <input name=""hoCode"" /> <input type=""submit"" value=""Sign in"" /></form></body></html>")
            Return
        End If
        For Each key As String In {"UserCode", "CACounterCode", "hoCode"}
            context.Session(key) = context.Request.QueryString(key)
        Next
        context.Response.Redirect("~/Casualty/CAProcedureBillRefund.aspx")
    End Sub
End Class
