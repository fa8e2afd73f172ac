Imports System.IO
Imports System.Web.Security
Imports System.Web.UI.WebControls

''' <summary>
''' Logs a store administrator in with the store's own credentials (the service's Authorized
''' call). A remembered login (the cookie AdminUser writes) is taken up on the first request.
''' Errors are raised as ErrorMessage events; a refused login is shown in Message.
''' </summary>
Public Class LoginControl
    Inherits System.Web.UI.UserControl

    Public Event ErrorMessage As ErrorEventHandler
    Public Event AdminAuthorized As EventHandler

    Protected WithEvents Username As TextBox
    Protected WithEvents Password As TextBox
    Protected WithEvents RememberMe As CheckBox
    Protected WithEvents LoginButton As Button
    Protected WithEvents Message As Label

    Private Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not IsPostBack AndAlso Not AdminUser.IsAuthenticated Then
            Dim ticket As FormsAuthenticationTicket = AdminUser.GetRememberMeTicket()
            If Not ticket Is Nothing AndAlso Not ticket.Expired Then
                Login(ticket.Name, ticket.UserData, False)
            End If
        End If
    End Sub

    Private Sub LoginButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoginButton.Click
        Login(Me.Username.Text, Me.Password.Text, Me.RememberMe.Checked)
    End Sub

    Private Sub Login(ByVal name As String, ByVal password As String, ByVal remember As Boolean)
        Try
            If ShipperServiceAccess.Authorized(name, password) Then
                AdminUser.SetAdminUser(name, password)
                If remember Then
                    AdminUser.SetRememberMeCookie()
                End If
                Me.Message.Text = String.Empty
                RaiseEvent AdminAuthorized(Me, EventArgs.Empty)
            Else
                Me.Message.Text = "The username or password is not valid for this store."
            End If
        Catch ex As Exception
            RaiseEvent ErrorMessage(Me, New ErrorEventArgs(ex))
        End Try
    End Sub
End Class
