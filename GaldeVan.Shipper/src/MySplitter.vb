''' <summary>
''' Splitter control whose background may be set to a transparent color.
''' </summary>
Public Class MySplitter
    Inherits System.Windows.Forms.Splitter

    Public Sub New()
        MyBase.New()
        Me.SetStyle(System.Windows.Forms.ControlStyles.SupportsTransparentBackColor, True)
    End Sub

End Class
