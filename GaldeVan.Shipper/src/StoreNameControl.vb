' Checks text typed into an editor against a fixed set of allowed characters, with ErrorMessage
' giving the matching text for the user.
Option Explicit On 

Imports System.Text.RegularExpressions

Public Class StoreNameControl
    Inherits Infragistics.Win.UltraWinEditors.UltraTextEditor

    Private Shared invalidChars As New Regex("[^A-Za-z0-9 _\-()<>]", _
        RegexOptions.Compiled)

    Public Sub New()
        InitializeComponent()
    End Sub

    Public ReadOnly Property ErrorMessage() As String
        Get
            Return "The name can include letters, numbers, spaces, and the characters ""()<>-_""."
        End Get
    End Property

    Public Function IsValid() As Boolean
        ' Empty text counts as valid; otherwise one disallowed character is enough to fail, e.g.
        ' "Store #1" fails on '#' while "Store (1)" passes.
        If Not Me.Text = String.Empty Then
            Dim matches As MatchCollection = invalidChars.Matches(Me.Text)
            If matches.Count > 0 Then
                Return False
            End If
        End If
        Return True
    End Function

End Class
