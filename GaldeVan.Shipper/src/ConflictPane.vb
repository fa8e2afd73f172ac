' Shows one shipment conflict as two side-by-side versions, the store's copy taken from a conflict
' row and the local copy taken from a shipment row, and lets the user pick which one wins. The
' shared ShipperSubject raises selection, table and conflict events, and each handler shows or
' hides the pane by the current view name and then calls BindData. BindData looks up both rows by
' the first selected ShipmentKey and caches them in _conflict and _shipment. It then fills the
' caption, prompt and panels and highlights every field whose displayed text differs between the
' panels. The panel click handlers pass those cached rows back to the subject to resolve the
' conflict.
Imports Infragistics.Win

Public Class ConflictPane
    Inherits System.Windows.Forms.UserControl
    Implements IObserver

    ''' <summary>
    ''' Declared WithEvents so that assigning Subject attaches the handlers below to the new subject
    ''' and detaches them from the old one.
    ''' </summary>
    Private WithEvents _subject As ShipperSubject
    ''' <summary>
    ''' Store-side row and local row cached by the last BindData call; the panel click handlers hand
    ''' these same rows to the subject, so they reflect whatever was bound last.
    ''' </summary>
    Private _conflict As DataAccess.ShipperService.ShipperDataset.ShipmentConflictsRow
    Private _shipment As DataAccess.ShipperService.ShipperDataset.ShipmentsRow

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        If Not Me.DockPadding.All <> 0 Then
            Me.DockPadding.All = 1
        End If

    End Sub

    ''' <summary>
    ''' Set casts to ShipperSubject, so any other ISubject implementation throws
    ''' InvalidCastException, and the events handled below exist only on that concrete type.
    ''' </summary>
    Public Property Subject() As ISubject Implements IObserver.Subject
        Get
            Return _subject
        End Get
        Set(ByVal Value As ISubject)
            _subject = CType(Value, ShipperSubject)
        End Set
    End Property

    ''' <summary>
    ''' Load and SystemColorsChanged both call SetSystemColors, so the back colour is applied at
    ''' start-up and again whenever the user changes the Windows theme.
    ''' </summary>
    Private Sub ConflictPane_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetSystemColors()
    End Sub

    Private Sub ConflictPane_SystemColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SystemColorsChanged
        SetSystemColors()
    End Sub

    ''' <summary>
    ''' The border is drawn after the base paint so it sits on top of the background; BindData
    ''' invalidates the pane after each bind so the border is redrawn around the new content.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Office2003Colors.OutlookNavPaneBorder, ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' A selection change in any view other than "Conflicts" hides the pane; exceptions are
    ''' published rather than rethrown, so a binding failure does not escape the event.
    ''' </summary>
    Private Sub _subject_ShipmentSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.ShipmentSelectionChanged
        Try
            If _subject.CurrentViewName = "Conflicts" Then
                Me.Show()
                BindData()
            Else
                Me.Hide()
            End If
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the selection handler, this one shows the pane only if the conflicts table still
    ''' holds a row for the first selected key, so a row removed from the table hides the pane
    ''' instead of binding to nothing.
    ''' </summary>
    Private Sub _subject_ConflictTableChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.ConflictTableChanged
        Try
            If _subject.CurrentViewName = "Conflicts" AndAlso _subject.CurrentShipmentKeys.Count > 0 Then
                Dim key As ShipmentKey = _subject.CurrentShipmentKeys(0)
                Dim row As DataAccess.ShipperService.ShipperDataset.ShipmentConflictsRow = _
                    _subject.Conflicts.FindByStoreShipmentIDStoreNameShipmentIsBackorder( _
                    key.StoreShipmentID, key.Storename, key.ShipmentIsBackorder)

                If row Is Nothing Then
                    Me.Hide()
                Else
                    Me.Show()
                    BindData()
                End If
            Else
                Me.Hide()
            End If
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Re-binds on every conflict change while the "Conflicts" view is current and does not check
    ''' which shipment the event arguments name.
    ''' </summary>
    Private Sub _subject_ConflictChanged(ByVal sender As Object, ByVal e As ShipmentChangedEventArgs) Handles _subject.ConflictChanged
        Try
            If _subject.CurrentViewName = "Conflicts" Then
                Me.Show()
                BindData()
            Else
                Me.Hide()
            End If
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first selected key is shown, so with several shipments selected the pane describes
    ''' just one of them; both lookups use the same three-part key of store shipment ID, store name
    ''' and backorder flag.
    ''' </summary>
    Private Sub BindData()
        Try
            ' With nothing selected the panels are hidden and the method exits; the Finally block
            ' still invalidates the pane.
            If _subject.CurrentShipmentKeys.Count = 0 Then
                PaneCaption2.Caption = "No conflict selected"
                Prompt.Text = "No conflict selected."
                AddressControl1.Visible = False
                StorePanel.Visible = False
                LocalPanel.Visible = False
                Exit Sub
            Else
                AddressControl1.Visible = True
                StorePanel.Visible = True
                LocalPanel.Visible = True
            End If

            Dim key As ShipmentKey = _subject.CurrentShipmentKeys(0)
            _conflict = _
                _subject.Conflicts.FindByStoreShipmentIDStoreNameShipmentIsBackorder(key.StoreShipmentID, key.Storename, key.ShipmentIsBackorder)
            _shipment = _
                _subject.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(key.StoreShipmentID, key.Storename, key.ShipmentIsBackorder)

            ' OrElse keeps ConflictType from being read on a missing row. A type of NoConflict is
            ' handled the same way as a missing row.
            If _conflict Is Nothing OrElse _conflict.ConflictType = DataAccess.ShipperService.ConflictType.NoConflict Then
                PaneCaption2.Caption = "No conflict selected"
                Prompt.Text = "No conflict selected."

                AddressControl1.Visible = False
                StorePanel.Visible = False
                LocalPanel.Visible = False
                Exit Sub
            End If

            ' Caption example: a store name "Main" and order number 1001 give "Main - 1001", and a
            ' null order number gives "Main - (unknown order)".
            PaneCaption2.Caption = _conflict.StoreName

            If _conflict.IsOrderNumberNull Then
                PaneCaption2.Caption &= " - (unknown order)"
            Else
                PaneCaption2.Caption &= " - " & _conflict.OrderNumber
            End If

            ' Each conflict type sets the prompt and the command buttons; the LocalPanel command
            ' text chosen here ("Delete this one" or "Keep this one") later decides which resolve
            ' method LocalPanel_Click calls.
            Select Case _conflict.ConflictType
                Case DataAccess.ShipperService.ConflictType.MissingFields
                    Prompt.Text = _conflict.ConflictText & " Please supply the missing information or delete the shipment."
                    StorePanel.CommandVisible = False
                    LocalPanel.CommandVisible = True
                    LocalPanel.CommandText = "Delete this one"
                Case DataAccess.ShipperService.ConflictType.ShipFromFields
                    Prompt.Text = _conflict.ConflictText & " Please correct the information or delete the shipment."
                    StorePanel.CommandVisible = False
                    LocalPanel.CommandVisible = True
                    LocalPanel.CommandText = "Delete this one"
                Case DataAccess.ShipperService.ConflictType.NoConflict
                    Prompt.Text = "No conflict."

                    StorePanel.CommandVisible = False
                    LocalPanel.CommandVisible = False
                Case DataAccess.ShipperService.ConflictType.MissingOrChangedData
                    Prompt.Text = _conflict.ConflictText & " The differences are highlighted below. Please pick the version you wish to keep."
                    StorePanel.CommandVisible = True
                    LocalPanel.CommandVisible = True
                    LocalPanel.CommandText = "Keep this one"
                Case DataAccess.ShipperService.ConflictType.NewShipment
                    Prompt.Text = _conflict.ConflictText & " If you select the version in the store, the shipment will be moved to the Inbox with the new data. If you select the local version, the shipment will continue to be flagged as a conflict after each send/receive to warn you of the changes."
                    StorePanel.CommandVisible = True
                    LocalPanel.CommandVisible = True
                    LocalPanel.CommandText = "Keep this one"
                Case DataAccess.ShipperService.ConflictType.OtherStoreConflict
                    Prompt.Text = _conflict.ConflictText & " The differences are highlighted below. Please pick the version you wish to keep."
                    StorePanel.CommandVisible = True
                    LocalPanel.CommandVisible = True
                    LocalPanel.CommandText = "Keep this one"
                Case DataAccess.ShipperService.ConflictType.StoreConflict
                    Prompt.Text = _conflict.ConflictText & " Please try to correct the problem or delete the shipment."
                    StorePanel.CommandVisible = False
                    LocalPanel.CommandText = "Delete this one"
                    LocalPanel.CommandVisible = True
                Case Else
                    Prompt.Text = "An unknown conflict has occurred. " & _conflict.ConflictText & " Please try to correct the problem or delete the shipment."
                    StorePanel.CommandVisible = False
                    LocalPanel.CommandVisible = True
                    LocalPanel.CommandText = "Delete this one"
            End Select

            ' The address control receives the conflict row itself and renders its own part of the
            ' comparison.
            AddressControl1.Conflict = _conflict

            ' Get the data for the store's version of the shipment
            If _conflict.ConflictType = DataAccess.ShipperService.ConflictType.ShipFromFields Then
                ' The shipment was not found on the store website.
                ' Display this message rather than displaying some blank statuses in the user's face.
                StorePanel.ShippingStatus = "Shipment not found in store"
                ' ShipFromFields is tested before any status column is read, so its message
                ' replaces the status whatever those columns hold.
                StorePanel.ShipDate = String.Empty
                StorePanel.TrackingNumber = String.Empty
                StorePanel.ShipmentMethod = String.Empty
            ElseIf _conflict.IsShipmentIsPendingNull Then
                ' This happens on a newly detected conflict before sync is run
                StorePanel.ShippingStatus = "(unknown)"
                ' The null checks come before the matching value reads because reading a null
                ' column through a typed dataset row throws, so the order of this ElseIf chain
                ' must be kept.
                StorePanel.ShipDate = String.Empty
                StorePanel.TrackingNumber = String.Empty
                StorePanel.ShipmentMethod = String.Empty
            ElseIf _conflict.ShipmentIsPending Then
                StorePanel.ShippingStatus = "Not Shipped"
                StorePanel.ShipDate = String.Empty
                StorePanel.TrackingNumber = String.Empty
                StorePanel.ShipmentMethod = String.Empty
            ElseIf _conflict.IsOrderIsVoidNull Then
                ' This happens on a newly detected conflict before sync is run
                StorePanel.ShippingStatus = "(unknown)"
                StorePanel.ShipDate = String.Empty
                StorePanel.TrackingNumber = String.Empty
                StorePanel.ShipmentMethod = String.Empty

            ElseIf _conflict.OrderIsVoid Then
                StorePanel.ShippingStatus = "Order Cancelled"
                StorePanel.ShipDate = String.Empty
                StorePanel.TrackingNumber = String.Empty
                StorePanel.ShipmentMethod = String.Empty
            Else
                ' Only this branch fills the date, tracking number and method; every earlier
                ' branch blanks them, so they count as empty in the comparisons below.
                If _conflict.ShipmentIsVoid Then
                    StorePanel.ShippingStatus = "Cancelled (Voided)"
                Else
                    StorePanel.ShippingStatus = "Shipped"
                End If

                If _conflict.IsShipmentShipDateNull() Then
                    StorePanel.ShipDate = String.Empty
                Else
                    StorePanel.ShipDate = _conflict.ShipmentShipDate.ToShortDateString
                End If

                If _conflict.IsShipmentTrackingNumberNull Then
                    StorePanel.TrackingNumber = String.Empty
                Else
                    StorePanel.TrackingNumber = _conflict.ShipmentTrackingNumber
                End If

                ' An empty processor counts the same as a null one. Example: carrier "X" and
                ' method "Ground" give "X / Ground", a null carrier gives just "Ground", and a
                ' null method gives "X / " with the separator left in.
                If _conflict.IsShipmentProcessorNull OrElse _conflict.ShipmentProcessor = String.Empty Then
                    If _conflict.IsShipmentCarrierNull Then
                        StorePanel.ShipmentMethod = String.Empty
                    Else
                        StorePanel.ShipmentMethod = _conflict.ShipmentCarrier & " / "
                    End If

                    If Not _conflict.IsShipmentMethodNull Then
                        StorePanel.ShipmentMethod &= _conflict.ShipmentMethod
                    End If
                Else
                    ' With a processor present, the carrier code comes from the carrier looked up
                    ' by that processor name, and the service column is used in place of the
                    ' method column.
                    Dim processorCarrier As CarrierAccess.ICarrierInterface = CarrierAccess.Wrapper.Carrier(_conflict.ShipmentProcessor)
                    StorePanel.ShipmentMethod = processorCarrier.Code & " / "
                    If Not _conflict.IsShipmentServiceNull Then
                        StorePanel.ShipmentMethod &= _conflict.ShipmentService
                    End If
                End If
            End If

            ' With no local row the panel is hidden and its fields blanked, so every non-empty
            ' store field below still compares as different and gets highlighted.
            If _shipment Is Nothing Then
                LocalPanel.Visible = False
                LocalPanel.ShippingStatus = String.Empty
                LocalPanel.ShipDate = String.Empty
                LocalPanel.TrackingNumber = String.Empty
                LocalPanel.ShipmentMethod = String.Empty
            Else
                ' Unlike the store panel, the local tracking number and method are filled even for
                ' a pending shipment, so a pending local copy that has a tracking number differs
                ' from a store copy shown as "Not Shipped".
                If _shipment.ShipmentIsPending Then
                    LocalPanel.ShippingStatus = "Not Shipped"
                    LocalPanel.ShipDate = String.Empty
                Else
                    If _shipment.ShipmentIsVoid Then
                        LocalPanel.ShippingStatus = "Cancelled (Voided)"
                    Else
                        LocalPanel.ShippingStatus = "Shipped"
                    End If

                    If _shipment.IsShipmentShipDateNull() Then
                        LocalPanel.ShipDate = String.Empty
                    Else
                        LocalPanel.ShipDate = _shipment.ShipmentShipDate.ToShortDateString
                    End If
                End If

                If _shipment.IsShipmentTrackingNumberNull Then
                    LocalPanel.TrackingNumber = String.Empty
                Else
                    LocalPanel.TrackingNumber = _shipment.ShipmentTrackingNumber
                End If

                If _shipment.IsShipmentProcessorNull OrElse _shipment.ShipmentProcessor = String.Empty Then
                    If _shipment.IsShipmentCarrierNull Then
                        LocalPanel.ShipmentMethod = String.Empty
                    Else
                        LocalPanel.ShipmentMethod = _shipment.ShipmentCarrier & " / "
                    End If

                    If Not _shipment.IsShipmentMethodNull Then
                        LocalPanel.ShipmentMethod &= _shipment.ShipmentMethod
                    End If
                Else
                    Dim processorCarrier As CarrierAccess.ICarrierInterface = CarrierAccess.Wrapper.Carrier(_shipment.ShipmentProcessor)
                    LocalPanel.ShipmentMethod = processorCarrier.Code & " / "
                    If Not _shipment.IsShipmentServiceNull Then
                        LocalPanel.ShipmentMethod &= _shipment.ShipmentService
                    End If
                End If
            End If

            ' The highlights compare the displayed strings, not the underlying values. Example:
            ' store "Shipped" against local "Not Shipped" highlights the status on both panels,
            ' and equal text clears the highlight on both.
            If LocalPanel.ShippingStatus <> StorePanel.ShippingStatus Then
                LocalPanel.HighlightShippingStatus(True)
                StorePanel.HighlightShippingStatus(True)
            Else
                LocalPanel.HighlightShippingStatus(False)
                StorePanel.HighlightShippingStatus(False)
            End If

            If LocalPanel.TrackingNumber <> StorePanel.TrackingNumber Then
                LocalPanel.HighlightTrackingNumber(True)
                StorePanel.HighlightTrackingNumber(True)
            Else
                LocalPanel.HighlightTrackingNumber(False)
                StorePanel.HighlightTrackingNumber(False)
            End If

            If LocalPanel.ShipDate <> StorePanel.ShipDate Then
                LocalPanel.HighlightShipDate(True)
                StorePanel.HighlightShipDate(True)
            Else
                LocalPanel.HighlightShipDate(False)
                StorePanel.HighlightShipDate(False)
            End If

            If LocalPanel.ShipmentMethod <> StorePanel.ShipmentMethod Then
                LocalPanel.HighlightShipmentMethod(True)
                StorePanel.HighlightShipmentMethod(True)
            Else
                LocalPanel.HighlightShipmentMethod(False)
                StorePanel.HighlightShipmentMethod(False)
            End If

        Catch
            Throw
        Finally
            ' Runs on every path, including the early exits and a rethrown exception, so the pane
            ' always repaints after a bind attempt.
            Me.Invalidate()
        End Try
    End Sub

    Private Sub SetSystemColors()
        ' Use the Outlook 2003 color for the caption bar background although we could go with the Windows XP Common Tasks colors
        Me.BackColor = Office2003Colors.OutlookNavPaneSelectedGroupHeaderGradientLight
    End Sub

    Private Function DataString(ByVal value As Object) As String
        If TypeOf (value) Is String AndAlso CStr(value) <> String.Empty Then
            Return String.Format("{0}{1}", value, Environment.NewLine)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Shown only for the conflict types that make StorePanel's command visible, and it always
    ''' resolves in favour of the store's version using the rows cached by the last BindData.
    ''' </summary>
    Private Sub StorePanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StorePanel.Click
        ' User wants to keep the online version of the order
        _subject.ResolveConflictFavorServer(_conflict, _shipment)
    End Sub

    Private Sub LocalPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocalPanel.Click
        ' User wants to keep the local version of the order
        If LocalPanel.CommandText.StartsWith("Delete") Then
            ' Deleting the local copy is the same as accepting the server data.
            _subject.ResolveConflictFavorServer(_conflict, _shipment)
        Else
            ' Reached when the command text is "Keep this one", which BindData sets for the
            ' MissingOrChangedData, NewShipment and OtherStoreConflict types.
            _subject.ResolveConflictFavorClient(_conflict, _shipment)
        End If
    End Sub

End Class
