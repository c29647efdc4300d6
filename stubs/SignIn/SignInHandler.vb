' Stand-in for the larger program's sign-in and list navigation, which are not in this project. Before they
' send a user to the Insufficient Privileges page they put UserID, PasswordListID and PassiveNode into the
' session; this handler takes those three from the query string instead, for example
' /signin.axd?UserID=alice&PasswordListID=1&PassiveNode=True, and then sends the user to the page.
Public Class SignInHandler
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Session("UserID") = context.Request.QueryString("UserID")
        context.Session("PasswordListID") = context.Request.QueryString("PasswordListID")
        context.Session("PassiveNode") = String.Equals(context.Request.QueryString("PassiveNode"), "True", StringComparison.OrdinalIgnoreCase)
        context.Response.Redirect("/error/insufficientpermissions3.aspx")
    End Sub
End Class
