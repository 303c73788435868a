' Stand-in for the program's sign-in, which is not part of this project: each new session is
' signed in to the hospital that the web.config setting HoCode names, as Session("HoCode").
Imports System.Configuration
Imports System.Web

Public Class SignInStandIn
    Implements IHttpModule

    Public Sub Init(ByVal app As HttpApplication) Implements IHttpModule.Init
        AddHandler app.PostAcquireRequestState, AddressOf SignIn
    End Sub

    Private Sub SignIn(ByVal sender As Object, ByVal e As EventArgs)
        Dim session As SessionState.HttpSessionState = HttpContext.Current.Session
        If session IsNot Nothing AndAlso session.IsNewSession Then
            session("HoCode") = ConfigurationManager.AppSettings("HoCode")
        End If
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub
End Class
