' Sends a shipment notification email to the customer for one package. SendEmail loads the
' package, then its order, then the customer account, and stores them in fields that
' FormatAndSendTemplateEmail, FormatAndSendFixedEmail and EmailEvaluator read later, so those
' fields must be filled before formatting runs. An XML template is tried first, with its {token}
' placeholders replaced. If the template file is missing or unreadable, or lacks a Subject or
' Body, a fixed plain-text message is sent instead. Exceptions are not rethrown: early exits are
' logged as events, and errors after the order is loaded are written as order notes.
Imports GaldeVan.ShipperService.Bvc5.BVC5Services3
Imports SSBvc5Services = GaldeVan.ShipperService.Bvc5.BVC5Services3

Namespace Global.GaldeVan.ShipperService.Bvc5
Public Class EmailHelper
    Inherits EmailHelperBase
    Implements IEmailHelper

    ''' <summary>
    ''' Used for every service and store call. The constructor rejects Nothing, so later code never
    ''' checks it.
    ''' </summary>
    Private _token As SSBvc5Services.AuthenticationToken = Nothing

    Private _primaryEmail As String = String.Empty
    ''' <summary>
    ''' Loaded only while still Nothing, so once set it is reused by later SendEmail calls on the
    ''' same instance.
    ''' </summary>
    Private _user As SSBvc5Services.UserAccount = Nothing
    Private _order As SSBvc5Services.Order = Nothing
    ''' <summary>
    ''' Starts as the construction time and is replaced by the package ship date only when the
    ''' customer has an email address.
    ''' </summary>
    Private _shipdate As Date = Date.Now
    Private _shippingMethod As String = String.Empty
    Private _trackingNumber As String = String.Empty

    Public Sub New(ByVal token As SSBvc5Services.AuthenticationToken)
        If (token Is Nothing) Then Throw New ArgumentNullException("token")
        Me._token = token
    End Sub

    Public Overloads Overrides Sub SendEmail(ByVal shipmentID As String, ByVal void As Boolean)
        Try
            If (shipmentID = String.Empty) Then
                BVC5ServiceAccess.Metrics_LogEvent(Me._token, StoreDatalayer.GetProductName(), "Can not send an email because the package id is blank.", SSBvc5Services.EventLogSeverity.Warning)
                Exit Sub
            End If

            Dim package As SSBvc5Services.Package = Nothing
            package = BVC5ServiceAccess.Shipping_Package_FindByBvin(Me._token, shipmentID)
            ' The comparison ignores case. A returned package whose Bvin differs from the
            ' requested id is treated as not found.
            If (String.Compare(package.Bvin, shipmentID, True) <> 0) Then
                BVC5ServiceAccess.Metrics_LogEvent(Me._token, StoreDatalayer.GetProductName(), "Can not send an email because the package is missing.", SSBvc5Services.EventLogSeverity.Warning)
                Exit Sub
            End If

            If (package.OrderId = String.Empty) Then
                BVC5ServiceAccess.Metrics_LogEvent(Me._token, StoreDatalayer.GetProductName(), "Can not post process shipment because the order id is blank.", SSBvc5Services.EventLogSeverity.Warning)
                Exit Sub
            End If

            Me._order = BVC5ServiceAccess.Orders_Order_FindByBvin(Me._token, package.OrderId)
            ' Same check for the order: its Bvin must match the package's OrderId, ignoring case.
            If (String.Compare(Me._order.Bvin, package.OrderId, True) <> 0) Then
                BVC5ServiceAccess.Metrics_LogEvent(Me._token, StoreDatalayer.GetProductName(), "Can not post process shipment because the order could not be retrieved.", SSBvc5Services.EventLogSeverity.Warning)
                Exit Sub
            End If

            Me._primaryEmail = StoreDatalayer.GetPrimaryEmail(Me._token)

            If (Me._user Is Nothing) Then Me._user = BVC5ServiceAccess.Membership_UserAccount_FindByBvin(Me._token, Me._order.UserID)
            ' Both failure branches only add an order note. FormatAndSendTemplateEmail still runs
            ' below, but SendBvcEmail exits when the user or the email is missing.
            If (Me._user Is Nothing) Then
                StoreDatalayer.AddOrderNote(Me._token, Me._order, String.Format("{0}: The ship notification was not sent because the customer record was not found.", StoreDatalayer.GetProductName()))
            ElseIf (Me._user.Email = String.Empty) Then
                StoreDatalayer.AddOrderNote(Me._token, Me._order, String.Format("{0}: The ship notification was not sent because the customer's email address is blank.", StoreDatalayer.GetProductName()))
            Else
                Me._shipdate = package.ShipDate
                Me._shippingMethod = Me._order.ShippingMethodDisplayName
                Me._trackingNumber = package.TrackingNumber
            End If

            Me.FormatAndSendTemplateEmail()
        Catch ex As Exception
            ' An order note can only be added once the order has loaded. Failures before that
            ' point are swallowed without a record.
            If (Me._order IsNot Nothing) Then StoreDatalayer.AddOrderNote(Me._token, Me._order, String.Format("{0}: The ship notification was not sent because of an error during processing: {1}.", StoreDatalayer.GetProductName(), ex.Message))
        End Try

    End Sub

    Private Sub FormatAndSendTemplateEmail()
        Try
            Dim filename As String = System.Web.Configuration.WebConfigurationManager.AppSettings("EmailTemplate.FileName")
            ' In VB a missing setting (Nothing) also equals String.Empty, so both fall back to the
            ' default name. A relative path is resolved against the process's current directory.
            If (filename = String.Empty) Then filename = "EmailTemplate.config"

            'Do not throw an error if the template is just missing.
            'It is strictly optional.
            If (Not IO.File.Exists(filename)) Then
                Me.FormatAndSendFixedEmail()
                Exit Sub
            End If

            Dim doc As New System.Xml.XmlDocument
            ' With no resolver, external DTDs or entities referenced by the template are not
            ' fetched while loading.
            doc.XmlResolver = Nothing
            Try
                doc.Load(filename)
            Catch ex As Exception
                doc = Nothing
            End Try
            If (doc Is Nothing) Then
                Me.FormatAndSendFixedEmail()
                Exit Sub
            End If

            Dim subject As String = String.Empty
            Dim body As String = String.Empty
            Dim format As String = String.Empty
            Try
                ' The XPath finds the first Subject or Body element at any depth. If either is
                ' absent, SelectSingleNode returns Nothing, and the NullReferenceException routes
                ' to the fixed email. Format is optional and defaults to empty, which means plain
                ' text.
                subject = doc.SelectSingleNode("//Subject").InnerText
                body = doc.SelectSingleNode("//Body").InnerText
                If (doc.SelectSingleNode("//Format") IsNot Nothing) Then format = doc.SelectSingleNode("//Format").InnerText.Trim
            Catch ex As Exception
                Me.FormatAndSendFixedEmail()
                Exit Sub
            End Try

            ' The lazy ".+?" stops at the first closing brace, so "{firstname} {lastname}" gives
            ' two matches. Singleline lets a token span line breaks. "{}" is not matched because
            ' at least one character is required.
            Dim tokenParser As New System.Text.RegularExpressions.Regex("{(?<token>.+?)}", System.Text.RegularExpressions.RegexOptions.Singleline Or System.Text.RegularExpressions.RegexOptions.Compiled)
            Dim tempSubject As String = tokenParser.Replace(subject, New System.Text.RegularExpressions.MatchEvaluator(AddressOf Me.EmailEvaluator))
            Dim tempBody As String = tokenParser.Replace(body, New System.Text.RegularExpressions.MatchEvaluator(AddressOf Me.EmailEvaluator))

            Me.SendBvcEmail(tempSubject, tempBody, format)
        Catch ex As Exception
            'Do not throw error
        End Try
    End Sub

    Private Sub FormatAndSendFixedEmail()
        Try
            ' Used when no usable template exists. It always sends as plain text and reads only
            ' the order, user and ship date fields.
            Dim subject As String = "Order " & Me._order.OrderNumber & " shipment notification"

            Dim body As New Text.StringBuilder()
            body.Append(String.Format("Dear {0} {1},{2}{2}", Me._user.FirstName, Me._user.LastName, Environment.NewLine))
            ' A ship date later than now gives the "scheduled to be shipped" wording. For example,
            ' tomorrow's date reads as scheduled, while today's earlier time reads as "was
            ' shipped".
            If Date.Compare(Me._shipdate, Date.Now) > 0 Then
                body.Append(String.Format("A shipment from order {0} is scheduled to be shipped on {1:D} from {2}. ", Me._order.OrderNumber, Me._shipdate, StoreDatalayer.GetStoreName(Me._token)))
            Else
                body.Append(String.Format("A shipment from order {0} was shipped on {1:D} from {2}. ", Me._order.OrderNumber, Me._shipdate, StoreDatalayer.GetStoreName(Me._token)))
            End If
            body.Append(String.Format("To determine the shipping status for this order, please sign on to your account at {0} and review the order history.", StoreDatalayer.GetSiteUrl(Me._token)))
            body.Append(String.Format("{0}{0}Sincerely,{0}{1}", Environment.NewLine, StoreDatalayer.GetStoreName(Me._token)))

            Me.SendBvcEmail(subject, body.ToString(), "text")
        Catch ex As Exception
            'Do not throw error
        End Try
    End Sub

    ''' <summary>
    ''' Called once per regex match. Known names, compared case-insensitively, return field or store
    ''' values. Unknown names return the whole match unchanged, so "{foo}" stays "{foo}" in the
    ''' email.
    ''' </summary>
    Private Function EmailEvaluator(ByVal tokenMatch As System.Text.RegularExpressions.Match) As String
        Dim tempToken As String
        Try
            ' Only the token name is lowercased for matching, so a format such as "MM/dd" keeps
            ' its case.
            tempToken = tokenMatch.Groups("token").ToString()

            Dim format As String = String.Empty
            If (tempToken.IndexOf(":"c) > -1) Then
                ' Everything after the first colon is the format, so "{shipdate:hh:mm}" gets the
                ' format "hh:mm".
                format = tempToken.Split(New Char() {":"c}, 2)(1)
                ' The name is whatever comes before the first colon. For example, "shipdate:hh:mm"
                ' gives "shipdate".
                tempToken = tempToken.Split(":"c)(0)
            End If

            Select Case tempToken.ToLower()
                Case "firstname"
                    Return Me._user.FirstName
                Case "lastname"
                    Return Me._user.LastName
                Case "ordernumber"
                    Return Me._order.OrderNumber
                Case "shipdate"
                    ' With no format, an empty string is passed, and DateTime.ToString treats that
                    ' as the general "G" format.
                    Return Me._shipdate.ToString(format)
                Case "shippingmethod"
                    Return Me._shippingMethod
                Case "storename"
                    Return StoreDatalayer.GetStoreName(Me._token)
                Case "storeurl"
                    Return StoreDatalayer.GetSiteUrl(Me._token)
                Case "trackingnumber"
                    Return Me._trackingNumber
                Case Else
                    Return tokenMatch.ToString()
            End Select
        Catch ex As Exception
            ' If a field is Nothing or the format is invalid, the error text is written into the
            ' email, for example "{firstname}-" followed by the exception message.
            Return String.Format("{0}-{1}", tokenMatch, ex.Message)
        End Try
    End Function

    Private Sub SendBvcEmail(ByVal subject As String, ByVal body As String, ByVal format As String)
        ' Both templated and fixed emails pass through here, so a missing customer or blank
        ' address stops every send path.
        If (Me._user Is Nothing) Then Exit Sub
        If (Me._user.Email = String.Empty) Then Exit Sub

        Try
            ' The check ignores case, so "html" or "Html" sends HTML. Any other value, including
            ' empty, sends plain text.
            Dim htmlFormatted As Boolean = (String.Compare(format, "HTML", True) = 0)

            BVC5ServiceAccess.Utilities_MailServices_SendMail(Me._token, Me._user.Email, Me._primaryEmail, subject, body, htmlFormatted)
        Catch ex As Exception
            'Do not throw an error. We do not want to trigger a rollback of shipments.
        End Try
    End Sub

End Class
End Namespace
