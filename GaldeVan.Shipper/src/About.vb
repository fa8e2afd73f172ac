Imports System.IO
Imports Infragistics.Win
Imports GotDotNet.Exslt
Imports GaldeVan.Licensing
Imports System.ComponentModel

''' <summary>
''' LicenseManager.Validate in the constructor uses the provider named here to check this type.
''' </summary>
<LicenseProvider(GetType(ExtendedLicenseProvider))> _
Public Class About
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the validated license, or Nothing when validation failed; every handler treats Nothing
    ''' as unlicensed.
    ''' </summary>
    Private _license As License

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        Try
            ' Validate throws when no valid license is found, and the catch turns that into
            ' Nothing so the dialog still opens.
            Me._license = LicenseManager.Validate(GetType(About), Me)
        Catch ex As System.Exception
            Me._license = Nothing
        End Try

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure while coloring or binding is published instead of stopping the dialog from
        ' loading.
        Try
            SetFormColors()
            BindData()
        Catch ex As Exception
            MyExceptionManager.Publish(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the blend again so the gradient follows the new system Window and Control colors.
    ''' </summary>
    Private Sub About_SystemColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SystemColorsChanged
        SetFormColors()
    End Sub

    Private Sub BuyNowButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuyNowButton.Click
        Try
            ' CType on Nothing yields Nothing, so the check below also covers failed validation.
            Dim currentLicense As ExtendedLicense = CType(Me._license, ExtendedLicense)
            Dim purchaseUrl As String = "http://www.vendor-site.example"
            Dim usePurchaseGui As Boolean = False
            If currentLicense Is Nothing Then
                MessageBox.Show(String.Format("Please visit {0} to purchase a license.", purchaseUrl), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Only trial licenses can use the trial limit's purchase address and purchase form;
            ' other licenses get the generic message.
            If currentLicense.IsTrial Then
                Dim limit As TrialLimit = CType(currentLicense.GetLimit(GetType(TrialLimit)), TrialLimit)
                ' Without a TrialLimit, the default address is kept and the browser path is taken.
                If Not limit Is Nothing Then
                    purchaseUrl = limit.PurchaseUrl
                    usePurchaseGui = limit.UsePurchaseGui
                End If
                If usePurchaseGui Then
                    Dim buyForm As New BuyNowForm(purchaseUrl, currentLicense)
                    buyForm.ShowDialog(Me)
                    ' Binds again after the modal dialog so the serial number and trial text
                    ' reflect any change made to the license passed to the form.
                    BindData()
                Else
                    ExternalBrowser.Show(purchaseUrl)
                End If
            Else
                'show message telling them to contact a sales rep
                MessageBox.Show(String.Format("Please visit {0} to purchase a license.", purchaseUrl), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MyExceptionManager.Publish(ex, Me)
        End Try
    End Sub

    Private Sub SerialNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialNumber.Click
        Dim currentLicense As ExtendedLicense = CType(Me._license, ExtendedLicense)
        If Not currentLicense Is Nothing Then
            ' Opens the folder that holds the license pack in the shell, and ignores any error
            ' from starting it.
            Dim folder As String = Path.GetDirectoryName(currentLicense.LicensePack.Location)
            If Directory.Exists(folder) Then
                Try
                    Process.Start(folder)
                Catch
                End Try
            End If
        End If
    End Sub

#Region " Private Methods "
    Private Sub BindData()
        Try
            'sets application product name
            Me.Text = String.Format("About {0}", Application.ProductName)
            'sets Main Assembly Version (AssemblyInfo.vb)
            Version.Text = Application.ProductVersion

            Dim v As System.Version = Me.GetType.Assembly.GetName.Version

            ' For example, version 2.1.0.x shows " (2.1" and 2.1.3.x shows " (2.1.3"; the revision
            ' number is never shown.
            If v.Build = 0 Then
                Version.Text &= String.Format(" ({0}.{1}", v.Major, v.Minor)
            Else
                Version.Text &= String.Format(" ({0}.{1}.{2}", v.Major, v.Minor, v.Build)
            End If

            Dim arrayAttributes As Object() = Me.GetType.Assembly.GetCustomAttributes(False)
            Dim attribute As Object
            ' Appends each configuration attribute's text before the closing parenthesis added
            ' below.
            For Each attribute In arrayAttributes
                If TypeOf (attribute) Is System.Reflection.AssemblyConfigurationAttribute Then
                    Version.Text &= " " & CType(attribute, System.Reflection.AssemblyConfigurationAttribute).Configuration
                End If
            Next

            Version.Text &= ")"

            Me.Copyright.Text = "Copyright (c) " & DateTime.Now.Year.ToString() & " by GaldeVan"

            Dim currentLicense As ExtendedLicense = CType(Me._license, ExtendedLicense)
            If currentLicense Is Nothing Then
                Me.SerialNumber.Text = String.Empty
                Me.BuyNowButton.Visible = False
                Me.TrialVersion.Visible = False
            Else
                Me.SerialNumber.Text = String.Format("Serial Number: {0}", currentLicense.SerialNumber)
                Me.tip.GetUltraToolTip(Me.SerialNumber).ToolTipText = currentLicense.LicensePack.Location
                'If there is a trial limitation on our license then show the days left
                If currentLicense.IsTrial Then
                    Me.BuyNowButton.Visible = True
                    Dim limit As TrialLimit = CType(currentLicense.GetLimit(GetType(TrialLimit)), TrialLimit)
                    ' Days left is the total trial length minus the days elapsed since the start,
                    ' rounded by Convert.ToInt32. For example, a 30-day trial started 10.6 days
                    ' ago shows 19, and the value goes negative after the end date.
                    Dim startsFrom As TimeSpan = DateTime.UtcNow.Subtract(limit.Started)
                    Dim totalDaysOfTrial As TimeSpan = limit.Ends.Subtract(limit.Started)
                    Me.TrialVersion.Text = String.Format("You have a trial license with {0} days left", Convert.ToInt32(totalDaysOfTrial.TotalDays - startsFrom.TotalDays))
                    Me.TrialVersion.Visible = True
                ElseIf Not currentLicense.GetLimit(GetType(BetaLimit)) Is Nothing Then
                    Me.BuyNowButton.Visible = False
                    Dim beta As BetaLimit = CType(currentLicense.GetLimit(GetType(BetaLimit)), BetaLimit)
                    Me.TrialVersion.Text = String.Format("This is a beta release that expires on {0:d}", beta.Expires)
                    Me.TrialVersion.Visible = True
                Else
                    Me.BuyNowButton.Visible = False
                    Me.TrialVersion.Visible = False
                End If
            End If


            ' An inner Try keeps file-listing failures from reaching the outer handler, so they
            ' are not published.
            Try
                Dim files() As String = Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.dll")
                ' Sorting the full paths of files in one folder orders the list by file name.
                Array.Sort(files)

                Dim assembly As String
                Dim fileName As String
                For Each assembly In files
                    fileName = Path.GetFileName(assembly)
                    ' ToLower makes the prefix match case-insensitive, so only these three name
                    ' families are listed, each with its file version.
                    If fileName.ToLower.StartsWith("shipper") OrElse fileName.ToLower.StartsWith("galdevan") OrElse fileName.ToLower.StartsWith("microsoft") Then
                        Me.Assemblies.Items.Add(String.Format("{0} ({1})", fileName, FileVersionInfo.GetVersionInfo(assembly).FileVersion))
                    End If
                Next
            Catch
                ' just suck up the exception
            End Try

        Catch ex As Exception
            MyExceptionManager.Publish(ex, Me)
        End Try
    End Sub
    Private Sub SetFormColors()
        ' Builds a horizontal gradient from the Window color to the Control color; Invalidate
        ' makes the form repaint with the new blend.
        Dim form_blend As New BlendFill(BlendStyle.Horizontal, SystemColors.Window, SystemColors.Control)
        Me.BlendPanel1.Blend = form_blend
        Me.Invalidate()

    End Sub


#End Region
End Class
