' Wraps a store tree in a pane with the same navigation-pane border as the shipments pane. It
' keeps no subject of its own: Subject reads from and writes to StoreTree1. Failures while
' assigning the subject are published instead of thrown.
Imports Shipper.DataAccess
Imports System.ComponentModel

Public Class StorePane
    Implements IObserver

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Visuals Methods "

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Infragistics.Win.Office2003Colors.OutlookNavPaneBorder, ButtonBorderStyle.Solid)
    End Sub
#End Region

#Region " IObserver - implementation "

    Public Property Subject() As ISubject Implements IObserver.Subject
        Get
            Return Me.StoreTree1.Subject
        End Get
        Set(ByVal Value As ISubject)
            ' An exception from the tree's setter is published and swallowed, so the caller cannot
            ' tell the assignment failed.
            Try
                Me.StoreTree1.Subject = Value
            Catch ex As Exception
                MyExceptionManager.Publish(ex)
            End Try
        End Set
    End Property

#End Region

#Region " Mouse Event Handlers "

    Public Function GetNode(ByVal position As Point) As Infragistics.Win.UltraWinTree.UltraTreeNode
        ' Position is taken as a screen point and converted to client coordinates for the
        ' hit-test. GetChildAtPoint gives Nothing over an empty area, and that case returns
        ' Nothing.
        Dim ctrl As Control = Me.GetChildAtPoint(Me.PointToClient(position))
        If ctrl Is StoreTree1 Then
            ' The tree receives the original position, not the converted point.
            Return Me.StoreTree1.GetNode(position)
        Else
            Return Nothing
        End If
    End Function

#End Region

End Class
