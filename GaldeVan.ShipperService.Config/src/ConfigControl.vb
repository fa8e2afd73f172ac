' A configuration user control that shows a login panel until an admin user is authenticated, then
' shows a listbar of settings editors, an optional users group and a footer with license and
' version details. Page_Load wires the child editors' events on every request. BindData rebuilds
' the whole view from the shared service configuration and the current admin user, and it runs on
' the first load and after login, logout or an authentication change. Errors from this control or
' its children go to DisplayErrorMessage, which hides the login and editor panels, picks a message
' by exception type and writes unexpected errors to an XML file beside the page. The other two
' classes are the event data for an authentication change and the checkbox editor that saves
' authentication settings and raises events back to the host.
Imports Structured = GaldeVan.ApplicationBlocks.ConfigurationManagement
Imports System.Web.UI.WebControls
Imports System.Xml
Imports System.Text
Imports System.Web
Imports System.IO
Imports GaldeVan.Licensing

Public MustInherit Class ConfigControl
    Inherits System.Web.UI.UserControl

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Handlers are attached again on every request because each request gets new control
    ''' instances. A postback only refreshes the logged-in or logged-out layout. The full BindData
    ''' runs on the first request or from the event handlers below.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AttachEventHandlers()
            If IsPostBack Then
                ' Authorized also switches the panels as a side effect, and the error panel is
                ' cleared only when an admin is logged in.
                If Authorized() Then
                    'If the user has been authorized, remove any error message.
                    Me.ErrorMessage.Visible = False
                End If
            Else
                BindData()
            End If
        Catch e2 As Exception
            MyExceptionManager.Publish(e2)
            DisplayErrorMessage(e2)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the authenticated admin to the shared configuration's Users, keyed by user name, and
    ''' commits at once. An existing entry is left as it is, so repeated logins add no duplicates.
    ''' </summary>
    Private Sub AddAdminUser()
        If AdminUser.IsAuthenticated Then
            If Not ServiceConfiguration.Instance.Users.ContainsKey(AdminUser.GetAdminUser.UserName) Then
                Dim newUser As New User(AdminUser.GetAdminUser.UserName)
                With ServiceConfiguration.Instance
                    .Users.Add(newUser)
                    .Commit()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Subscribes to the events of whichever known editor each listbar group holds, and skips
    ''' groups with no user control or another editor type. Exceptions are published but not shown,
    ''' and a failure stops wiring for the remaining groups.
    ''' </summary>
    Private Sub AttachEventHandlers()
        Try
            'Go through the items in the listbar and attach to the editor controls' events
            Dim group As Infragistics.WebUI.UltraWebListbar.Group
            For Each group In Me.ConfigurationSettings.Groups
                If Not (group.UserControl Is Nothing) Then
                    If TypeOf group.UserControl Is GaldeVan.ShipperService.Config.UserListEditor Then
                        Dim Users As UserListEditor = CType(group.UserControl, UserListEditor)
                        If Not (Users Is Nothing) Then
                            AddHandler Users.ErrorMessage, AddressOf ControlErrorMessage
                            AddHandler Users.UserSelected, AddressOf UserSelected
                        End If

                    ElseIf TypeOf group.UserControl Is GaldeVan.ShipperService.Config.AuthenticationEditorControl Then
                        Dim Authentication As AuthenticationEditorControl = CType(group.UserControl, AuthenticationEditorControl)
                        If Not (Authentication Is Nothing) Then
                            AddHandler Authentication.ErrorMessage, AddressOf ControlErrorMessage
                            AddHandler Authentication.AuthenticationSelected, AddressOf AuthenticationSelected
                        End If
                    End If
                End If
            Next

        Catch e2 As Exception
            MyExceptionManager.Publish(e2)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the admin's login state and switches the layout to match it, so callers get both the
    ''' answer and the matching visibility.
    ''' </summary>
    Private Function Authorized() As Boolean
        If AdminUser.IsAuthenticated Then
            SetupForLoggedIn()
            Return True
        End If

        SetupForLoggedOut()
        Return False
    End Function

    'Set up the visible values based on whether the 
    'user is already logged in or not
    Private Sub BindData()
        Try
            ' Starting from the logged-out layout means each branch below only has to reveal what
            ' applies. Authorized switches it later if the admin is authenticated.
            SetupForLoggedOut()

            'Set the copyright information
            If Me.Copyright IsNot Nothing Then
                ' An ApplicationException is rethrown to the outer handler so its message is
                ' shown. Any other failure to read the executing assembly's file version info
                ' falls back to fixed text.
                Try
                    Me.Copyright.Text = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).LegalCopyright
                Catch ex As ApplicationException
                    Throw
                Catch ex As Exception
                    'Hmm.  Why didn't that work?  Whatever, just use the string.
                    Me.Copyright.Text = "Copyright (C) 2005 GaldeVan"
                End Try
            End If

            'Get the web service type first
            Dim webServiceType As ShipperServiceAccess.ServiceType
            Try
                ' The service type is needed for the version and license lookups below. If it
                ' cannot be found, the method shows an error and returns, leaving the logged-out
                ' layout in place.
                webServiceType = ShipperServiceAccess.GetServiceType
            Catch ex As ApplicationException
                Throw
            Catch ex As Exception
                Dim errorText As String
                ' A licensing failure is recognised by this message prefix and its own text is
                ' shown. Any other exception gets the generic reinstall advice.
                If ex.Message.StartsWith("You are not licensed to run Shipper Service.") Then
                    errorText = String.Format("<p>{0}</p>", ex.Message)
                Else
                    errorText = "<p>The Shipper Service software is not operating correctly. " & _
                        "Please re-install Shipper Service and the license file if you have one.</p>"
                End If

                ' WriteLog can fail. Each outcome appends a different note to the same errorText,
                ' so the user learns whether the details file was written and, for permission
                ' errors, what to grant.
                Try
                    WriteLog(ex)
                    DisplayErrorMessage(New ApplicationException(errorText & _
                        "<p>The error details were written to the ShipperServiceErrors.config " & _
                        "file in the current directory. Please include the contents of this file if " & _
                        "you contact support.</p>"))
                Catch ex2 As UnauthorizedAccessException
                    DisplayErrorMessage(New ApplicationException(errorText & _
                        "<p>An attempt to write the error details to the ShipperServiceErrors.config " & _
                        "file failed because this process does not have permission to write to the " & _
                        "file. Please grant the appropriate permission and try again.</p>"))
                Catch ex2 As Exception
                    DisplayErrorMessage(New ApplicationException( _
                        String.Format(errorText & "<p>An attempt to write the error details " & _
                        "to the ShipperServiceErrors.config file failed. [{0}]</p>", ex2.Message)))
                End Try
                ' Returning here skips the service type, version, login state and license display.
                Return
            End Try

            'Then set the web service type and version
            If Me.ServiceType IsNot Nothing Then
                Me.ServiceType.Text = ShipperServiceAccess.GetServiceProductName
            End If

            If Me.ServiceVersion IsNot Nothing Then
                Try
                    Dim WebServiceVersion As ExtendedFileVersionInfo = Authentication.GetShipperServiceVersion(webServiceType)
                    If WebServiceVersion Is Nothing Then
                        Me.ServiceVersion.Text = "unknown"
                    Else
                        Dim wsVersion As New Version(WebServiceVersion.Version.FileVersion)
                        If (wsVersion.Build = 0) Then
                            Me.ServiceVersion.Text = String.Format("{0}.{1}", wsVersion.Major, wsVersion.Minor)
                        Else
                            Me.ServiceVersion.Text = String.Format("{0}.{1}.{2}", wsVersion.Major, wsVersion.Minor, wsVersion.Build)
                        End If
                        If WebServiceVersion.Configuration <> String.Empty Then
                            Me.ServiceVersion.Text &= " " & WebServiceVersion.Configuration
                        End If
                    End If
                Catch
                    Me.ServiceVersion.Text = "unknown"
                End Try
            End If

            'Now set the login, editor, and settings items based on whether the user is logged in
            Dim ShipperLicense As ExtendedLicense = Nothing
            ' Finally disposes the license obtained below even if displaying it throws. The outer
            ' Catch then shows the error.
            Try
                If Authorized() Then
                    Me.ConfigurationSettings.Visible = True
                    ' With user authentication on, the Users group is added and the listbar
                    ' rebound. With it off, the group and the user editor are removed. The
                    ' instructions change to match either way.
                    If ServiceConfiguration.GetUserAuthenticationEnabled Then
                        'Add the user group if it's not already in the listbar
                        CreateUserGroup()
                        Me.ConfigurationSettings.DataBind()
                        Me.Instructions.Text = "To add a new user, select ""Add User"". " & _
                            "To delete a user, select the name from the list and then select " & _
                            """Delete User"". To edit a user, select the name from the list and " & _
                            "then change the user settings on the right."
                    Else
                        'Remove the user group from the listbar
                        Me.Editor.Visible = False
                        DestroyUserGroup()
                        Me.Instructions.Text = "We recommend that you select " & _
                            "<a href=""http://en.wikipedia.org/wiki/Authentication"">User Authentication</a> to " & _
                            "ensure that users connecting to Shipper Service are exactly who " & _
                            "they say they are. This will also enable user " & _
                            "<a href=""http://en.wikipedia.org/wiki/Authorization"">authorization</a> which " & _
                            "can be used to limit the data each user can access."
                    End If

                    ShipperLicense = Authentication.GetShipperServiceLicense(webServiceType)
                    If ShipperLicense IsNot Nothing Then
                        Me.SerialNumber.Text = ShipperLicense.SerialNumber
                        If ShipperLicense.IsTrial Then
                            ' Trial licenses show the TrialLimit end date, and other licenses show
                            ' a BetaLimit expiry if one exists. Both use the short date format
                            ' {0:d}. The cast expects every trial license to carry a TrialLimit.
                            Dim ends As Date = CType(ShipperLicense.GetLimit(GetType(TrialLimit)), TrialLimit).Ends
                            Me.SerialNumber.Text &= String.Format(" (trial license expires {0:d})", ends)
                        ElseIf Not (ShipperLicense.GetLimit(GetType(BetaLimit)) Is Nothing) Then
                            Dim expires As Date = CType(ShipperLicense.GetLimit(GetType(BetaLimit)), BetaLimit).Expires
                            Me.SerialNumber.Text &= String.Format(" (beta license expires {0:d})", expires)
                        End If
                    Else
                        Me.SerialNumber.Text = "unknown"
                    End If
                Else
                    Me.SerialNumber.Text = "please login"
                End If
            Finally
                If Not ShipperLicense Is Nothing Then
                    ShipperLicense.Dispose()
                End If
            End Try
        Catch e As Exception
            DisplayErrorMessage(e)
        End Try
    End Sub

    Private Sub CreateUserGroup()
        ' The group keyed "Users" is created at most once. Its content loads from UserListEditor,
        ' and because AttachEventHandlers runs in Page_Load before BindData, that editor's events
        ' are wired from the next request on.
        If Me.ConfigurationSettings.Groups.FromKey("Users") Is Nothing Then
            Dim UserGroup As New Infragistics.WebUI.UltraWebListbar.Group("Authorization", "Users")
            UserGroup.HeaderAppearance.CollapsedAppearance.ExpansionIndicatorImage = "downarrows_white.gif"
            UserGroup.HeaderAppearance.ExpandedAppearance.ExpansionIndicatorImage = "uparrows_white.gif"
            UserGroup.TextAlign = "Left"
            UserGroup.UserControlUrl = "controls/UserListEditor.ascx"
            Me.ConfigurationSettings.Groups.Add(UserGroup)
        End If
    End Sub

    Private Sub DestroyUserGroup()
        Dim UserGroup As Infragistics.WebUI.UltraWebListbar.Group = Me.ConfigurationSettings.Groups.FromKey("Users")
        If Not UserGroup Is Nothing Then
            Me.ConfigurationSettings.Groups.Remove(UserGroup)
        End If
    End Sub

    ''' <summary>
    ''' The whole inner-exception chain is searched first, so a permission error anywhere in it
    ''' takes precedence over every other classification. After that, only the outermost exception's
    ''' type picks the text. Message is filled with HTML fragments.
    ''' </summary>
    Private Sub DisplayErrorMessage(ByVal e As Exception)
        Try
            Me.Login.Visible = False
            Me.Editor.Visible = False
            Me.ErrorMessage.Visible = True

            Dim e2 As Exception = e
            ' The permission message names the process identity from Environment.UserName, so the
            ' host knows which account needs write access.
            Do While Not (e2 Is Nothing)
                If TypeOf e2 Is UnauthorizedAccessException Then
                    Dim unauthError As String = String.Format( _
                        "This web site is running with the user identity of {0}. ", _
                        Environment.UserName)
                    unauthError &= e2.Message
                    unauthError &= String.Format( _
                        " Please ask your host to grant the {0} " & _
                        "identity permission to modify this file.", Environment.UserName)

                    Me.Message.Text = unauthError
                    Return
                End If
                e2 = e2.InnerException
            Loop

            ' SOAP faults whose message mentions "Authorization" get advice to add the admin's
            ' user name. Other SOAP faults, missing files and ApplicationExceptions show their own
            ' message. Anything else is logged through WriteLog.
            If TypeOf e Is System.Web.Services.Protocols.SoapException AndAlso e.Message.IndexOf("Authorization") > -1 Then
                Dim authError As String = String.Format("Your username ({0}) is not authorized to use Shipper Service " & _
                    "to retrieve store configuration details. ", AdminUser.GetAdminUser.UserName)
                authError &= "Please add your username to the configuration before you " & _
                    "configure additional users."
                Me.Message.Text = authError
            ElseIf TypeOf e Is System.Web.Services.Protocols.SoapException Then
                Me.Message.Text = e.Message
            ElseIf TypeOf e Is FileNotFoundException Then
                Me.Message.Text = e.Message
                Me.Message.Text &= " Please re-install Shipper Service."
            ElseIf TypeOf e Is ApplicationException Then
                Me.Message.Text = e.Message
            Else
                Me.Message.Text = "<p>The Shipper Service software is not operating correctly. " & _
                    "Please re-install Shipper Service and the license file if you have one.</p>"

                Try
                    WriteLog(e)
                    Me.Message.Text &= "<p>The error details were written to the ShipperServiceErrors.config " & _
                        "file in the current directory. Please include the contents of this file if " & _
                        "you contact support.</p>"
                Catch ex As UnauthorizedAccessException
                    Me.Message.Text &= "<p>An attempt to write the error details to the ShipperServiceErrors.config " & _
                        "file failed because this process does not have permission to write to the " & _
                        "file. Please grant the appropriate permission and try again.</p>"
                Catch ex As Exception
                    Me.Message.Text &= String.Format("<p>An attempt to write the error details " & _
                        "to the ShipperServiceErrors.config file failed. [{0}]</p>", ex.Message)
                End Try
            End If
        Catch e2 As Exception
            ' Failures while building the message are only published, so the page still renders.
            MyExceptionManager.Publish(e2)
        End Try
    End Sub

    ''' <summary>
    ''' ConfigurationSettings is left hidden here; BindData shows it only after Authorized succeeds.
    ''' </summary>
    Private Sub SetupForLoggedIn()
        Me.Login.Visible = False
        Me.Logout.Enabled = True
        Me.Help.NavigateUrl = "http://galdevan.net/help/shipper/shipperservice/webframe.html"
    End Sub

    ''' <summary>
    ''' Hides the editor and settings listbar as well, so nothing editable remains visible while
    ''' logged out.
    ''' </summary>
    Private Sub SetupForLoggedOut()
        Me.Login.Visible = True
        Me.Logout.Enabled = False
        Me.Editor.Visible = False

        Me.ConfigurationSettings.Visible = False
        Me.Instructions.Text = "Please login."
        Me.Help.NavigateUrl = "http://galdevan.net/help/shipper/shipperservice/Login.html"
    End Sub

    ''' <summary>
    ''' Traces the exception, then overwrites ShipperServiceErrors.config in the page's directory
    ''' with indented UTF-8 XML produced by ExceptionInfo. Any error is traced and rethrown so
    ''' callers can choose their message, and the writer is closed in every case.
    ''' </summary>
    Private Sub WriteLog(ByVal e As Exception)
        Me.Page.Trace.Warn(Me.UniqueID, e.ToString)

        Dim log As String = Path.Combine(Me.Page.MapPath("."), "ShipperServiceErrors.config")

        Dim w As XmlTextWriter = Nothing
        Try
            'Create the exception info object
            Dim exInfo As New GaldeVan.ShipperService.Config.ExceptionInfo(e)
            w = New XmlTextWriter(log, Encoding.UTF8)

            'Use indenting for readability and write out the document
            w.Formatting = Formatting.Indented
            w.Indentation = 3
            exInfo.Write(w)
        Catch ex As Exception
            Me.Page.Trace.Warn(Me.UniqueID, ex.ToString)
            Throw
        Finally
            If Not w Is Nothing Then
                w.Close()
            End If
        End Try
    End Sub

