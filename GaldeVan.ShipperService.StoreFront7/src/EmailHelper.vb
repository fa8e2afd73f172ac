' Sends a shipment notification email for one shipment of an order. SendEmail runs a chain of
' OleDb queries for the ship date, tracking number, shipping method, order number, and the
' customer's name and address, and stores each value in an instance field. The formatting methods
' then read those fields. FormatAndSendTemplateEmail fills an XML template by replacing brace
' tokens, and falls back to FormatAndSendFixedEmail when the template is missing, unloadable or
' lacks a subject or body. SendStoreFrontEmail hands the result to an email class loaded by
' reflection, and any error along the way ends the send without raising to the caller.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Text
Imports GaldeVan.ShipperService.Config

Public Class EmailHelper
    Inherits EmailHelperBase
    Implements IEmailHelper

    ''' <summary>
    ''' These fields hold the current shipment's values. They are meaningful only after SendEmail
    ''' has filled them, and each call overwrites them.
    ''' </summary>
    Private _emailAddress As String = String.Empty
    Private _firstName As String = String.Empty
    Private _lastName As String = String.Empty
    Private _orderNumber As Integer
    Private _shipdate As DateTime
    Private _shippingMethod As String = String.Empty
    Private _trackingNumber As String = String.Empty
    ''' <summary>
    ''' Empty means the connection string has not been loaded yet. GetConnectionString fills it once
    ''' and reuses it afterwards.
    ''' </summary>
    Private _connectionString As String = String.Empty

