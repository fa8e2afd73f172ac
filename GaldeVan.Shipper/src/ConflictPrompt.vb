Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors

Public Class ConflictPrompt
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

#Region "Data Properties"


    ''' <summary>
    ''' Text goes to the read-only Prompt editor, so this setter is the way to fill the description.
    ''' </summary>
    <Browsable(True)> _
Public Overrides Property Text() As String
        Get
            Return Me.Prompt.Text
        End Get
        Set(ByVal Value As String)
            Me.Prompt.Text = Value
        End Set
    End Property

#End Region

End Class
