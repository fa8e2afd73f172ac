' Hosts the shipment list in a bordered pane with a caption whose checkbox shows or hides the
' list's filters. Assigning Subject stores a ShipperSubject and passes the same subject down to
' ShipmentList1. Its view-changed and table-changed events then refresh the caption with the
' current view name. Double-clicks in the list are raised again as this pane's own
' DoubleClickShipment event, and Export, GetRow and SelectAllRows pass through to the list.
Imports Shipper.DataAccess
Imports System.ComponentModel

Public Class ShipmentsPane
    Implements IObserver


#Region " Properties "
    Public Delegate Sub DoubleClickShipmentEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Event DoubleClickShipment As DoubleClickShipmentEventHandler

    ''' <summary>
    ''' Raises DoubleClickShipment with this pane as the sender, so listeners see the pane rather
    ''' than the inner list.
    ''' </summary>
    Protected Sub OnDoubleClickShipment()
        RaiseEvent DoubleClickShipment(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Because it is declared WithEvents, assigning a new subject moves the ShipmentViewChanged and
    ''' ShipmentTableChanged handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Private WithEvents _subject As ShipperSubject


#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' A padding of one pixel keeps docked children off the edge, so they do not cover the
        ' border drawn in OnPaint.
        If Me.DockPadding.All = 0 Then
            Me.DockPadding.All = 1
        End If
    End Sub

#Region " IObserver - implementation "

    Public Property Subject() As ISubject Implements IObserver.Subject
        Get
            Return Me._subject
        End Get
        Set(ByVal Value As ISubject)
            ' The cast needs a ShipperSubject, and any other ISubject fails here. The field is set
            ' before the list gets the subject.
            Me._subject = CType(Value, ShipperSubject)
            ShipmentList1.Subject = Value
        End Set
    End Property

#End Region

#Region " Visuals Methods "

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Infragistics.Win.Office2003Colors.OutlookNavPaneBorder, ButtonBorderStyle.Solid)
    End Sub

    Private Sub ShipmentsPane_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Turns the filters on at load only if a subject was assigned first, and it does so
        ' through the CheckChanged handler.
        If Not _subject Is Nothing Then
            PaneCaption2.CheckboxChecked = True
        End If
    End Sub

    Private Sub _subject_ShipmentViewChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.ShipmentViewChanged
        AdjustAppearance()
    End Sub

    Private Sub _subject_ShipmentTableChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.ShipmentTableChanged
        AdjustAppearance()
    End Sub

    Private Sub PaneCaption2_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaneCaption2.CheckChanged
        ShipmentList1.ShowFilters = PaneCaption2.CheckboxChecked
    End Sub

#End Region

#Region " Handlers "

    Private Sub ShipmentList1_DoubleClickShipment(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShipmentList1.DoubleClickShipment
        OnDoubleClickShipment()
    End Sub

#End Region

#Region " Commands "
    Public Sub Export()
        SFD.DefaultExt = "xls"
        SFD.DereferenceLinks = True
        SFD.Filter = "Microsoft Office Excel Workbook (*.xls)|*.xls|All files (*.*)|*.*"
        SFD.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' Any dialog result other than Cancel goes on to export.
        If SFD.ShowDialog() <> DialogResult.Cancel Then
            Try
                ShipmentList1.Export(SFD.FileName)
            Catch ex As System.IO.IOException
                MessageBox.Show(ex.Message, "Export", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

#End Region

#Region " Mouse Event Handlers "
    Public Function GetRow(ByVal position As Point) As Infragistics.Win.UltraWinGrid.UltraGridRow
        ' A hidden list gives no row, so callers get Nothing rather than a hit-test against an
        ' invisible grid.
        If Me.ShipmentList1.Visible Then
            Return Me.ShipmentList1.GetRowFromPoint(position)
        Else
            Return Nothing
        End If
    End Function
#End Region

#Region " Selection methods "

    Public Sub SelectAllRows(ByVal keys As System.Windows.Forms.Keys)
        ShipmentList1.SelectAllRows(keys)
    End Sub

#End Region

#Region " Helper functions "

    Private Sub AdjustAppearance()
        ' Any failure is published rather than thrown back into the subject that raised the event.
        Try
            Me.PaneCaption2.Text = _subject.CurrentViewName
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub

#End Region
End Class
