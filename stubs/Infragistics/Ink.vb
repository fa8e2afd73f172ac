' Stand-in for Infragistics.Win.Ink: the tablet ink provider. This machine has no ink recognition, so no ink button
' is ever shown; the settings are kept as given.
Namespace Infragistics.Win.Ink

    Public Class UltraInkProvider
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Public ContainingControl As ContainerControl
        Public ShowInkButton As Infragistics.Win.ShowInkButton

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsInkRecognitionAvailable() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
