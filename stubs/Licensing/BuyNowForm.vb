' Stand-in for the purchase dialog of the licence server (GaldeVan.Licensing.BuyNowForm).
' No purchase can be made through it: it shows where to buy and answers that nothing was paid;
' the licence it was given stays as it is.
Imports System.Drawing
Imports System.Windows.Forms

Public Class BuyNowForm
    Inherits Form

    Private _license As ExtendedLicense

    Public Sub New(ByVal purchaseUrl As String, ByVal license As ExtendedLicense)
        Me._license = license
        Me.Text = "Buy Now"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(400, 120)
        Dim message As New Label()
        message.SetBounds(12, 12, 376, 60)
        message.Text = String.Format("Please visit {0} to purchase a license.{1}No payment was received; the license is unchanged.", purchaseUrl, Environment.NewLine)
        Dim closeButton As New Button()
        closeButton.Text = "Close"
        closeButton.DialogResult = DialogResult.Cancel
        closeButton.SetBounds(313, 85, 75, 23)
        Me.Controls.Add(message)
        Me.Controls.Add(closeButton)
        Me.CancelButton = closeButton
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
