' Stand-in for Infragistics.Win.Ink: the tablet ink provider. This machine has no ink recognition.
Namespace Infragistics.Win.Ink

    Public Class UltraInkProvider
        Inherits System.ComponentModel.Component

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

    End Class

End Namespace
