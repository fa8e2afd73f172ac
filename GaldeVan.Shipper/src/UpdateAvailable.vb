' Shows release notes for an available update in a modal dialog, with a button that opens an
' optional link in an external browser. Callers use the shared ShowDialog, which builds the form,
' shows it modally and disposes it afterwards. Any failure while building or showing the form
' returns Ignore instead of throwing.
#Region "Improtes"

Imports System
Imports System.Drawing
Imports System.Windows.Forms

#End Region

Public Class UpdateAvailable
    Inherits System.Windows.Forms.Form
    Private Sub New()
        MyBase.new()
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
    Private _moreinfo As Uri = Nothing

    Sub New(ByVal notes As String, ByVal moreinfo As Uri)
        ' MyClass.New runs the private constructor, so InitializeComponent has created the
        ' controls before they are used below.
        MyClass.New()
        ' Notes that begin with the RTF header are loaded as RTF, and anything else as plain text.
        ' Null notes throw here, which the shared ShowDialog turns into Ignore.
        If notes.StartsWith("{\rtf1") = True Then
            Me.ReleaseNotes.Text = String.Empty
            Me.ReleaseNotes.Rtf = notes
        Else
            Me.ReleaseNotes.Rtf = String.Empty
            Me.ReleaseNotes.Text = notes
        End If
        _moreinfo = moreinfo
        ' The button is enabled only when a link was given.
        If (_moreinfo Is Nothing) = True Then
            Me.TellMeMore.Enabled = False
        Else
            Me.TellMeMore.Enabled = True
        End If
    End Sub

    Public Overloads Shared Function ShowDialog(ByVal notes As String, ByVal moreinfo As Uri) _
     As System.Windows.Forms.DialogResult
        Dim dlg As UpdateAvailable = Nothing
        Try
            dlg = New UpdateAvailable(notes, moreinfo)
            Return dlg.ShowDialog()
        Catch ex As Exception
            Return System.Windows.Forms.DialogResult.Ignore
        Finally
            If Not dlg Is Nothing Then
                dlg.Dispose()
                dlg = Nothing
            End If
        End Try
    End Function

    Private Sub TellMeMore_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles TellMeMore.Click
        If _moreinfo Is Nothing Then
            Return
        End If

        Try
            ExternalBrowser.Show(_moreinfo.ToString)
        Catch
            Me.TellMeMore.Enabled = False
        End Try
    End Sub
End Class
