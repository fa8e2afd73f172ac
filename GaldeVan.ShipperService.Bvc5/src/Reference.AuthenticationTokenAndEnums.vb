Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

'The data types of WebServices3 that the other pieces of the generated proxy use and lack.

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class AuthenticationToken
    Inherits BusinessEntityBase
    
    ''' <summary>
    ''' Holds the value exactly as it was set or deserialized. It stays Nothing until assigned, and
    ''' XmlSerializer omits the UserBvin element for a Nothing string rather than writing an empty
    ''' one.
    ''' </summary>
    Private userBvinField As String
    
    ''' <summary>
    ''' The local expiry is kept apart from the UTC expiry below, and neither is derived from the
    ''' other. Code that sets only one leaves the other at Date.MinValue, which is also what a reply
    ''' lacking that element yields.
    ''' </summary>
    Private expirationDateField As Date
    
    Private expirationDateUTCField As Date
    
    ''' <summary>
    ''' A stored flag, not computed from either expiry date, so it can disagree with them. Treat it
    ''' as whatever the sender put in.
    ''' </summary>
    Private isExpiredField As Boolean
    
    ''' <summary>
    ''' Defaults to False, so a token read from a reply without this element counts as not rejected.
    ''' </summary>
    Private tokenRejectedField As Boolean
    
    '''<remarks/>
    Public Property UserBvin() As String
        Get
            ' The getter returns the backing field directly, and the other getters in this file do
            ' the same, so reading a property never triggers a check or a call.
            Return Me.userBvinField
        End Get
        Set
            ' The value is stored with no trimming or validation; an empty or Nothing string is
            ' accepted as is.
            Me.userBvinField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ExpirationDate() As Date
        Get
            Return Me.expirationDateField
        End Get
        Set
            ' Setting ExpirationDate does not touch ExpirationDateUTC or IsExpired. A caller that
            ' needs the three to agree must assign each one itself.
            Me.expirationDateField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ExpirationDateUTC() As Date
        Get
            Return Me.expirationDateUTCField
        End Get
        Set
            ' The Date's Kind is kept as given. When XmlSerializer writes it, that Kind decides
            ' whether an offset or Z appears in the text.
            Me.expirationDateUTCField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property IsExpired() As Boolean
        Get
            Return Me.isExpiredField
        End Get
        Set
            ' Nothing here clears TokenRejected when the token is marked unexpired, so the two
            ' flags change independently.
            Me.isExpiredField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property TokenRejected() As Boolean
        Get
            Return Me.tokenRejectedField
        End Get
        Set
            ' A True value only records the flag on this object; no method here acts on it.
            Me.tokenRejectedField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class RMA
    Inherits BusinessEntityBase
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Partial Public Class RMAItem
    Inherits BusinessEntityBase
    
    ''' <summary>
    ''' RMABvin is the only member RMAItem adds over BusinessEntityBase. Like UserBvin, it is
    ''' Nothing until set and is then left out of the serialized element.
    ''' </summary>
    Private rMABvinField As String
    
    '''<remarks/>
    Public Property RMABvin() As String
        Get
            ' The string is returned exactly as stored, with no lookup of the RMA it names.
            Return Me.rMABvinField
        End Get
        Set
            ' Any string is accepted, including one that matches no RMA.
            Me.rMABvinField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum CreateUserStatus
    
    '''<remarks/>
    None
    
    '''<remarks/>
    Success
    
    '''<remarks/>
    DuplicateUsername
    
    '''<remarks/>
    DuplicateEmail
    
    '''<remarks/>
    InvalidPassword
    
    '''<remarks/>
    UpdateFailed
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum CopyableProductProperties
    
    '''<remarks/>
    ListPrice
    
    '''<remarks/>
    SitePrice
    
    '''<remarks/>
    SiteCost
    
    '''<remarks/>
    ShippingWeight
    
    '''<remarks/>
    ShortDescription
    
    '''<remarks/>
    LongDescription
    
    '''<remarks/>
    TaxExempt
    
    '''<remarks/>
    NonShipping
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Metrics/EventLogEntry")>  _
Public Enum EventLogSeverity
    
    '''<remarks/>
    None
    
    '''<remarks/>
    Information
    
    '''<remarks/>
    Warning
    
    '''<remarks/>
    [Error]
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum DateRangeType
    
    '''<remarks/>
    None
    
    '''<remarks/>
    Today
    
    '''<remarks/>
    ThisWeek
    
    '''<remarks/>
    ThisMonth
    
    '''<remarks/>
    ThisYear
    
    '''<remarks/>
    Custom
End Enum

'''<remarks/>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum LengthType As Integer
    ''' <summary>
    ''' XmlSerializer writes enum member names, not these numbers, so renaming Inches changes the
    ''' wire text while 0 and 1 matter only for integer casts in code. Being 0, Inches is also what
    ''' an unassigned LengthType field holds.
    ''' </summary>
    Inches = 0
    ''' <summary>
    ''' An integer other than 0 or 1 cast to LengthType is not a named member, and XmlSerializer
    ''' throws when asked to write such a value.
    ''' </summary>
    Centimeters = 1
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum FraudRuleType
    
    '''<remarks/>
    None
    
    '''<remarks/>
    EmailAddress
    
    '''<remarks/>
    DomainName
    
    '''<remarks/>
    IPAddress
    
    '''<remarks/>
    PhoneNumber
    
    '''<remarks/>
    CreditCardNumber
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum DiscountTypes
    
    '''<remarks/>
    PercentageOff
    
    '''<remarks/>
    AmountOff
    
    '''<remarks/>
    FixedPrice
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3")>  _
Public Enum Formatting
    
    '''<remarks/>
    None
    
    '''<remarks/>
    Indented
End Enum
