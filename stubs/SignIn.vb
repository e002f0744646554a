' Stand-in for the sign-in service: signs each request in as the account that runs the server.
Imports System.Security.Principal

Public Class SignIn
    Implements IHttpModule

    Public Sub Init(application As HttpApplication) Implements IHttpModule.Init
        AddHandler application.AuthenticateRequest,
            Sub() application.Context.User = New GenericPrincipal(New GenericIdentity(Environment.UserName), {})
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub
End Class
