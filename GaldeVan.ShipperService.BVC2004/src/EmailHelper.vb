' Sends a customer a shipment notification email for one package and records the outcome as notes
' on the order. SendEmail turns the package ID into an order, loads the order and its customer,
' and copies that package's ship date, method and tracking number into fields.
' FormatAndSendTemplateEmail then builds the subject and body from an XML template file, filling
' in {token} placeholders through EmailEvaluator. When the template is missing or unreadable, it
' falls back to FormatAndSendFixedEmail. SendBvcEmail sends the message, and errors are caught or
' noted on the order instead of being thrown. SendEmail must run first, because the formatting
' methods read the fields it sets.
Imports System.Configuration
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web.Mail
Imports System.Xml
Imports GaldeVan.ShipperService.BVC2004.BVC2004Services2
Imports GaldeVan.ShipperService


''' <summary>
''' Helper class for sending shipment notification email.
''' </summary>
Public Class EmailHelper
    Inherits EmailHelperBase
    Implements IEmailHelper

    ''' <summary>
    ''' _user is loaded by SendEmail only while it is still Nothing, so a value set by an earlier
    ''' call on the same instance is kept.
    ''' </summary>
    Private _token As AuthenticationToken = Nothing
    Private _user As UserAccount = Nothing
    Private _order As Order = Nothing
    ''' <summary>
    ''' If no package in the order matches the shipment ID, these defaults (construction time, empty
    ''' method and tracking number) are what the email shows.
    ''' </summary>
    Private _shipdate As DateTime = DateTime.Now
    Private _shippingMethod As String = String.Empty
    Private _trackingNumber As String = String.Empty

    Public Sub New(ByVal token As AuthenticationToken)
        MyBase.New()
        ' The token is passed to every store service call, so it is rejected up front when
        ' missing.
        If token Is Nothing Then Throw New ArgumentNullException("token")
        _token = token
    End Sub

    ''' <summary>
    ''' Send customer email for this shipment after a ship or void event.
    ''' </summary>
    ''' <param name="shipmentID">Method should convert this into a int</param>
    ''' <param name="void">If a void</param>
    Public Overrides Sub SendEmail(ByVal shipmentID As String, ByVal [void] As Boolean)
        Try
            'Get the order information from BVC so we can send an email named after the order num.
            Dim packageID As Integer = Convert.ToInt32(shipmentID)
            Dim orderID As Integer = BVC2004MissingServices.Packages_GetOrderID(packageID)
            _order = BVC2004ServiceAccess.Orders_GetExistingOrder(_token, orderID)

            If _order Is Nothing Then
                'Can't look up the order to create the email.  
                'Nothing we can do.
                BVC2004MissingServices.EventLog_LogEvent(StoreDatalayer.GetProductName(), "Can not post process shipment because the order could not be retrieved.")
                ' No order note can be written without an order, so the only record of this case
                ' is the event log entry.
                Return
            End If

            'Get the user account so we can email them.
            If _user Is Nothing Then
                _user = BVC2004ServiceAccess.Users_GetUserByID(_token, _order.UserID)
            End If

            If _user Is Nothing Then
                StoreDatalayer.AddOrderNote(_token, _order, String.Format("{0}: The ship notification was not sent because the customer record was not found.", StoreDatalayer.GetProductName()))

            ElseIf _user.Email = String.Empty Then
                StoreDatalayer.AddOrderNote(_token, _order, String.Format("{0}: The ship notification was not sent because the customer's email address is blank.", StoreDatalayer.GetProductName()))

            Else
                ' The first package whose ID matches supplies the values for the email.
                For Each aPackage As Package In _order.Packages
                    If aPackage.ID = packageID Then
                        _shipdate = aPackage.ShipDate
                        _shippingMethod = aPackage.ShippingMethodName
                        _trackingNumber = aPackage.TrackingNumber
                        Exit For
                    End If
                Next
            End If

            ' This runs in all three branches; SendBvcEmail repeats the user and email check, so
            ' the two note-only branches send nothing.
            FormatAndSendTemplateEmail()

        Catch ex As Exception
            ' The exception message is appended to the note, for example "...during processing:
            ' <message>."
            If _order IsNot Nothing Then StoreDatalayer.AddOrderNote(_token, _order, String.Format("{0}: The ship notification was not sent because of an error during processing: {1}.", StoreDatalayer.GetProductName(), ex.Message))
            'Note the error on the order and continue.  
            'We don't want to bother the caller with emailing problems.
        End Try
    End Sub

    ''' <summary>
    ''' Build the email from the template file, or fall back to the fixed email.
    ''' </summary>
    Private Sub FormatAndSendTemplateEmail()
        Try
            Dim body As String
            Dim bodyTemplate As String
            Dim format As String
            ' VB's = treats Nothing as equal to String.Empty, so a missing app setting also falls
            ' back to the default file name.
            Dim templateFile As String = ConfigurationSettings.AppSettings("EmailTemplate.FileName")
            If templateFile = String.Empty Then
                templateFile = "EmailTemplate.config"
            End If
            ' A relative name is resolved against the process's current directory.
            If Not File.Exists(templateFile) Then
                FormatAndSendFixedEmail()
                Return
            End If

            Dim subject As String
            Dim subjectTemplate As String
            Dim template As New XmlDocument()
            ' With no resolver, external DTDs or entities are not fetched while the template
            ' loads.
            template.XmlResolver = Nothing
            Dim tokenRegex As Regex
            Try
                template.Load(templateFile)
            Catch ex As Exception
                ' A template that fails to parse is set to Nothing, which routes it to the fixed
                ' wording below.
                template = Nothing
            End Try
            If template Is Nothing Then
                FormatAndSendFixedEmail()
                Return
            End If

            subjectTemplate = String.Empty
            bodyTemplate = String.Empty
            format = String.Empty
            Try
                ' SelectSingleNode returns Nothing when Subject or Body is absent, and reading
                ' InnerText then throws into the fixed-email fallback; only Format is optional.
                subjectTemplate = template.SelectSingleNode("//Subject").InnerText
                bodyTemplate = template.SelectSingleNode("//Body").InnerText
                If template.SelectSingleNode("//Format") IsNot Nothing Then
                    format = template.SelectSingleNode("//Format").InnerText.Trim()
                End If
            Catch ex As Exception
                FormatAndSendFixedEmail()
                Return
            End Try

            ' The lazy .+? takes the shortest text up to a closing brace, so "{firstname}
            ' {lastname}" yields two tokens; Singleline lets a token span lines, and "{}" is not
            ' matched.
            tokenRegex = New Regex("{(?<token>.+?)}", RegexOptions.Compiled Or RegexOptions.Singleline)
            subject = tokenRegex.Replace(subjectTemplate, New MatchEvaluator(AddressOf EmailEvaluator))
            body = tokenRegex.Replace(bodyTemplate, New MatchEvaluator(AddressOf EmailEvaluator))
            ' A template with no Format element passes an empty format, which SendBvcEmail sends
            ' as plain text.
            SendBvcEmail(subject, body, format)
        Catch ex As Exception
            'Emailing problems are not reported to the caller.
        End Try
    End Sub

    ''' <summary>
    ''' Build and send a plain text email with fixed wording.
    ''' </summary>
    Private Sub FormatAndSendFixedEmail()
        Try
            Dim body As StringBuilder
            ' For example, a CompletedOrderID of 1001 gives "Order 1001 shipment notification".
            Dim subject As String = "Order " & _order.CompletedOrderID & " shipment notification"
            body = New StringBuilder()
            body.Append(String.Format("Dear {0} {1},{2}{2}", _user.FirstName, _user.LastName, Environment.NewLine))
            ' A ship date later than now is worded as scheduled, otherwise as shipped; {1:D} uses
            ' the current culture's long date pattern.
            If DateTime.Compare(_shipdate, DateTime.Now) > 0 Then
                body.Append(String.Format("A shipment from order {0} is scheduled to be shipped on {1:D} from {2}. ", _order.CompletedOrderID, _shipdate, StoreDatalayer.GetStoreName()))
            Else
                body.Append(String.Format("A shipment from order {0} was shipped on {1:D} from {2}. ", _order.CompletedOrderID, _shipdate, StoreDatalayer.GetStoreName()))
            End If
            body.Append(String.Format("To determine the shipping status for this order, please sign on to your account at {0} and review the order history.", StoreDatalayer.GetSiteUrl()))
            body.Append(String.Format("{0}{0}Sincerely,{0}{1}", Environment.NewLine, StoreDatalayer.GetStoreName()))
            SendBvcEmail(subject, body.ToString(), "text")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replace a template token with its value.
    ''' </summary>
    Private Function EmailEvaluator(ByVal tokenMatch As Match) As String
        Dim result As String
        Try
            Dim token As String = tokenMatch.Groups("token").ToString()
            Dim format As String = String.Empty
            ' Everything after the first colon is the format, so "{shipdate:HH:mm}" gives the
            ' format "HH:mm".
            If token.IndexOf(":"c) > -1 Then
                format = token.Split(New Char() {":"c}, 2)(1)
                ' The token name is whatever precedes the first colon.
                token = token.Split(":"c)(0)
            End If
            ' Lowercasing makes tokens case-insensitive, so "{FirstName}" and "{FIRSTNAME}" both
            ' match.
            token = token.ToLower()

            Select Case token
                Case "firstname"
                    result = _user.FirstName
                Case "lastname"
                    result = _user.LastName
                Case "ordernumber"
                    result = _order.CompletedOrderID
                Case "shipdate"
                    ' An empty format gives DateTime's default general format; an invalid one
                    ' throws and is handled by the Catch below.
                    result = _shipdate.ToString(format)
                Case "shippingmethod"
                    result = _shippingMethod
                Case "storename"
                    result = StoreDatalayer.GetStoreName()
                Case "storeurl"
                    result = StoreDatalayer.GetSiteUrl()
                Case "trackingnumber"
                    result = _trackingNumber
                Case Else
                    ' Unknown tokens are left in place exactly as written, braces included, for
                    ' example "{foo}".
                    result = tokenMatch.ToString()
            End Select
        Catch ex As Exception
            ' A failing token is replaced by its original text, a hyphen and the exception
            ' message, so the rest of the email is still built.
            result = String.Format("{0}-{1}", tokenMatch, ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Send the email to the customer and note the result on the order.
    ''' </summary>
    Private Sub SendBvcEmail(ByVal subject As String, ByVal body As String, ByVal format As String)
        ' Both the missing-customer and the blank-email paths from SendEmail reach this method,
        ' and this guard sends nothing for them.
        If _user IsNot Nothing AndAlso _user.Email <> String.Empty Then
            Try
                Dim message As New MailMessage()
                ' The comparison ignores case; any other value, including empty, sends plain text.
                If String.Compare(format, "HTML", True) = 0 Then
                    message.BodyFormat = MailFormat.Html
                Else
                    message.BodyFormat = MailFormat.Text
                End If
                message.Body = body.ToString()
                message.Subject = subject
                message.To = _user.Email
                message.From = StoreDatalayer.GetPrimaryEmail()
                ' A True result records a success note and returns; False falls through to a
                ' failure note that points to the event log.
                If BVC2004MissingServices.MailServices_SendMail(message) Then
                    StoreDatalayer.AddOrderNote(_token, _order, String.Format("{0}: Sent ship notification to {1}.", StoreDatalayer.GetProductName(), _user.Email))
                    Return
                End If
                StoreDatalayer.AddOrderNote(_token, _order, String.Format("{0}: The ship notification to {1} was not sent. See the event log for details.", StoreDatalayer.GetProductName(), _user.Email))
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
