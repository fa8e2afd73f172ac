' Supplies store data and settings to the shipper service by reading and writing the store's SQL
' tables through SqlHelper, using the connection string from StoreDatalayer. Lookups for
' countries, package orders and users run parameterized queries and turn a missing row into
' Nothing or -1. Event logging reports failure as False instead of throwing, and so does mail
' sending, apart from a null mail argument. Mail failures are written to the event log. Web
' settings are read once through StoreDatalayer and kept in shared fields, so later calls reuse
' the cached value until a setter replaces it. The contact address is stored as XML, written by
' GetBVC2004XmlFromAddress and parsed back by GetBVC2004AddressFromXML with the XPath helpers.
Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.Mail
Imports System.Xml

Imports GaldeVan.ShipperService.BVC2004.BVC2004Services2
Imports GaldeVan.ShipperService
Imports GaldeVan.ShipperService.Config

Public NotInheritable Class BVC2004MissingServices

  ''' <summary>
  ''' Private so callers use the shared members without creating instances.
  ''' </summary>
  Private Sub New()
  End Sub

  'Orders_OrderEmailType
  Public Enum Orders_OrderEmailType
    ''' <summary>
    ''' Values start at 1, so 0 is not a defined member.
    ''' </summary>
    OrderReceipt = 1
    OrderStatusUpdate = 2
    AdminOrderReceipt = 3
  End Enum

  'Content_HandlingFeeType
  Public Enum HandlingFeeType
    ''' <summary>
    ''' None is 0, which WebSettings_GetHandlingFeeType also treats as not yet loaded.
    ''' </summary>
    None = 0
    PerItem = 1
    PerOrder = 2
    PerPackage = 3
  End Enum

  'Country_GetCountryByISOCode
  Public Shared Function Countries_GetCountryByISOCode(ByVal upsCode As String) As Country

    ' Matches the argument against the UPSCode column, not Code, and uses only the first matching
    ' row; the Using block disposes the DataSet on every path.
    Using ds As DataSet = SqlHelper.ExecuteDataset( _
            StoreDatalayer.GetConnectionString(), _
            CommandType.Text, _
            "select Code, DisplayName, Active, UPSCode from bvc_Country where UPSCode = @UPSCode", _
            New SqlParameter("@UPSCode", upsCode))

      ' When no row matches, control leaves the Using block and the function ends without a
      ' Return, so callers get Nothing.
      If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
        Dim dr As DataRow = ds.Tables(0).Rows(0)
        Dim result As Country = New Country()
        ' Active is compared as text, so only a value whose string form is exactly 1 sets Active
        ' to True.
        If dr("Active").ToString() = "1" Then
          result.Active = True
        Else
          result.Active = False
        End If
        result.Code = dr("Code").ToString()
        result.DisplayName = dr("DisplayName").ToString()
        ' ISO2 is filled from UPSCode, the same column the lookup matched on.
        result.ISO2 = dr("UPSCode").ToString()
        Return result
      End If
    End Using

  End Function

  'EventLog_LogEvent
  Public Shared Function EventLog_LogEvent(ByVal source As String, ByVal message As String) As Boolean
    ' Stays 0 when any step throws, which makes the function return False.
    Dim rows As Integer = 0
    Try
      ' The sortable "s" pattern with a fixed culture gives a yyyy-MM-ddTHH:mm:ss string in local
      ' time, independent of the server's regional settings.
      Dim ci As CultureInfo = New CultureInfo("en-US", False)
      Dim eventTime As SqlParameter = New SqlParameter("@EventTime", DateTime.Now.ToString("s", ci.DateTimeFormat))
      ' Null source and message become empty strings so the stored procedure receives a value for
      ' each parameter.
      If source Is Nothing Then
        source = String.Empty
      End If
      Dim src As SqlParameter = New SqlParameter("@Source", source)
      If message Is Nothing Then
        message = String.Empty
      End If
      Dim msg As SqlParameter = New SqlParameter("@Message", message)
      ' Success means bvc_EventLog_i reported at least one affected row; any exception is
      ' swallowed below and yields False.
      rows = SqlHelper.ExecuteNonQuery(StoreDatalayer.GetConnectionString(), CommandType.StoredProcedure, "bvc_EventLog_i", eventTime, src, msg)
    Catch ex As Exception
      'do not handle
    End Try
    Return (rows > 0)
  End Function

  ''' <summary>
  ''' Calls MailServices.SendMail, found at run time in the BVSoftware.BVC.Core assembly, so this
  ''' library needs no compile-time reference to it. Returns SendMail's result, or False when the
  ''' method is missing or an exception occurs; those failures go to the event log instead of being
  ''' thrown.
  ''' </summary>
  Public Shared Function MailServices_SendMail(ByVal mail As System.Web.Mail.MailMessage) As Boolean
    If mail Is Nothing Then
      Throw New ArgumentNullException("mail")
    End If
    Try
      Dim result As Boolean = False
      ' The type lookup ignores case and returns Nothing rather than throwing when the type is
      ' absent; a missing assembly still throws and lands in the Catch.
      Dim mailServicesType As Type = System.Reflection.Assembly.Load("BVSoftware.BVC.Core").GetType("BVSoftware.BVC.Core.MailServices", False, True)
      If mailServicesType Is Nothing OrElse mailServicesType.GetMethod("SendMail") Is Nothing Then
        BVC2004MissingServices.EventLog_LogEvent(StoreDatalayer.GetProductName(), "The email was not sent because the MailServices.SendMail method was not found.")
      Else
        Dim m As System.Reflection.MethodInfo = mailServicesType.GetMethod("SendMail")
        ' Invoked with a Nothing target, so SendMail must be Shared; an exception inside it
        ' arrives wrapped in TargetInvocationException, whose message is the one logged below.
        result = CBool(m.Invoke(Nothing, New Object() {mail}))
      End If
      Return result
    Catch ex As Exception
      Dim message As String = ex.Message
      ' Adds a period when missing so the appended sentence reads correctly, e.g. "Timeout"
      ' becomes "Timeout. The email was not sent."
      If Not message.EndsWith(".") Then
        message = String.Concat(message, ".")
      End If
      ' After logging, the function ends without a Return, so the result is the Boolean default,
      ' False.
      BVC2004MissingServices.EventLog_LogEvent(StoreDatalayer.GetProductName(), message & " The email was not sent.")
    End Try
  End Function

  'Packages_GetOrderID
  Public Shared Function Packages_GetOrderID(ByVal packageID As Integer) As Integer
    ' Returns -1 both when no link row exists and when the query fails with a SqlException; other
    ' exceptions propagate to the caller.
    Try
      Dim result As Object = SqlHelper.ExecuteScalar( _
                          StoreDatalayer.GetConnectionString(), _
                          CommandType.Text, _
                          "select OrderID from bvc_PackageXOrder where PackageID = @ID", _
                          New SqlParameter("@ID", packageID))
      If result Is Nothing Then
        Return -1
      End If
      Return Convert.ToInt32(result)
    Catch sqle As SqlException
      Return -1
    End Try
  End Function

  'ShippingServices_TranslateShippingTypeCode
  Public Shared Function ShippingServices_TranslateShippingTypeCode(ByVal typeCode As Integer) As ShippingMethodType2
    ' Codes are grouped by range: 0 for none, 1000 to 1300 for the weight, price, item-count and
    ' per-item methods, 2100 to 2114 FedEx, 2200 to 2218 UPS, 2300 to 2306 and 2400 to 2403 US
    ' Postal Service, 3000 DHL and 4000 Canada Post.
    Select Case typeCode
      Case 0
        Return ShippingMethodType2.None
      Case 1000
        Return ShippingMethodType2.ByWeight
      Case 1100
        Return ShippingMethodType2.ByPrice
      Case 1200
        Return ShippingMethodType2.ByItemCount
      Case 1300
        Return ShippingMethodType2.PerItem
      Case 2100
        Return ShippingMethodType2.FedExStandardOvernight
      Case 2101
        Return ShippingMethodType2.FedExPriorityOvernight
      Case 2102
        Return ShippingMethodType2.FedExFirstOvernight
      Case 2103
        Return ShippingMethodType2.FedEx2Day
      Case 2104
        Return ShippingMethodType2.FedExExpressSaver
      Case 2105
        Return ShippingMethodType2.FedExInternationalPriority
      Case 2106
        Return ShippingMethodType2.FedExInternationalEconomy
      Case 2107
        Return ShippingMethodType2.FedExInternationalFirst
      Case 2108
        Return ShippingMethodType2.FedEx1DayFreight
      Case 2109
        Return ShippingMethodType2.FedEx2DayFreight
      Case 2110
        Return ShippingMethodType2.FedEx3DayFrieght
      Case 2111
        Return ShippingMethodType2.FedExGround
      Case 2112
        Return ShippingMethodType2.FedExGroundHomeDelivery
      Case 2113
        Return ShippingMethodType2.FedExInternationalPriorityFreight
      Case 2114
        Return ShippingMethodType2.FedExInternationalEconomyFreight
      Case 2200
        Return ShippingMethodType2.UPSStandard
      Case 2201
        Return ShippingMethodType2.UPSNextDayAir
      Case 2202
        Return ShippingMethodType2.UPSExpressCanada
      Case 2203
        Return ShippingMethodType2.UPSSecondDayAir
      Case 2204
        Return ShippingMethodType2.UPSExpeditedCanada
      Case 2205
        Return ShippingMethodType2.UPSWorldwideExpress
      Case 2206
        Return ShippingMethodType2.UPSExpressEurope
      Case 2207
        Return ShippingMethodType2.UPSExpressMexico
      Case 2208
        Return ShippingMethodType2.UPSWorldwideExpedited
      Case 2209
        Return ShippingMethodType2.UPSGround
      Case 2210
        Return ShippingMethodType2.UPS3DaySelect
      Case 2211
        Return ShippingMethodType2.UPSNextDayAirSaver
      Case 2212
        Return ShippingMethodType2.UPSExpressSaverCanada
      Case 2213
        Return ShippingMethodType2.UPSNextDayAirEarlyAM
      Case 2214
        Return ShippingMethodType2.UPSWorldwideExpressPlus
      Case 2215
        Return ShippingMethodType2.UPSExpressPlus
      Case 2216
        Return ShippingMethodType2.UPSSecondDayAirAM
      Case 2217
        Return ShippingMethodType2.UPSExpressSaverUS
      Case 2218
        Return ShippingMethodType2.UPSExpressSaverEurope
      Case 2300
        Return ShippingMethodType2.USPostalServiceParcel
      Case 2301
        Return ShippingMethodType2.USPostalServicePriority
      Case 2302
        Return ShippingMethodType2.USPostalServiceExpress
      Case 2303
        Return ShippingMethodType2.USPostalServiceBoundPrintedMaterial
      Case 2304
        Return ShippingMethodType2.USPostalServiceLibrary
      Case 2305
        Return ShippingMethodType2.USPostalServiceMedia
      Case 2306
        Return ShippingMethodType2.USPostalServiceInternational
      Case 2400
        Return ShippingMethodType2.USPostalServiceFirstClass
      Case 2401
        Return ShippingMethodType2.USPostalServiceGlobalExpress
      Case 2402
        Return ShippingMethodType2.USPostalServiceGlobalExpressGuaranteed
      Case 2403
        Return ShippingMethodType2.USPostalServiceGlobalPriorityMail
      Case 3000
        Return ShippingMethodType2.DHL
      Case 4000
        Return ShippingMethodType2.CanadaPost
      ' Any unlisted code, e.g. 2115 or a negative value, maps to NoMethodsAvailable, which
      ' differs from None, returned only for 0.
      Case Else
        Return ShippingMethodType2.NoMethodsAvailable
    End Select
  End Function

#Region " WebSettings "

  '!WebSettings_GetAutoEmailStatusChanges
  Public Shared Function WebSettings_GetAutoEmailStatusChanges() As Boolean
    ' The companion flag records whether the value was loaded, since a Boolean field cannot show
    ' an unset state; after the first read, the stored setting is not consulted again for the life
    ' of the shared fields.
    If _autoEmailStatusChangesNull Then
      ' CBool converts the setting's text, so "True" or "1" both work; text it cannot convert
      ' throws InvalidCastException and leaves the flag set to reload.
      _autoEmailStatusChanges = CBool(StoreDatalayer.GetBVC2004WebSetting("AutoEmailStatusChanges"))
      _autoEmailStatusChangesNull = False
    End If
    Return _autoEmailStatusChanges
  End Function
  Private Shared _autoEmailStatusChangesNull As Boolean = True
  Private Shared _autoEmailStatusChanges As Boolean

  '!WebSettings_GetChargeTaxOnShipping
  Public Shared Function WebSettings_GetChargeTaxOnShipping() As Boolean
    ' Same load-once pattern as AutoEmailStatusChanges.
    If _chargeTaxOnShippingNull Then
      _chargeTaxOnShipping = CBool(StoreDatalayer.GetBVC2004WebSetting("ChargeTaxOnShipping"))
      _chargeTaxOnShippingNull = False
    End If
    Return _chargeTaxOnShipping
  End Function
  Private Shared _chargeTaxOnShippingNull As Boolean = True
  Private Shared _chargeTaxOnShipping As Boolean

  '!WebSettings_GetContactAddress
  Public Shared Function WebSettings_GetContactAddress() As Address
    ' Nothing means not loaded; an empty setting or unparsable XML leaves it Nothing, so the
    ' setting is read again on the next call.
    If _contactAddress Is Nothing Then
      Dim addressXml As String = StoreDatalayer.GetBVC2004WebSetting("ContactAddress")
      If addressXml <> String.Empty Then
        _contactAddress = GetBVC2004AddressFromXML(addressXml)
      End If
    End If
    Return _contactAddress
  End Function
  Private Shared _contactAddress As Address = Nothing

  '!WebSettings_GetContactEmail
  Public Shared Function WebSettings_GetContactEmail() As String
    ' Empty doubles as not loaded, so an empty stored email is fetched again on every call.
    If _contactEmail = String.Empty Then
      _contactEmail = StoreDatalayer.GetBVC2004WebSetting("ContactEmail")
    End If
    Return _contactEmail
  End Function
  Private Shared _contactEmail As String = String.Empty

  '!WebSettings_GetGiftWrapCharge
  Public Shared Function WebSettings_GetGiftWrapCharge() As Decimal
    If _giftWrapChargeNull Then
      ' CDec parses the text with the current culture's number format.
      _giftWrapCharge = CDec(StoreDatalayer.GetBVC2004WebSetting("GiftWrapCharge"))
      _giftWrapChargeNull = False
    End If
    Return _giftWrapCharge
  End Function
  Private Shared _giftWrapChargeNull As Boolean = True
  Private Shared _giftWrapCharge As Decimal

  '!WebSettings_GetHandlingFeeType
  Public Shared Function WebSettings_GetHandlingFeeType() As HandlingFeeType
    ' None doubles as not loaded, so a stored 0 is re-read on each call; a number outside the enum
    ' is cast without checking.
    If _handlingFeeType = HandlingFeeType.None Then
      _handlingFeeType = CType(CInt(StoreDatalayer.GetBVC2004WebSetting("HandlingFeeType")), HandlingFeeType)
    End If
    Return _handlingFeeType
  End Function
  Private Shared _handlingFeeType As HandlingFeeType = HandlingFeeType.None

  '!WebSettings_SetContactAddress
  Public Shared Function WebSettings_SetContactAddress(ByVal address As Address) As Boolean
    ' The cache is replaced before the write and keeps the new value whatever SetBVC2004WebSetting
    ' returns.
    _contactAddress = address
    Return StoreDatalayer.SetBVC2004WebSetting("ContactAddress", GetBVC2004XmlFromAddress(address))
  End Function

  '!WebSettings_SetContactEmail
  Public Shared Function WebSettings_SetContactEmail(ByVal email As String) As Boolean
    ' Setting an empty email makes the next WebSettings_GetContactEmail call reload from the
    ' store.
    _contactEmail = email
    Return StoreDatalayer.SetBVC2004WebSetting("ContactEmail", email)
  End Function

#End Region

#Region " Private Methods "

  ''' <summary>
  ''' Returns Nothing for malformed XML, an Address with default values when the root is not
  ''' Address, and otherwise an Address whose absent elements come back as empty strings and ID 0.
  ''' </summary>
  Private Shared Function GetBVC2004AddressFromXML(ByVal addressXml As String) As Address
    Dim result As Address = Nothing
    Try
      If addressXml.Trim().Length > 0 Then
        result = New Address()
        Dim xdoc As New XmlDocument()
        ' Clearing the resolver stops the parser from fetching external DTDs or entities
        ' referenced in the stored text.
        xdoc.XmlResolver = Nothing
        xdoc.LoadXml(addressXml)
        Dim root As XmlNode = xdoc.SelectSingleNode("/Address")
        If Not root Is Nothing Then
          With result
            .ID = XPathToInteger(xdoc, "/Address/ID")
            .FirstName = XPathToString(xdoc, "/Address/FirstName")
            .MiddleInitial = XPathToString(xdoc, "/Address/MiddleInitial")
            .LastName = XPathToString(xdoc, "/Address/LastName")
            .CompanyName = XPathToString(xdoc, "/Address/CompanyName")
            ' Reads StreeLine1, the same element name GetBVC2004XmlFromAddress writes, so the
            ' first street line round-trips.
            .StreetLine1 = XPathToString(xdoc, "/Address/StreeLine1")
            .StreetLine2 = XPathToString(xdoc, "/Address/StreetLine2")
            .City = XPathToString(xdoc, "/Address/City")
            .StateName = XPathToString(xdoc, "/Address/StateName")
            .StateCode = XPathToString(xdoc, "/Address/StateCode")
            .PostalCode = XPathToString(xdoc, "/Address/PostalCode")
            .CountryName = XPathToString(xdoc, "/Address/CountryName")
            .CountryCode = XPathToString(xdoc, "/Address/CountryCode")
            .PhoneNumber = XPathToString(xdoc, "/Address/PhoneNumber")
            .FaxNumber = XPathToString(xdoc, "/Address/FaxNumber")
            .WebSiteURL = XPathToString(xdoc, "/Address/WebSiteUrl")
          End With
        End If
      End If
    Catch xmle As XmlException
      Return Nothing
    End Try
    Return result
  End Function

  ''' <summary>
  ''' Returns -1 when no user has this name; a matching ID is unboxed directly as Int32.
  ''' </summary>
  Private Shared Function GetBVC2004AuthenticateGetUserID(ByVal username As String) As Integer
    Dim result As Object = SqlHelper.ExecuteScalar( _
                StoreDatalayer.GetConnectionString(), _
                CommandType.Text, _
                "select [ID] from bvc_User where UserName = @UserName", _
                New SqlParameter("@UserName", username))
    If result Is Nothing Then
      Return -1
    End If
    Return CType(result, Int32)
  End Function

  Private Shared Function GetBVC2004XmlFromAddress(ByVal address As Address) As String
    ' ID, FirstName, LastName, StreeLine1 and City are always written, the other fields only when
    ' non-empty; every string property must be non-Nothing because its Length is read.
    Using buffer As New StringWriter()
      Dim writer As New XmlTextWriter(buffer)
      ' The declaration names UTF-16, the encoding a StringWriter reports.
      writer.WriteStartDocument()
      writer.WriteStartElement("Address")
      writer.WriteElementString("ID", address.ID.ToString())
      writer.WriteElementString("FirstName", address.FirstName)
      If address.MiddleInitial.Length > 0 Then
        writer.WriteElementString("MiddleInitial", address.MiddleInitial)
      End If
      writer.WriteElementString("LastName", address.LastName)
      If address.CompanyName.Length > 0 Then
        writer.WriteElementString("CompanyName", address.CompanyName)
      End If
      writer.WriteElementString("StreeLine1", address.StreetLine1)
      If address.StreetLine2.Length > 0 Then
        writer.WriteElementString("StreetLine2", address.StreetLine2)
      End If
      writer.WriteElementString("City", address.City)
      If address.StateName.Length > 0 Then
        writer.WriteElementString("StateName", address.StateName)
      End If
      If address.StateCode.Length > 0 Then
        writer.WriteElementString("StateCode", address.StateCode)
      End If
      If address.PostalCode.Length > 0 Then
        writer.WriteElementString("PostalCode", address.PostalCode)
      End If
      If address.CountryName.Length > 0 Then
        writer.WriteElementString("CountryName", address.CountryName)
      End If
      If address.CountryCode.Length > 0 Then
        writer.WriteElementString("CountryCode", address.CountryCode)
      End If
      If address.PhoneNumber.Length > 0 Then
        writer.WriteElementString("PhoneNumber", address.PhoneNumber)
      End If
      If address.FaxNumber.Length > 0 Then
        writer.WriteElementString("FaxNumber", address.FaxNumber)
      End If
      If address.WebSiteURL.Length > 0 Then
        writer.WriteElementString("WebSiteUrl", address.WebSiteURL)
      End If
      writer.WriteEndElement()
      writer.WriteEndDocument()
      ' Flushing and closing the writer before reading the buffer ensures the closing tags are in
      ' the returned string.
      writer.Flush()
      writer.Close()
      Return buffer.GetStringBuilder.ToString
    End Using
  End Function

  ''' <summary>
  ''' Returns the first matching node's InnerText, or an empty string when the path matches nothing.
  ''' </summary>
  Private Shared Function XPathToString(ByRef xdoc As XmlDocument, ByVal xpath As String) As String
    Dim result As String = String.Empty
    Dim node As XmlNode = xdoc.SelectSingleNode(xpath)
    If Not node Is Nothing Then
      result = node.InnerText
    End If
    Return result
  End Function

  Private Shared Function XPathToInteger(ByRef xdoc As XmlDocument, ByVal xpath As String) As Integer
    Dim result As Integer = 0
    Dim node As XmlNode = xdoc.SelectSingleNode(xpath)
    If Not (node Is Nothing) Then
      ' Integer.Parse uses the current culture and throws FormatException on non-numeric text; a
      ' missing node leaves the result at 0.
      result = Integer.Parse(node.InnerText)
    End If
    Return result
  End Function

#End Region

End Class
