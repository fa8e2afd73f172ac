' A user control that edits one configured user. Setting Username stores the name in session and
' binds that user's style sheet, three defaultable flags and drop-shipper filters to the controls;
' the save button writes them back and commits the configuration. BindShippers and GetFilters are
' counterparts. Each filter is a "+" or "-" sign followed by nothing (direct shipments), "*" (all
' drop shippers) or a drop shipper name. Exceptions from the setter and the save handler are
' passed to the ErrorMessage event instead of being thrown.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO

Partial Public Class UserEditor
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' Lets the host page show exceptions caught in the Username setter and in SaveValues_Click.
    ''' </summary>
    Public Event ErrorMessage As ErrorEventHandler

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

    End Sub

    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        InitializeComponent()
    End Sub

    Public Property Username() As String
        Get
            ' Reads the value the setter stored, so the setter must run first; an empty session
            ' entry makes ToString fail.
            Return Session("Username").ToString
        End Get
        Set(ByVal value As String)
            Try
                Session("Username") = value
                ' In Visual Basic, Nothing also equals String.Empty here, so both hide the control
                ' without binding.
                If value = String.Empty Then
                    Me.Visible = False
                Else
                    BindData(value)
                End If
            Catch ex As Exception
                OnErrorMessage(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Runs after postback handlers, so visibility follows the check boxes as last bound or changed
    ''' by the user.
    ''' </summary>
    Protected Overrides Sub OnPreRender(ByVal e As System.EventArgs)
        ShowHideRegions()
    End Sub

    Protected Sub OnErrorMessage(ByVal ex As Exception)
        RaiseEvent ErrorMessage(Me, New ErrorEventArgs(ex))
    End Sub

    Private Sub BindData(ByVal username As String)
        Dim user As User = ServiceConfiguration.Instance.Users.GetByKey(username)
        If user Is Nothing Then
            Me.Visible = False
        Else
            Me.Visible = True
            Title.Text = user.Name
            ' The case-insensitive invariant comparison gives "Admin" and "admin" the same suffix.
            If String.Compare(username, AdminUser.GetAdminUser.UserName, True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then Title.Text &= " (admin)"
            Dim value As DefaultableBoolean
            Dim content As DefaultableString
            BindShippers(user)
            'Set up style sheets
            content = user.Style
            ' A default style leaves the text box untouched; an explicit style fills it and
            ' unchecks the decision box.
            If content.IsDefault Then
                StyleSheetDecision.Checked = True
            Else
                StyleSheetDecision.Checked = False
                StyleSheetTransformation.Text = user.Style.Value
            End If

            'SendCustomerEmail
            value = user.SendCustomerEmail
            ' The list item values must match DefaultableBoolean.ToString, which SaveValues_Click
            ' turns back with DefaultableBoolean.Parse.
            SendCustomerEmail.SelectedValue = value.ToString

            'UpdateCustomerAddress
            value = user.UpdateCustomerAddress
            UpdateCustomerAddress.SelectedValue = value.ToString

            'UpdatePaymentStatus
            value = user.UpdatePaymentStatus
            UpdatePaymentStatus.SelectedValue = value.ToString
        End If
    End Sub

    Private Sub BindShippers(ByVal user As User)
        'Are there any drop shippers?
        Dim _dropShippers As String() = ShipperServiceAccess.GetDropShippers
        ' With no drop shippers, a notice shows and the list is left as it is, but the filters
        ' below are still applied.
        If _dropShippers Is Nothing OrElse _dropShippers.Length = 0 Then
            NoDropShippers.Visible = True
        Else
            NoDropShippers.Visible = False
            'First I must clean up any drop shippers that no longer exist....
            'also clean anything selected, so stuff is cleaned up...
            For i As Integer = (DropShipperList.Items.Count - 1) To 0 Step -1
                ' Walks backwards so RemoveAt does not shift items still to be visited; every item
                ' is deselected so that only the filters reselect them.
                Dim _li As System.Web.UI.WebControls.ListItem = DropShipperList.Items(i)
                _li.Selected = False
                ' BinarySearch gives a correct answer only if GetDropShippers returns names sorted
                ' consistently with a case-insensitive comparison; items with empty values are
                ' kept.
                If _li.Value <> String.Empty AndAlso (Array.BinarySearch(_dropShippers, _li.Value, New System.Collections.CaseInsensitiveComparer) < 0) Then
                    DropShipperList.Items.RemoveAt(i)
                End If
            Next

            'Adding the missing drop shippers to the dropShipperList
            Dim _li2 As System.Web.UI.WebControls.ListItem
            For Each str As String In _dropShippers
                _li2 = DropShipperList.Items.FindByValue(str)
                If _li2 Is Nothing Then
                    ' Missing shippers are appended, with the name as both text and value.
                    _li2 = New ListItem(str, str)
                    DropShipperList.Items.Add(_li2)
                End If
            Next
        End If

        'Additional filters
        Dim IncludeDirect As ListItem = DropShipperIncludes1.Items.FindByValue("IncludeDirect")
        Dim IncludeDrop As ListItem = DropShipperIncludes1.Items.FindByValue("IncludeDrop")
        Dim IncludeAll As ListItem = DropShipperIncludes2.Items.FindByValue("IncludeAll")
        Dim IncludeSelected As ListItem = DropShipperIncludes2.Items.FindByValue("IncludeSelected")

        'Initialize as all are selected
        IncludeDirect.Selected = True
        ' The starting state before any filter applies is direct and all drop shipments included.
        IncludeDrop.Selected = True
        IncludeAll.Selected = True

        'Create a default set of filters, so as we change them,... we add a '-'
        If user.Filters Is Nothing OrElse user.Filters.Length = 0 Then
            ' No filters means the defaults apply, and the override box is checked; GetFilters
            ' returns Nothing for the same state.
            DropShipperOverride.Checked = True
        Else
            DropShipperOverride.Checked = False
            Dim _listItem As ListItem
            ' Filters apply in order. For example, {"+", "-*", "+Acme"} keeps direct shipments,
            ' then clears the drop, all and selected options, then sets drop and selected, clears
            ' all and checks Acme.
            For Each _item As String In user.Filters
                _item = _item.Trim
                If _item <> String.Empty Then
                    Dim _sign As String = _item.Substring(0, 1)
                    ' Spaces after the sign are dropped, so " + Acme " becomes "+Acme"; a first
                    ' character other than + or - is ignored.
                    _item = _sign & _item.Substring(1).Trim
                    If _sign = "+" Then
                        If _item.Length = 1 Then
                            'this should never happen,...
                            IncludeDirect.Selected = True
                        Else
                            If _item.Substring(1) = "*" Then
                                IncludeDrop.Selected = True
                                IncludeAll.Selected = True
                            Else
                                'Check if it is a real drop shipper, if not leave off
                                _listItem = DropShipperList.Items.FindByValue(_item.Substring(1))
                                ' A name not in the list is skipped; a found one switches from all
                                ' shippers to the selected ones.
                                If _listItem IsNot Nothing Then
                                    IncludeDrop.Selected = True
                                    IncludeAll.Selected = False
                                    IncludeSelected.Selected = True
                                    _listItem.Selected = True
                                End If
                            End If
                        End If
                    ElseIf _sign = "-" Then
                        If _item.Length = 1 Then
                            'This should never happen,...
                            IncludeDirect.Selected = False
                        Else
                            If _item.Substring(1) = "*" Then
                                IncludeDrop.Selected = False
                                IncludeAll.Selected = False
                                IncludeSelected.Selected = False
                            Else
                                _listItem = DropShipperList.Items.FindByValue(_item.Substring(1))
                                If _listItem IsNot Nothing Then
                                    'This turns off the drop shipper checkbox...
                                    _listItem.Selected = False
                                    ' Unchecking the last checked shipper turns drop shipments off
                                    ' entirely.
                                    If DropShipperList.SelectedIndex = -1 Then
                                        IncludeDrop.Selected = False
                                        IncludeAll.Selected = False
                                        IncludeSelected.Selected = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Stores the edited settings of the user being edited and saves the configuration.
    ''' </summary>
    Private Sub SaveValues_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveValues.Click
        Try
            Dim config As ServiceConfiguration = ServiceConfiguration.Instance()
            Dim user As User = config.Users.GetByKey(Me.Username)
            ' An unknown user returns silently, with no message.
            If user Is Nothing Then Return

            ' A blank text box counts as the default style, the same as the checked decision box.
            If StyleSheetDecision.Checked OrElse StyleSheetTransformation.Text.Trim = String.Empty Then
                user.Style = DefaultableString.Default
            Else
                user.Style = New DefaultableString(StyleSheetTransformation.Text.Trim)
            End If
            user.SendCustomerEmail = DefaultableBoolean.Parse(SendCustomerEmail.SelectedValue)
            user.UpdateCustomerAddress = DefaultableBoolean.Parse(UpdateCustomerAddress.SelectedValue)
            user.UpdatePaymentStatus = DefaultableBoolean.Parse(UpdatePaymentStatus.SelectedValue)
            user.Filters = GetFilters()

            ' Persists the change; the success message is set only if Commit does not throw.
            config.Commit()
            Message.Text = "The settings were saved."
        Catch ex As Exception
            OnErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The filters that BindShippers reads back to the same check boxes: nothing when the drop
    ''' shipper settings are left to the defaults.
    ''' </summary>
    Private Function GetFilters() As String()
        ' Returning Nothing matches the empty-filters case that BindShippers shows as the
        ' override.
        If DropShipperOverride.Checked Then Return Nothing

        Dim filters As New List(Of String)
        ' The first entry is always a lone sign for direct shipments.
        If DropShipperIncludes1.Items.FindByValue("IncludeDirect").Selected Then
            filters.Add("+")
        Else
            filters.Add("-")
        End If
        ' "-*" comes before the named "+" entries so that BindShippers, reading in order, ends
        ' with only those shippers checked; with Acme and Bolt checked the result is {"+", "-*",
        ' "+Acme", "+Bolt"}.
        If Not DropShipperIncludes1.Items.FindByValue("IncludeDrop").Selected Then
            filters.Add("-*")
        ElseIf DropShipperIncludes2.Items.FindByValue("IncludeAll").Selected Then
            filters.Add("+*")
        Else
            ' Only the checked drop shippers.
            filters.Add("-*")
            For Each item As ListItem In DropShipperList.Items
                If item.Selected Then filters.Add("+" & item.Value)
            Next
        End If
        Return filters.ToArray()
    End Function

    Private Sub ShowHideRegions()
        ' The style sheet input shows only when a custom style is chosen.
        If StyleSheetDecision.Checked Then
            StyleSheetInput.Visible = False
        Else
            StyleSheetInput.Visible = True
        End If

        'Visables and Invisibles for other parts:
        If DropShipperOverride.Checked Then
            DropShipperIncludes1.Visible = False
            DropShipperDetails.Visible = False
        Else
            DropShipperIncludes1.Visible = True
            ' The shipper list region shows only when drop shipments are included and the defaults
            ' are overridden.
            Dim drop_item As ListItem = DropShipperIncludes1.Items.FindByValue("IncludeDrop")
            If drop_item.Selected Then
                DropShipperDetails.Visible = True
            Else
                DropShipperDetails.Visible = False
            End If
        End If
    End Sub
End Class