#Region " Web Form Designer Generated Code "

    'Required by the Web Form Designer
    Private designerPlaceholderDeclaration As System.Object

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Clears the state held by ShipperServiceAccess and AdminUser before BindData, so Authorized
    ''' finds no admin and the logged-out layout is shown. Derived controls can override this to
    ''' extend logout.
    ''' </summary>
    Protected Overridable Sub OnLogout()
        ShipperServiceAccess.DestroyDropShippers()
        AdminUser.DestroyRememberMeCookie()
        AdminUser.DestroyAdminUser()
        BindData()
    End Sub

    ''' <summary>
    ''' These fields are supplied by derived markup. WithEvents lets the Handles clauses below bind
    ''' to their events.
    ''' </summary>
    Protected WithEvents Instructions As System.Web.UI.WebControls.Label
    Protected WithEvents Message As System.Web.UI.WebControls.Label
    Protected WithEvents ErrorMessage As System.Web.UI.WebControls.Panel
    Protected WithEvents ConfigurationSettings As Infragistics.WebUI.UltraWebListbar.UltraWebListbar
    Protected WithEvents UserEditor As UserEditor
    Protected WithEvents Editor As System.Web.UI.WebControls.Panel
    Protected WithEvents Login As System.Web.UI.WebControls.Panel
    Protected WithEvents LoginControl As LoginControl
    Protected WithEvents Help As System.Web.UI.WebControls.HyperLink
    Protected WithEvents Logout As System.Web.UI.WebControls.LinkButton
    Protected WithEvents SerialNumber As System.Web.UI.WebControls.Label
    Protected WithEvents ServiceType As System.Web.UI.WebControls.Label
    Protected WithEvents ServiceVersion As System.Web.UI.WebControls.Label
    Protected WithEvents Copyright As System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Any authentication change rebinds the whole page, so the Users group and the instructions
    ''' follow the new setting.
    ''' </summary>
    Private Sub AuthenticationSelected(ByVal sender As Object, ByVal e As AuthenticationSelectedEventArgs)
        BindData()
    End Sub

    ''' <summary>
    ''' The Handles clause covers the statically declared editors. Editors inside the listbar reach
    ''' this method through AddHandler in AttachEventHandlers.
    ''' </summary>
    Private Sub ControlErrorMessage(ByVal sender As Object, ByVal e As System.IO.ErrorEventArgs) Handles UserEditor.ErrorMessage, LoginControl.ErrorMessage
        Try
            DisplayErrorMessage(e.GetException)
        Catch e2 As Exception
            MyExceptionManager.Publish(e2)
        End Try
    End Sub
    ''' <summary>
    ''' The admin is added to the configuration's user list before the page rebinds, so the rebuilt
    ''' view already includes that user.
    ''' </summary>
    Private Sub LoginControl_AdminAuthorized(ByVal sender As Object, ByVal e As EventArgs) Handles LoginControl.AdminAuthorized
        AddAdminUser()
        BindData()
    End Sub

    Private Sub Logout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Logout.Click
        OnLogout()
    End Sub

    ''' <summary>
    ''' An empty name means no selection, so the editor is hidden. Otherwise the name is passed to
    ''' UserEditor and the editor panel is shown.
    ''' </summary>
    Private Sub UserSelected(ByVal sender As Object, ByVal e As UserSelectedEventArgs)
        Try
            If e.Name = String.Empty Then
                Me.Editor.Visible = False
            Else
                Me.Editor.Visible = True

                'Bind the user data to the editor
                Me.UserEditor.Username = e.Name
            End If
        Catch e2 As Exception
            MyExceptionManager.Publish(e2)
        End Try
    End Sub
End Class

''' <summary>
''' Event data telling the host which authentication type was toggled.
''' </summary>
Public Class AuthenticationSelectedEventArgs
    Inherits EventArgs

    Dim _type As AuthenticationType

    Public Property AuthType() As AuthenticationType
        Get
            Return _type
        End Get
        Set(ByVal Value As AuthenticationType)
            _type = Value
        End Set
    End Property

    Public Sub New(ByVal authType As AuthenticationType)
        _type = authType
    End Sub
