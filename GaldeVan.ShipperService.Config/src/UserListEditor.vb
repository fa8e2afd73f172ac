Imports System.IO
Imports System.Web.UI.WebControls

''' <summary>
''' Lists the users of the service configuration. A store user is added from the store's user
''' names, the selected user is deleted, and picking a user raises UserSelected so the host shows
''' the user editor. Errors are raised as ErrorMessage events.
''' </summary>
Public Class UserListEditor
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' Both events carry their data in argument objects; the host handles ErrorMessage to show
    ''' failures and UserSelected to show the user editor.
    ''' </summary>
    Public Event ErrorMessage As ErrorEventHandler
    Public Event UserSelected As UserSelectedEventHandler

    Protected WithEvents Users As ListBox
    Protected WithEvents StoreUsers As DropDownList
    Protected WithEvents AddUser As Button
    Protected WithEvents DeleteUser As Button

    ''' <summary>
    ''' Lists are filled only on DataBinding, so the host must call DataBind for them to appear.
    ''' </summary>
    Private Sub Page_DataBinding(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.DataBinding
        BindData()
    End Sub

    Protected Sub OnErrorMessage(ByVal ex As Exception)
        RaiseEvent ErrorMessage(Me, New ErrorEventArgs(ex))
    End Sub

    Protected Sub OnUserSelected(ByVal name As String)
        RaiseEvent UserSelected(Me, New UserSelectedEventArgs(name))
    End Sub

    ''' <summary>
    ''' Rereads the configuration on each call, so both lists reflect what is stored now, including
    ''' changes made since the page loaded.
    ''' </summary>
    Private Sub BindData()
        Try
            Dim config As ServiceConfiguration = ServiceConfiguration.Instance()
            Me.Users.Items.Clear()
            For Each u As User In config.Users
                Me.Users.Items.Add(u.Name)
            Next

            ' Only store users that are not configured yet can be added.
            Me.StoreUsers.Items.Clear()
            ' The name list may be Nothing, which leaves the drop-down empty.
            Dim names As String() = ShipperServiceAccess.GetUserNames()
            If Not names Is Nothing Then
                For Each name As String In names
                    ' Example: store names a, b, c with b already configured leaves a and c in the
                    ' drop-down.
                    If Not config.Users.ContainsKey(name) Then
                        Me.StoreUsers.Items.Add(name)
                    End If
                Next
            End If
            ' With no store user left to add, the Add button is disabled.
            Me.AddUser.Enabled = Me.StoreUsers.Items.Count > 0
        Catch ex As Exception
            OnErrorMessage(ex)
        End Try
    End Sub

    Private Sub Users_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Users.SelectedIndexChanged
        ' SelectedValue is empty when nothing is selected, which the host receives as no user.
        OnUserSelected(Me.Users.SelectedValue)
    End Sub

    Private Sub AddUser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddUser.Click
        Try
            Dim name As String = Me.StoreUsers.SelectedValue
            ' Nothing is picked in the drop-down, so there is nothing to add.
            If name = String.Empty Then Return
            Dim config As ServiceConfiguration = ServiceConfiguration.Instance()
            ' Checked again against a fresh read, so a name added elsewhere since binding is not
            ' added twice.
            If Not config.Users.ContainsKey(name) Then
                config.Users.Add(New User(name))
                ' Commit writes the changed configuration back; without it the addition is lost
                ' with this instance.
                config.Commit()
            End If
            ' Rebinding first puts the new name into Users, so the selection on the next line can
            ' find it.
            BindData()
            Me.Users.SelectedValue = name
            OnUserSelected(name)
        Catch ex As Exception
            OnErrorMessage(ex)
        End Try
    End Sub

    Private Sub DeleteUser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteUser.Click
        Try
            Dim name As String = Me.Users.SelectedValue
            ' No user is selected, so there is nothing to delete.
            If name = String.Empty Then Return
            Dim config As ServiceConfiguration = ServiceConfiguration.Instance()
            ' A user already removed elsewhere gives Nothing here, and only the rebind follows.
            Dim u As User = config.Users.GetByKey(name)
            If Not u Is Nothing Then
                config.Users.Remove(u)
                config.Commit()
            End If
            BindData()
            ' An empty name tells the host that no user is selected any more.
            OnUserSelected(String.Empty)
        Catch ex As Exception
            OnErrorMessage(ex)
        End Try
    End Sub
End Class
