''' <summary>
''' A shipment entry form that defaults the ship date to today, binds the ship-to address to a data
''' row, and fills the shipping method drop-down from a web service for the current StoreName. The
''' list is loaded the first time the drop-down opens while it is empty, so StoreName should be set
''' before then. SelectedMethod converts between the drop-down's selection and ShippingMethod
''' objects in both directions. The ink checkbox switches how ink buttons are shown and saves the
''' choice to the shipper configuration. A horizontal blend background is rebuilt whenever system
''' colors change.
''' </summary>
Public Class SimpleShip
  Private _storename As String

  Private Sub SimpleShip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' If the saved value differs from the checkbox's current state, this assignment raises
    ' CheckedChanged, which applies the ink setting and saves the configuration again.
    ShowInkButtons.Checked = Config.ShipperConfiguration.Instance.ShowInkButtons
    ShowInkButtons.Visible = ink.IsInkRecognitionAvailable
    SetFormColors()

    ' Default ship date to today's date.
    Me.ShipmentShipDate.Value = DateTime.Today

  End Sub

  Private Sub SimpleShip_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    ShipToAddress.Refresh()
  End Sub

  Public Property SelectedMethod() As DataAccess.ShipperService.ShippingMethod
    Get
      ' With nothing selected, returns a new active method with empty Carrier and Method instead
      ' of Nothing; Key is left at its default.
      If ShipmentMethod.SelectedItem Is Nothing Then
        Dim shipmentItem As New DataAccess.ShipperService.ShippingMethod
        With shipmentItem
          .Active = True
          .Carrier = String.Empty
          .Method = String.Empty
        End With
        Return shipmentItem
      End If
      Return CType(ShipmentMethod.SelectedItem.DataValue, DataAccess.ShipperService.ShippingMethod)
    End Get
    Set(ByVal Value As DataAccess.ShipperService.ShippingMethod)

      Dim item As Infragistics.Win.ValueListItem
      Dim current As DataAccess.ShipperService.ShippingMethod

      ' Use a ValueListItemEnumerator to search the collection,
      ' since it is what is used when assigning the ItemSource
      ' property in Load.  This may be slow with large numbers
      ' of items, but for typical shipping method tables it
      ' should work fine.
      Dim e As Infragistics.Win.ValueListItemEnumerator
      e = CType(Me.ShipmentMethod.Items.GetEnumerator(), Infragistics.Win.ValueListItemEnumerator)

      ' Selects the first item whose Active matches and whose Carrier, Key and Method match
      ' ignoring case in the invariant culture. If nothing matches, or the list has not been
      ' loaded yet, the selection is left unchanged.
      While e.MoveNext()
        item = e.Current
        current = CType(item.DataValue, DataAccess.ShipperService.ShippingMethod)

        If current.Active = Value.Active AndAlso _
           String.Compare(current.Carrier, Value.Carrier, True, Globalization.CultureInfo.InvariantCulture) = 0 AndAlso _
           String.Compare(current.Key, Value.Key, True, Globalization.CultureInfo.InvariantCulture) = 0 AndAlso _
           String.Compare(current.Method, Value.Method, True, Globalization.CultureInfo.InvariantCulture) = 0 Then
          Me.ShipmentMethod.SelectedItem = item
          Return
        End If
      End While

    End Set
  End Property

  Public Property StoreName() As String
    Get
      Return _storename
    End Get
    Set(ByVal Value As String)
      _storename = Value
    End Set
  End Property

  Private Sub ShipmentMethod_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ShipmentMethod.BeforeDropDown
    ' Loads only while the list is empty. If the service returns Nothing, the list stays empty and
    ' the next drop-down tries again.
    If Me.ShipmentMethod.Items.Count = 0 Then
      GetMethods()
    End If
  End Sub

  Private Sub ShowInkButtons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowInkButtons.CheckedChanged
    Me.SetInkCommand(Me.ShowInkButtons.Checked)
    Config.ShipperConfiguration.Instance.ShowInkButtons = Me.ShowInkButtons.Checked
    Config.ShipperConfiguration.Instance.Save()
  End Sub

  Private Sub SimpleShip_SystemColorsChanged(ByVal sender As Object, _
         ByVal e As System.EventArgs) Handles MyBase.SystemColorsChanged
    SetFormColors()
  End Sub

  Public Sub SetAddressRow(ByVal row As System.Data.DataRow)
    ShipToAddress.Row = row
  End Sub

  Private Sub agent_SendReceiveError(ByVal sender As Object, _
          ByVal e As DataAccess.WebServicesAgentBase.SendReceiveErrorEventArgs)
    MessageBox.Show(e.Message, Application.ProductName, _
        MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

  Private Sub GetMethods()
    Try
      Cursor.Current = Cursors.WaitCursor
      ' Lets the wait cursor appear before the blocking service call.
      Application.DoEvents()

      Dim agent As New DataAccess.WebServicesAgent()
      ' The handler stays attached only around this call, so a send/receive error is reported in a
      ' message box.
      AddHandler agent.SendReceiveError, AddressOf agent_SendReceiveError

      Dim methods As DataAccess.ShipperService.ShippingMethod() = agent.GetShippingMethods(Me.StoreName)

      RemoveHandler agent.SendReceiveError, AddressOf agent_SendReceiveError

      If Not methods Is Nothing Then
        ' The list is cleared only after a non-null result arrives. Each item stores the method
        ' object as its DataValue, which SelectedMethod casts back, and shows the Method text.
        Me.ShipmentMethod.Items.Clear()
        Dim method As DataAccess.ShipperService.ShippingMethod
        For Each method In methods
          Me.ShipmentMethod.Items.Add(method, method.Method)
        Next method
      End If
    Catch ex As Exception
      MyExceptionManager.Publish(ex, Me)
    Finally
      ' Restores the cursor whether or not the load failed.
      Cursor.Current = Cursors.Default
    End Try
  End Sub
  Private Sub SetFormColors()
    ' Built from system colors and rerun on SystemColorsChanged so the background follows the
    ' current theme. Invalidate repaints with the new blend.
    Dim blend As New BlendFill(BlendStyle.Horizontal, SystemColors.ControlLightLight, SystemColors.Control)
    BlendPanel1.Blend = blend
    Invalidate()
  End Sub
  Private Sub SetInkCommand(ByVal value As Boolean)
    ' Checked shows ink buttons always; unchecked shows them only when ink is available.
    If value Then
      ink.ShowInkButton = Infragistics.Win.ShowInkButton.Always
    Else
      ink.ShowInkButton = Infragistics.Win.ShowInkButton.WhenInkAvailable
    End If
  End Sub
End Class