End Class

''' <summary>
''' Two checkboxes mirror the service's authentication settings. Each change is saved immediately
''' and reported through AuthenticationSelected. Failures are raised as ErrorMessage rather than
''' thrown, so the host decides how to show them.
''' </summary>
Public Class AuthenticationEditorControl
    Inherits System.Web.UI.UserControl

    Public Event ErrorMessage As ErrorEventHandler
    Public Event AuthenticationSelected As AuthenticationSelectedEventHandler

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

    Protected Sub OnErrorMessage(ByVal ex As Exception)
        RaiseEvent ErrorMessage(Me, New ErrorEventArgs(ex))
    End Sub

    Protected Sub OnAuthenticationSelected(ByVal authtype As AuthenticationType)
        RaiseEvent AuthenticationSelected(Me, New AuthenticationSelectedEventArgs(authtype))
    End Sub

    ''' <summary>
    ''' The checkboxes are refreshed from configuration only when DataBind reaches this control, not
    ''' on every load.
    ''' </summary>
    Private Sub Page_DataBinding(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataBinding
        BindData()
    End Sub

    Private Sub BindData()
        Try
            Me.HttpAuthentication.Checked = ServiceConfiguration.GetASPNETAuthenticationEnabled
            Me.UserAuthentication.Checked = ServiceConfiguration.GetUserAuthenticationEnabled
        Catch e As Exception
            OnErrorMessage(e)
        End Try
    End Sub

#Region " Web Form Designer Generated Code "

    'Required by the Web Form Designer
    Private designerPlaceholderDeclaration As System.Object

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

#End Region

    Protected WithEvents HttpAuthentication As System.Web.UI.WebControls.CheckBox

    Private Sub HttpAuthentication_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HttpAuthentication.CheckedChanged
        Try
            ' The setting is saved before the event is raised, so the host's BindData reads the
            ' new value.
            ServiceConfiguration.SetASPNETAuthorizationEnabled(Me.HttpAuthentication.Checked)
            OnAuthenticationSelected(AuthenticationType.ASPNET)
        Catch ex As Exception
            OnErrorMessage(ex)
        End Try
    End Sub

    Protected WithEvents UserAuthentication As System.Web.UI.WebControls.CheckBox

    Private Sub UserAuthentication_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserAuthentication.CheckedChanged
        Try
            ' This follows the same order as the handler above: save first, then notify, so the
            ' Users group appears or disappears on the resulting rebind.
            ServiceConfiguration.SetUserAuthorizationEnabled(Me.UserAuthentication.Checked)
            OnAuthenticationSelected(AuthenticationType.User)
        Catch ex As Exception
            OnErrorMessage(ex)
        End Try
    End Sub
    Protected WithEvents None As System.Web.UI.WebControls.RadioButton
End Class