#Region "Public Methods"
    ''' <summary>
    ''' When void is True nothing is queried or sent.
    ''' </summary>
    Public Overrides Sub SendEmail(ByVal shipmentID As String, ByVal [void] As Boolean)
        Try
            If Not [void] Then
                ' OleDb binds "?" placeholders by position, so the parameter needs no name.
                Dim param As New OleDb.OleDbParameter(String.Empty, OleDb.OleDbType.Integer)
                param.Value = shipmentID
                Using ds As DataSet = OleDbHelper.ExecuteDataset(GetConnectionString(), CommandType.Text, _
                    "SELECT SentDate, TrackingNumber FROM OrderTracking WHERE ShipToAddressID = ?", _
                    New OleDb.OleDbParameter() {param})
                    ' Rows(0) throws on an empty result. The outer Catch then ends the call and no
                    ' email is sent.
                    _shipdate = DateTime.Parse(ds.Tables(0).Rows(0).Item("SentDate").ToString())

                    ' Set the tracking number if available.
                    _trackingNumber = ds.Tables(0).Rows(0).Item("TrackingNumber").ToString()
                End Using
                ' paramOrder gets its value from the next query and then keys both the Orders and
                ' Customers lookups.
                Dim paramOrder As New OleDb.OleDbParameter(String.Empty, OleDb.OleDbType.Integer)
                ' This query reuses param, so shipmentID is matched as ShipToAddressID in
                ' OrderTracking and as uid in OrderAddresses.
                Using ds As DataSet = OleDbHelper.ExecuteDataset(GetConnectionString(), CommandType.Text, _
                    "SELECT OrderID, ShipMethod FROM OrderAddresses where uid = ?", _
                    New OleDb.OleDbParameter() {param})
                    paramOrder.Value = ds.Tables(0).Rows(0).Item("OrderID")
                    _shippingMethod = ds.Tables(0).Rows(0).Item("ShipMethod").ToString()
                End Using
                ' Get the the order and customer information.
                _orderNumber = CType(OleDbHelper.ExecuteScalar(GetConnectionString(), CommandType.Text, _
                    "SELECT OrderNumber FROM Orders WHERE uid = ?", _
                    New OleDb.OleDbParameter() {paramOrder}), Integer)
                Using ds As DataSet = OleDbHelper.ExecuteDataset(GetConnectionString(), CommandType.Text, _
                    "SELECT FirstName, LastName, Email FROM Customers WHERE uid = (SELECT CustomerID FROM Orders WHERE uid = ?)", _
                    New OleDb.OleDbParameter() {paramOrder})
                    _firstName = ds.Tables(0).Rows(0).Item("FirstName").ToString()
                    _lastName = ds.Tables(0).Rows(0).Item("LastName").ToString()
                    _emailAddress = ds.Tables(0).Rows(0).Item("EMail").ToString()
                End Using
                ' Runs only after every field above is filled, because the formatters read these
                ' fields rather than taking arguments.
                Me.FormatAndSendTemplateEmail()
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Private Methods"
    Private Sub FormatAndSendTemplateEmail()
        Try
            ' In Visual Basic a Nothing string compares equal to String.Empty, so a missing key
            ' and an empty value both fall back to the default name. A relative path resolves
            ' against the current directory.
            Dim templatePath As String = System.Configuration.ConfigurationSettings.AppSettings("EmailTemplate.FileName")
            If templatePath = String.Empty Then
                templatePath = "EmailTemplate.config"
            End If

            ' if we don't find the template try to send the standard fixed email
            If Not File.Exists(templatePath) Then
                Me.FormatAndSendFixedEmail()
                Return
            End If

            Dim doc As New XmlDocument()
            ' With no resolver, external resources referenced by the template are not fetched
            ' during Load.
            doc.XmlResolver = Nothing
            Try
                doc.Load(templatePath)
            Catch ex As Exception
                doc = Nothing
            End Try

            ' if we can't load the template try to send the standard fixed email
            If doc Is Nothing Then
                Me.FormatAndSendFixedEmail()
                Return
            End If

            Dim body As String = String.Empty
            Dim subject As String = String.Empty
            Dim format As String = String.Empty

            Try
                ' Subject and Body are required: a missing node makes InnerText throw, which falls
                ' back to the fixed email. Format is optional, and the body is left untrimmed so
                ' its layout is kept.
                subject = doc.SelectSingleNode("//Subject").InnerText.Trim()
                body = doc.SelectSingleNode("//Body").InnerText
                If Not doc.SelectSingleNode("//Format") Is Nothing Then
                    format = doc.SelectSingleNode("//Format").InnerText.Trim()
                End If
            Catch ex As Exception
                'try to send the plain text email
                Me.FormatAndSendFixedEmail()
                Return
            End Try

            ' The lazy match stops at the first closing brace, so "{firstname} {lastname}" yields
            ' two tokens. Singleline lets a token span line breaks, and an opening brace with no
            ' closing one is left as it is.
            Dim tokenRegex As New Regex("{(?<token>.+?)}", RegexOptions.Compiled Or RegexOptions.Singleline)

            Dim subjectOUT As String = tokenRegex.Replace(subject, New MatchEvaluator(AddressOf EmailEvaluator))
            Dim bodyOUT As String = tokenRegex.Replace(body, New MatchEvaluator(AddressOf EmailEvaluator))

            Me.SendStoreFrontEmail(subjectOUT, bodyOUT, format)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds a plain text message from the fields alone, so it works without any template.
    ''' </summary>
    Private Sub FormatAndSendFixedEmail()
        Try
            ' For example, order 1234 gives "Order 1234 shipment notification".
            Dim subject As String = "Order " + _orderNumber.ToString() + " shipment notification"
            Dim body As New StringBuilder()
            ' The doubled {2} puts a blank line after the greeting.
            body.Append(String.Format("Dear {0} {1},{2}{2}", _firstName, Me._lastName, Environment.NewLine))
            ' This compares against the current time. A ship date later today, with a time part,
            ' counts as scheduled.
            If (_shipdate > DateTime.Now) Then
                ' {1:D} writes the date in the current culture's long date pattern, without the
                ' time.
                body.Append(String.Format("A shipment from order {0} is scheduled to be shipped on {1:D} from {2}. ", Me._orderNumber, Me._shipdate, StoreDatalayer.GetStoreName()))
            Else
                body.Append(String.Format("A shipment from order {0} was shipped on {1:D} from {2}. ", Me._orderNumber, Me._shipdate, StoreDatalayer.GetStoreName()))
            End If
            body.Append(String.Format("To determine the shipping status for this order, please sign on to your account at {0} and review the order history.", StoreDatalayer.GetSiteUrl()))
            body.Append(String.Format("{0}{0}Sincerely,{0}{1}", Environment.NewLine, StoreDatalayer.GetStoreName()))

            Me.SendStoreFrontEmail(subject, body.ToString(), "text")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Format is honoured only as "HTML", compared without case. Any other value, including empty,
    ''' sends as text.
    ''' </summary>
    Private Sub SendStoreFrontEmail(ByVal subject As String, ByVal body As String, ByVal format As String)
        ' Without a customer address, nothing is sent even though the subject and body were
        ' already built.
        If _emailAddress = String.Empty Then Return

        Try
            ' Get the Store email object.
            Dim emailType As Type = System.Reflection.Assembly.Load("StoreFront").GetType("StoreFront.StoreFront.Email.CEmail", True, True)
            If emailType Is Nothing Then Return

            ' Create an instance
            Dim cinfo As System.Reflection.ConstructorInfo = emailType.GetConstructor(New Type() {})
            If cinfo Is Nothing Then Return

            Dim email As Object = cinfo.Invoke(New Object() {})
            If email Is Nothing Then Return

            'Set the properties
            Dim objProperty As System.Reflection.PropertyInfo
            ' GetProperty with String as the return type skips a property that is absent or has
            ' another type, so each property below is set only if it exists.
            objProperty = email.GetType().GetProperty("To", GetType(String))
            If Not objProperty Is Nothing Then
                objProperty.SetValue(email, Me._emailAddress, Nothing)
            End If

            objProperty = email.GetType().GetProperty("From", GetType(String))
            If Not objProperty Is Nothing Then
                objProperty.SetValue(email, StoreDatalayer.GetPrimaryEmail(), Nothing)
            End If

            objProperty = email.GetType().GetProperty("MailMethod", GetType(String))
            If Not objProperty Is Nothing Then
                objProperty.SetValue(email, StoreDatalayer.GetEmailMethod(), Nothing)
            End If

            objProperty = email.GetType().GetProperty("MailServer", GetType(String))
            If Not objProperty Is Nothing Then
                objProperty.SetValue(email, StoreDatalayer.GetEmailServer(), Nothing)
            End If

            objProperty = email.GetType().GetProperty("Subject", GetType(String))
            If Not objProperty Is Nothing Then
                objProperty.SetValue(email, subject, Nothing)
            End If

            objProperty = email.GetType().GetProperty("Body", GetType(String))
            If Not objProperty Is Nothing Then
                objProperty.SetValue(email, body, Nothing)
            End If

            objProperty = email.GetType().GetProperty("MailFormat", GetType(String))
            If Not objProperty Is Nothing Then
                If String.Compare(format, "HTML", True) = 0 Then
                    objProperty.SetValue(email, "HTML", Nothing)
                Else
                    objProperty.SetValue(email, "TEXT", Nothing)
                End If
            End If

            'Send the email
            Dim objMethod As System.Reflection.MethodInfo
            ' Invokes the first public method named SendEmail, compared without case, with no
            ' arguments. If that method takes parameters, Invoke throws and the Catch ends the
            ' send.
            For Each objMethod In email.GetType().GetMethods()
                If String.Compare(objMethod.Name, "SendEmail", True) = 0 Then
                    objMethod.Invoke(email, New Object() {})
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Regex.Replace calls this once per match and uses the returned string in place of the braces
    ''' and token. Unknown names come back unchanged, so "{foo}" stays "{foo}".
    ''' </summary>
    Private Function EmailEvaluator(ByVal tokenMatch As Match) As String
        Try
            ' Only the token name is matched without regard to case. For example, {shipdate:D}
            ' formats with "D".
            Dim token As String = tokenMatch.Groups("token").ToString()
            Dim pattern As String = String.Empty

            ' Without a colon, pattern stays empty, and ToString("") gives the default format. For
            ' example, order 42 gives "42", while "{ordernumber:D6}" gives "000042".
            If token.IndexOf(":"c) > -1 Then
                ' Everything after the first colon is kept. {shipdate:hh:mm} formats with
                ' "hh:mm".
                pattern = token.Substring(token.IndexOf(":"c) + 1)
                token = token.Substring(0, token.IndexOf(":"c))
            End If

            Select Case token.ToLower()
                Case "firstname"
                    Return _firstName
                Case "lastname"
                    Return Me._lastName
                Case "ordernumber"
                    Return Me._orderNumber.ToString(pattern)
                Case "shipdate"
                    Return Me._shipdate.ToString(pattern)
                Case "shippingmethod"
                    Return Me._shippingMethod
                Case "storename"
                    Return StoreDatalayer.GetStoreName()
                Case "storeurl"
                    Return StoreDatalayer.GetSiteUrl()
                Case "trackingnumber"
                    Return Me._trackingNumber
                Case Else
                    Return tokenMatch.ToString()
            End Select
        Catch ex As Exception
            ' A format string the value rejects, such as an invalid numeric pattern, puts the
            ' original token followed by the error message into the email instead of stopping the
            ' replacement.
            Return String.Format("{0}-{1}", tokenMatch, ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Reads the connection string from the running application's configuration file. The file is
    ''' parsed on the first call only, and a missing entry or unreadable file raises
    ''' ApplicationException.
    ''' </summary>
    Private Function GetConnectionString() As String
        ' Attempt to load the specified connection string from the web.config file if it is not retrieved.
        If _connectionString = String.Empty Then
            Try
                Dim doc As New XmlDocument()
                doc.XmlResolver = Nothing
                doc.Load(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)

                Dim node As XmlNode = doc.SelectSingleNode("//StoreFrontConfiguration/add[@key='StoreFront.DataAccess.ConnectionString']")
                If Not node Is Nothing Then
                    ' "[MapPath]" becomes the configuration file's folder plus a separator. With
                    ' the file at C:\site\web.config, "[MapPath]db.mdb" becomes "C:\site\db.mdb".
                    _connectionString = node.Attributes("value").Value.Replace("[MapPath]", Path.GetDirectoryName(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile) & Path.DirectorySeparatorChar)
                Else
                    Throw New ApplicationException("Can not find StoreFront connection string.")
                End If
            Catch ex As Exception
                ' This also wraps the "Can not find" exception thrown above, which callers
                ' see as the inner exception.
                Throw New ApplicationException("Can not parse web.config", ex)
            End Try
        End If

        Return _connectionString
    End Function
#End Region

End Class
