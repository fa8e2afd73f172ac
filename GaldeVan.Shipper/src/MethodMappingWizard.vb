Public Class MethodMappingWizard
#Region "Construction"
    ''' <summary>
    ''' Creates a new MethodMappingWizard.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Creates a new MethodMappingWizard for the given store carrier and method.
    ''' </summary>
    Public Sub New(ByVal storeCarrier As String, ByVal storeMethod As String, ByVal carrier As CarrierAccess.ICarrierInterface)
        Me.New()
        ' These values are read on Load, so changes made through the properties must happen before
        ' the form is shown.
        _storeCarrier = storeCarrier
        _storeMethod = storeMethod
        _carrier = carrier
    End Sub
#End Region


    Public ReadOnly Property Carrier() As CarrierAccess.ICarrierInterface
        Get
            If Not Me.Carriers.SelectedItem Is Nothing Then
                Return CType(Me.Carriers.SelectedItem.DataValue, CarrierAccess.ICarrierInterface)
            End If
            Return Nothing
        End Get
    End Property

#Region "Create Substitute?"
    ''' <summary>
    ''' Set to true if you want to create a mapping (so you never see
    ''' this wizard again).
    ''' </summary>
    Public ReadOnly Property SaveMethodMapping() As Boolean
        Get
            Return SaveMapping.Checked
        End Get
    End Property
#End Region


    Public ReadOnly Property Service() As CarrierAccess.CarrierService
        Get
            If Not Me.Services.SelectedItem Is Nothing Then
                Return CType(Me.Services.SelectedItem.DataValue, CarrierAccess.CarrierService)
            End If
            Return Nothing
        End Get
    End Property

    Public Property StoreCarrier() As String
        Get
            Return _storeCarrier
        End Get
        Set(ByVal Value As String)
            _storeCarrier = Value
        End Set
    End Property

    Public Property StoreMethod() As String
        Get
            Return _storeMethod
        End Get
        Set(ByVal Value As String)
            _storeMethod = Value
        End Set
    End Property

    Private Sub MethodMappingWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' BindData replaces the {0} placeholder in the prompt text with the formatted method, so
        ' it must run only once per form; CheckValues comes after it so the controls reflect the
        ' preselected carrier.
        BindData()
        CheckValues()
    End Sub

    Private Sub Carriers_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Carriers.SelectionChangeCommitted
        If Not Me.Carriers.SelectedItem Is Nothing Then
            Dim selectedCarrier As CarrierAccess.ICarrierInterface = CType(Me.Carriers.SelectedItem.DataValue, CarrierAccess.ICarrierInterface)
            ' Clearing drops the previous carrier's services, so OK stays disabled until a service
            ' of the new carrier is picked.
            Me.Services.Items.Clear()
            For Each carrierService As CarrierAccess.CarrierService In selectedCarrier.Services()
                Me.Services.Items.Add(carrierService, carrierService.Name)
            Next
        End If
        CheckValues()
    End Sub

    Private Sub Services_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Services.SelectionChangeCommitted
        CheckValues()
    End Sub


    Public Function GetMap() As Config.ShipmentMethodTranslation
        ' Assumes both Carrier and Service are set. CheckValues enables OK only when a service is
        ' selected, so call this only after the dialog returns OK.
        Return New Config.ShipmentMethodTranslation(Me.StoreCarrier, Me.StoreMethod, Me.Carrier.Guid, Me.Service.Name)
    End Function


#Region "Method Variable Declarations"
    Private _storeCarrier As String
    Private _storeMethod As String
#End Region


#Region "Method BindData"
    'Sub: BindData
    'Description: Binds all of the data to the controls in the wizard.
    Private Sub BindData()
        'Update the wizard prompt label to contain the carrier method passed in by the parent store initialization form.
        WizardPrompt.Text = String.Format(WizardPrompt.Text, CarrierMethod())

        ' show only active carriers:
        Dim candidate As CarrierAccess.ICarrierInterface
        For Each candidate In CarrierAccess.Wrapper.FindCarriers()
            If candidate.IsActive Then Carriers.Items.Add(candidate, candidate.Name)
        Next


        ' With no active carriers nothing is selected, and CheckValues hides the service controls
        ' and disables OK.
        If Carriers.Items.Count > 0 Then
            If _carrier Is Nothing Then
                Carriers.SelectedIndex = 0
            Else
                Carriers.Value = _carrier
            End If

            ' The service list is filled only by this handler, so it is called directly after the
            ' preselection.
            Carriers_SelectionChangeCommitted(Me.Carriers, System.EventArgs.Empty)
        End If
    End Sub
#End Region

#Region "Method CarrierMethod"
    'Fun: CarrierMethod
    'Return: String
    'Description: Combine the store carrier and store method variables into a pretty format
    '             carrier - method
    '             If either variable is empty, just output the one that has data, but
    '             If both variables are empty, output the carrier method as "(blank)"
    Private Function CarrierMethod() As String
        Dim _retVal As System.String

        ' In VB, Nothing compares equal to String.Empty, so an unset value counts as empty. For
        ' example "Post" and "Express" give "Post - Express", and "" and "Express" give "Express".
        If StoreCarrier = String.Empty AndAlso StoreMethod = String.Empty Then
            _retVal = "(blank)"
        ElseIf StoreCarrier = String.Empty Then
            _retVal = StoreMethod
        ElseIf StoreMethod = String.Empty Then
            _retVal = StoreCarrier
        Else
            _retVal = StoreCarrier & " - " & StoreMethod
        End If

        Return _retVal
    End Function
#End Region

#Region "Method CheckValues"
    'Sub: CheckValues
    'Description: Checks each input field, sets label values accordingly and enables/disables the OK
    '             button on change.
    Private Sub CheckValues()
        If Not Carriers.SelectedItem Is Nothing Then
            ServicePrompt.Visible = True
            Services.Visible = True
        Else
            ServicePrompt.Visible = False
            Services.Visible = False
            SaveMapping.Visible = False
            ConfirmAction.Enabled = False
        End If
        If Not Services.SelectedItem Is Nothing Then
            ' Relies on a service being selectable only after a carrier is selected, since
            ' Services is filled from the selected carrier.
            Dim selectedCarrier As CarrierAccess.ICarrierInterface = CType(Carriers.SelectedItem.DataValue, CarrierAccess.ICarrierInterface)
            Dim selectedService As CarrierAccess.CarrierService = CType(Services.SelectedItem.DataValue, CarrierAccess.CarrierService)
            SaveMapping.Text = String.Format("Check this box if you always want to use ""{0} - {1}"" for ""{2}"". You can change this mapping at any time in the Store Options.", selectedCarrier.Name, selectedService.Name, CarrierMethod())
            SaveMapping.Visible = True
            ConfirmAction.Enabled = True
        Else
            SaveMapping.Visible = False
            ConfirmAction.Enabled = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Used only to preselect a carrier; the Carrier property returns the user's selection.
    ''' </summary>
    Dim _carrier As CarrierAccess.ICarrierInterface = Nothing
End Class
