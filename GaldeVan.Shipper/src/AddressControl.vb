' A WinForms user control that shows one shipment's ship-to address under a group-box header.
' Assigning either Conflict (a typed ShipmentConflictsRow) or Row (a plain DataRow with the same
' column names) stores the value and calls BindData, which fills the header and address labels. A
' non-Nothing Conflict always wins over Row. Null or empty fields hide their label, city, state
' and zip are joined on one line, and Refresh re-runs the group's layout before repainting.
Imports GaldeVan.Shipper.DataAccess.ShipperService

Public Class AddressControl
    Inherits UserControl

    ''' <summary>
    ''' Typed source row. Whenever it is not Nothing, BindData reads only this row and ignores _row.
    ''' </summary>
    Private _conflict As ShipperDataset.ShipmentConflictsRow

    ''' <summary>
    ''' Browsable(True) lists this read-only property in the designer's property grid, where the
    ''' header's look can be set through AddressGroup's Appearance.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public ReadOnly Property HeaderAppearance() As Infragistics.Win.AppearanceBase
        Get
            Return Me.AddressGroup.Appearance
        End Get
    End Property

    Public Property Conflict() As ShipperDataset.ShipmentConflictsRow
        Get
            Return _conflict
        End Get
        Set(ByVal Value As ShipperDataset.ShipmentConflictsRow)
            ' The setter rebinds at once. Assigning Nothing while Row is also Nothing leaves the
            ' labels showing the previous address, because BindData then does nothing.
            _conflict = Value
            Me.BindData()
        End Set
    End Property

    ''' <summary>
    ''' Untyped source row, used only while Conflict is Nothing.
    ''' </summary>
    Private _row As DataRow

    Public Property Row() As DataRow
        Get
            Return _row
        End Get
        Set(ByVal Value As DataRow)
            _row = Value
            ' If Conflict is still set, this rebind reads Conflict again, so the new Row has no
            ' visible effect until Conflict is cleared.
            Me.BindData()
        End Set
    End Property

    Private Sub BindData()
        If Conflict IsNot Nothing Then
            ' A missing order number or date gives a bare "Ship To:" header. Otherwise the
            ' backorder flag picks the prefix, e.g. "Order 1234 (<short date>) Ship To:", with the
            ' date in the current culture's short format.
            If Conflict.IsOrderNumberNull OrElse Conflict.IsOrderDateNull Then
                Me.AddressGroup.Text = String.Format("Ship To:", Conflict.StoreShipmentID)
            ElseIf Conflict.ShipmentIsBackorder Then
                Me.AddressGroup.Text = String.Format("Backorder {0} ({1}) Ship To:", Conflict.OrderNumber, Conflict.OrderDate.ToShortDateString())
            Else
                Me.AddressGroup.Text = String.Format("Order {0} ({1}) Ship To:", Conflict.OrderNumber, Conflict.OrderDate.ToShortDateString())
            End If
            ' Each Is...Null test comes first and OrElse short-circuits, so the typed value getter
            ' is never read for a null column. Null and empty are both treated as absent.
            If Conflict.IsShipToCompanyNull OrElse Conflict.ShipToCompany = String.Empty Then
                Me.Company.Visible = False
            Else
                Me.Company.Visible = True
                Me.Company.Text = Conflict.ShipToCompany
            End If
            If Conflict.IsShipToAttentionNull OrElse Conflict.ShipToAttention = String.Empty Then
                Me.Attention.Visible = False
            Else
                Me.Attention.Visible = True
                Me.Attention.Text = Conflict.ShipToAttention
            End If
            If Conflict.IsShipToAddress1Null OrElse Conflict.ShipToAddress1 = String.Empty Then
                Me.Address1.Visible = False
            Else
                Me.Address1.Visible = True
                Me.Address1.Text = Conflict.ShipToAddress1
            End If
            If Conflict.IsShipToAddress2Null OrElse Conflict.ShipToAddress2 = String.Empty Then
                Me.Address2.Visible = False
            Else
                Me.Address2.Visible = True
                Me.Address2.Text = Conflict.ShipToAddress2
            End If
            ' The combined line is hidden only when city, state and zip are all null or empty. Any
            ' one of them keeps it visible.
            If (Conflict.IsShipToCityNull OrElse Conflict.ShipToCity = String.Empty) AndAlso _
                (Conflict.IsShipToStateNull OrElse Conflict.ShipToState = String.Empty) AndAlso _
                (Conflict.IsShipToZipNull OrElse Conflict.ShipToZip = String.Empty) Then
                Me.CityStateZip.Visible = False
            Else
                Me.CityStateZip.Visible = True
            End If
            ' The line is built piece by piece: city gets ", " and state gets " ". So Springfield
            ' / IL / 62701 gives "Springfield, IL 62701", and a missing city gives "IL 62701".
            ' Resetting to empty here stops text from an earlier binding from carrying over.
            If Not Conflict.IsShipToCityNull AndAlso Conflict.ShipToCity <> String.Empty Then
                Me.CityStateZip.Text = Conflict.ShipToCity & ", "
            Else
                Me.CityStateZip.Text = String.Empty
            End If
            If Not Conflict.IsShipToStateNull AndAlso Conflict.ShipToState <> String.Empty Then
                Me.CityStateZip.Text &= Conflict.ShipToState & " "
            End If
            If Not Conflict.IsShipToZipNull AndAlso Conflict.ShipToZip <> String.Empty Then
                Me.CityStateZip.Text &= Conflict.ShipToZip
            End If
            ' Country is collapsed by setting Height to 0 rather than Visible, and 16 restores it.
            ' Its text is left unchanged when collapsed.
            If Conflict.IsShipToCountryNull OrElse Conflict.ShipToCountry = String.Empty Then
                Me.Country.Height = 0
            Else
                Me.Country.Height = 16
                Me.Country.Text = Conflict.ShipToCountry
            End If
        ElseIf Me.Row IsNot Nothing Then
            ' This path mirrors the typed one, using column names. Every named column must exist
            ' in the row's table.
            If Me.Row.IsNull("OrderNumber") OrElse Me.Row.IsNull("OrderDate") Then
                Me.AddressGroup.Text = String.Format("Ship To:", Me.Row("StoreShipmentID"))
            ElseIf Convert.ToBoolean(Me.Row("ShipmentIsBackorder")) Then
                Me.AddressGroup.Text = String.Format("Backorder {0} ({1}) Ship To:", Me.Row("OrderNumber"), Convert.ToDateTime(Me.Row("OrderDate")).ToShortDateString())
            Else
                Me.AddressGroup.Text = String.Format("Order {0} ({1}) Ship To:", Me.Row("OrderNumber"), Convert.ToDateTime(Me.Row("OrderDate")).ToShortDateString())
            End If
            ' Values are compared through ToString, so any column type works as long as its text
            ' is non-empty.
            If Me.Row.IsNull("ShipToCompany") OrElse Me.Row("ShipToCompany").ToString() = String.Empty Then
                Me.Company.Visible = False
            Else
                Me.Company.Visible = True
                Me.Company.Text = Me.Row("ShipToCompany").ToString()
            End If
            If Me.Row.IsNull("ShipToAttention") OrElse Me.Row("ShipToAttention").ToString() = String.Empty Then
                Me.Attention.Visible = False
            Else
                Me.Attention.Visible = True
                Me.Attention.Text = Me.Row("ShipToAttention").ToString()
            End If
            If Me.Row.IsNull("ShipToAddress1") OrElse Me.Row("ShipToAddress1").ToString() = String.Empty Then
                Me.Address1.Visible = False
            Else
                Me.Address1.Visible = True
                Me.Address1.Text = Me.Row("ShipToAddress1").ToString()
            End If
            If Me.Row.IsNull("ShipToAddress2") OrElse Me.Row("ShipToAddress2").ToString() = String.Empty Then
                Me.Address2.Visible = False
            Else
                Me.Address2.Visible = True
                Me.Address2.Text = Me.Row("ShipToAddress2").ToString()
            End If
            If (Me.Row.IsNull("ShipToCity") OrElse Me.Row("ShipToCity").ToString() = String.Empty) AndAlso _
                (Me.Row.IsNull("ShipToState") OrElse Me.Row("ShipToState").ToString() = String.Empty) AndAlso _
                (Me.Row.IsNull("ShipToZip") OrElse Me.Row("ShipToZip").ToString() = String.Empty) Then
                Me.CityStateZip.Visible = False
            Else
                Me.CityStateZip.Visible = True
            End If
            ' Same assembly rule as the typed branch: a separator follows each of city and state
            ' only when that part is present.
            If Not Me.Row.IsNull("ShipToCity") AndAlso Me.Row("ShipToCity").ToString() <> String.Empty Then
                Me.CityStateZip.Text = Me.Row("ShipToCity").ToString() & ", "
            Else
                Me.CityStateZip.Text = String.Empty
            End If
            If Not Me.Row.IsNull("ShipToState") AndAlso Me.Row("ShipToState").ToString() <> String.Empty Then
                Me.CityStateZip.Text &= Me.Row("ShipToState").ToString() & " "
            End If
            If Not Me.Row.IsNull("ShipToZip") AndAlso Me.Row("ShipToZip").ToString() <> String.Empty Then
                Me.CityStateZip.Text &= Me.Row("ShipToZip").ToString()
            End If
            ' Same height-based collapse as the typed branch.
            If Me.Row.IsNull("ShipToCountry") OrElse Me.Row("ShipToCountry").ToString() = String.Empty Then
                Me.Country.Height = 0
            Else
                Me.Country.Height = 16
                Me.Country.Text = Me.Row("ShipToCountry").ToString()
            End If
        End If
    End Sub

    Public Overrides Sub Refresh()
        ' The layout manager runs first so that visibility and height changes from BindData are
        ' placed before the base repaint.
        Me.AddressGroupLayoutManager.PerformLayout()
        MyBase.Refresh()
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        ' Double buffering together with AllPaintingInWmPaint and UserPaint lets the control do
        ' all of its own painting off-screen, which reduces flicker.
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        ' This style allows a transparent BackColor to be assigned.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        ' This style repaints the whole control on every resize, not just the newly exposed area.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

End Class
