' Defines the data shapes that XmlSerializer converts to and from XML for the web service
' messages: contact records, catalog volume discounts, wish lists, order search criteria and
' payment summaries, event log entries, operation results and email template tags. Each member is
' a public read/write property over a private field with no logic, so what a caller sets is
' exactly what gets written, and nothing is checked or defaulted beyond the language's own zero
' values. Several MustInherit bases give entities a Bvin and LastUpdated, and all of them share
' the XML type name BusinessEntityBase in different namespaces. XmlInclude on each base names the
' concrete types that may stand in its place, so the serializer can write and read them through a
' base-typed reference.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Postal and contact details for a person or company, typed in the Address contact namespace. Bvin
''' and LastUpdated come from BusinessEntityBase6, whose XmlInclude lists this class.
''' VendorManufacturerBase1 and Affiliate embed it through their Address properties, so changing
''' this shape changes their XML too. DebuggerStepThrough makes the debugger step over these
''' accessors, and Serializable lets runtime serialization copy the private fields directly.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/Address"),  _
 System.SerializableAttribute()>  _
Public Class Address
    Inherits BusinessEntityBase6
    
    ''' <summary>
    ''' Every String field starts as Nothing. XmlSerializer omits the element for a Nothing string
    ''' but writes an empty element for "", so a receiver can tell an unset value from a blank one.
    ''' </summary>
    Private nickNameField As String
    
    Private firstNameField As String
    
    Private middleInitialField As String
    
    Private lastNameField As String
    
    Private companyField As String
    
    Private line1Field As String
    
    Private line2Field As String
    
    Private line3Field As String
    
    Private cityField As String
    
    Private regionNameField As String
    
    ''' <summary>
    ''' The region is held twice, as display text in RegionName and as an id here. Neither is
    ''' derived from the other, so setting one leaves the other stale unless the caller sets both.
    ''' The country and county pairs below work the same way.
    ''' </summary>
    Private regionBvinField As String
    
    Private postalCodeField As String
    
    Private countryNameField As String
    
    Private countryBvinField As String
    
    Private phoneField As String
    
    Private faxField As String
    
    Private webSiteUrlField As String
    
    Private countyNameField As String
    
    Private countyBvinField As String
    
    Private userBvinField As String
    
    ''' <summary>
    ''' A Boolean with no Specified companion is always written by XmlSerializer, so an address
    ''' whose flag was never set goes out as False rather than as absent.
    ''' </summary>
    Private residentialField As Boolean
    
    ''' <summary>
    ''' XmlSerializer uses each public property's name as its element name, so renaming any property
    ''' here changes the XML it reads and writes.
    ''' </summary>
    Public Property NickName() As String
        Get
            Return Me.nickNameField
        End Get
        Set
            Me.nickNameField = value
        End Set
    End Property
    
    Public Property FirstName() As String
        Get
            Return Me.firstNameField
        End Get
        Set
            Me.firstNameField = value
        End Set
    End Property
    
    Public Property MiddleInitial() As String
        Get
            Return Me.middleInitialField
        End Get
        Set
            Me.middleInitialField = value
        End Set
    End Property
    
    Public Property LastName() As String
        Get
            Return Me.lastNameField
        End Get
        Set
            Me.lastNameField = value
        End Set
    End Property
    
    Public Property Company() As String
        Get
            Return Me.companyField
        End Get
        Set
            Me.companyField = value
        End Set
    End Property
    
    Public Property Line1() As String
        Get
            Return Me.line1Field
        End Get
        Set
            Me.line1Field = value
        End Set
    End Property
    
    Public Property Line2() As String
        Get
            Return Me.line2Field
        End Get
        Set
            Me.line2Field = value
        End Set
    End Property
    
    Public Property Line3() As String
        Get
            Return Me.line3Field
        End Get
        Set
            Me.line3Field = value
        End Set
    End Property
    
    Public Property City() As String
        Get
            Return Me.cityField
        End Get
        Set
            Me.cityField = value
        End Set
    End Property
    
    Public Property RegionName() As String
        Get
            Return Me.regionNameField
        End Get
        Set
            Me.regionNameField = value
        End Set
    End Property
    
    Public Property RegionBvin() As String
        Get
            Return Me.regionBvinField
        End Get
        Set
            Me.regionBvinField = value
        End Set
    End Property
    
    Public Property PostalCode() As String
        Get
            Return Me.postalCodeField
        End Get
        Set
            Me.postalCodeField = value
        End Set
    End Property
    
    Public Property CountryName() As String
        Get
            Return Me.countryNameField
        End Get
        Set
            Me.countryNameField = value
        End Set
    End Property
    
    Public Property CountryBvin() As String
        Get
            Return Me.countryBvinField
        End Get
        Set
            Me.countryBvinField = value
        End Set
    End Property
    
    Public Property Phone() As String
        Get
            Return Me.phoneField
        End Get
        Set
            Me.phoneField = value
        End Set
    End Property
    
    Public Property Fax() As String
        Get
            Return Me.faxField
        End Get
        Set
            Me.faxField = value
        End Set
    End Property
    
    Public Property WebSiteUrl() As String
        Get
            Return Me.webSiteUrlField
        End Get
        Set
            Me.webSiteUrlField = value
        End Set
    End Property
    
    Public Property CountyName() As String
        Get
            Return Me.countyNameField
        End Get
        Set
            Me.countyNameField = value
        End Set
    End Property
    
    Public Property CountyBvin() As String
        Get
            Return Me.countyBvinField
        End Get
        Set
            Me.countyBvinField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Links the address to a user only by id string; nothing here checks that the id names a real
    ''' user.
    ''' </summary>
    Public Property UserBvin() As String
        Get
            Return Me.userBvinField
        End Get
        Set
            Me.userBvinField = value
        End Set
    End Property
    
    Public Property Residential() As Boolean
        Get
            Return Me.residentialField
        End Get
        Set
            Me.residentialField = value
        End Set
    End Property
End Class

''' <summary>
''' Gives Address its Bvin and LastUpdated. Its XML type name is BusinessEntityBase, which every
''' numbered base in this file shares; each uses a different namespace, so the qualified names stay
''' distinct while the numeric suffix keeps the VB class names apart. Because it is MustInherit,
''' reading an element declared with this type requires xsi:type to name a concrete type such as
''' Address.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/Address"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Address)),  _
 System.SerializableAttribute()>  _
Public MustInherit Class BusinessEntityBase6
    
    ''' <summary>
    ''' Identifier string, Nothing until set and omitted from the XML while Nothing; no format is
    ''' enforced here.
    ''' </summary>
    Private bvinField As String
    
    ''' <summary>
    ''' Defaults to Date.MinValue and, as a value type, is always written, so an entity never
    ''' stamped goes out with the minimum date. The Date's Kind decides the offset in the text: Utc
    ''' writes Z, Local writes the local offset, Unspecified writes none.
    ''' </summary>
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

''' <summary>
''' Declares no members of its own; all its data comes from VendorManufacturerBase2 by inheritance.
''' It exists so the XML type is named Vendor in the Vendor namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/Vendor"),  _
 System.SerializableAttribute()>  _
Public Class Vendor
    Inherits VendorManufacturerBase2
End Class

''' <summary>
''' Same Bvin and LastUpdated shape as the other numbered bases, in the Manufacturer namespace. Both
''' Manufacturer and VendorManufacturerBase1 derive from it, so both are named in XmlInclude; either
''' can then be written or read where this base is declared.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/Manufacturer"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Manufacturer)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(VendorManufacturerBase1)),  _
 System.SerializableAttribute()>  _
Public MustInherit Class BusinessEntityBase17
    
    ''' <summary>
    ''' Separate from the identically named fields on the other bases; a value set through one base
    ''' never reaches another.
    ''' </summary>
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

''' <summary>
''' Shared record for manufacturers: display name, email, an embedded Address and a drop-ship email
''' template id. Unlike the numbered bases it is not MustInherit, so a plain instance can be created
''' and is typed VendorManufacturerBase. A Manufacturer instance carries these same fields under its
''' own type name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="VendorManufacturerBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/Manufacturer"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Manufacturer)),  _
 System.SerializableAttribute()>  _
Public Class VendorManufacturerBase1
    Inherits BusinessEntityBase17
    
    Private displayNameField As String
    
    Private emailAddressField As String
    
    ''' <summary>
    ''' Holds a reference to an Address object, and the accessors pass that reference straight
    ''' through. Editing the returned Address therefore edits this record's address, and an Address
    ''' assigned to two records is shared by both. When Nothing, the Address element is left out.
    ''' </summary>
    Private addressField As [Address]
    
    ''' <summary>
    ''' Only an id string; nothing here loads or checks the template it names.
    ''' </summary>
    Private dropShipEmailTemplateIdField As String
    
    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set
            Me.displayNameField = value
        End Set
    End Property
    
    Public Property EmailAddress() As String
        Get
            Return Me.emailAddressField
        End Get
        Set
            Me.emailAddressField = value
        End Set
    End Property
    
    Public Property Address() As [Address]
        Get
            Return Me.addressField
        End Get
        Set
            Me.addressField = value
        End Set
    End Property
    
    Public Property DropShipEmailTemplateId() As String
        Get
            Return Me.dropShipEmailTemplateIdField
        End Get
        Set
            Me.dropShipEmailTemplateIdField = value
        End Set
    End Property
End Class

''' <summary>
''' Adds no members, so its XML differs from a plain VendorManufacturerBase1 only in the type name
''' Manufacturer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/Manufacturer"),  _
 System.SerializableAttribute()>  _
Public Class Manufacturer
    Inherits VendorManufacturerBase1
End Class

''' <summary>
''' Bvin and LastUpdated base for MailingList, typed in the MailingList namespace; MailingList is
''' the only type its XmlInclude names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/MailingList"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MailingList)),  _
 System.SerializableAttribute()>  _
Public MustInherit Class BusinessEntityBase16
    
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

''' <summary>
''' A named list of members. Its members are embedded objects, not ids, so serializing a list writes
''' every member's data inline.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/MailingList"),  _
 System.SerializableAttribute()>  _
Public Class MailingList
    Inherits BusinessEntityBase16
    
    Private nameField As String
    
    ''' <summary>
    ''' False by default and always written, so a list whose flag was never set goes out as not
    ''' private.
    ''' </summary>
    Private isPrivateField As Boolean
    
    ''' <summary>
    ''' When Nothing, the Members element is omitted; an empty array writes an empty Members
    ''' element; each entry becomes a child element. The getter returns the same array object, so
    ''' writing an element of it changes this list in place, while adding or removing entries means
    ''' assigning a new array through the setter.
    ''' </summary>
    Private membersField() As MailingListMember
    
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property IsPrivate() As Boolean
        Get
            Return Me.isPrivateField
        End Get
        Set
            Me.isPrivateField = value
        End Set
    End Property
    
    Public Property Members() As MailingListMember()
        Get
            Return Me.membersField
        End Get
        Set
            Me.membersField = value
        End Set
    End Property
End Class

''' <summary>
''' One address on a mailing list, with its own Bvin from BusinessEntityBase15. It is typed in the
''' MailingListMember namespace, not the MailingList one, so its elements inside a MailingList carry
''' a different namespace from the list's own fields.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/MailingListMember"),  _
 System.SerializableAttribute()>  _
Public Class MailingListMember
    Inherits BusinessEntityBase15
    
    ''' <summary>
    ''' Refers back to a list only by id. Nothing here checks that it equals the Bvin of the
    ''' MailingList whose Members array holds this member, so the two can disagree.
    ''' </summary>
    Private listIdField As String
    
    Private emailAddressField As String
    
    Private firstNameField As String
    
    Private lastNameField As String
    
    Public Property ListId() As String
        Get
            Return Me.listIdField
        End Get
        Set
            Me.listIdField = value
        End Set
    End Property
    
    Public Property EmailAddress() As String
        Get
            Return Me.emailAddressField
        End Get
        Set
            Me.emailAddressField = value
        End Set
    End Property
    
    Public Property FirstName() As String
        Get
            Return Me.firstNameField
        End Get
        Set
            Me.firstNameField = value
        End Set
    End Property
    
    Public Property LastName() As String
        Get
            Return Me.lastNameField
        End Get
        Set
            Me.lastNameField = value
        End Set
    End Property
End Class

''' <summary>
''' Bvin and LastUpdated base for MailingListMember in the MailingListMember namespace. It may be
''' declared after the class that inherits it, because VB does not require a base to be declared
''' first.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/MailingListMember"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MailingListMember)),  _
 System.SerializableAttribute()>  _
Public MustInherit Class BusinessEntityBase15
    
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

''' <summary>
''' Search filter for affiliate referrals: an affiliate id plus a date range. It has no base, so it
''' carries no Bvin or LastUpdated.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute()>  _
Public Class AffiliateReferralSearchCriteria
    
    Private affiliateIdField As String
    
    ''' <summary>
    ''' Neither date is Nothing-able and both are always written, so an unset bound goes out as
    ''' Date.MinValue. Nothing here checks that StartDate is not after EndDate.
    ''' </summary>
    Private startDateField As Date
    
    Private endDateField As Date
    
    Public Property AffiliateId() As String
        Get
            Return Me.affiliateIdField
        End Get
        Set
            Me.affiliateIdField = value
        End Set
    End Property
    
    Public Property StartDate() As Date
        Get
            Return Me.startDateField
        End Get
        Set
            Me.startDateField = value
        End Set
    End Property
    
    Public Property EndDate() As Date
        Get
            Return Me.endDateField
        End Get
        Set
            Me.endDateField = value
        End Set
    End Property
End Class

''' <summary>
''' Bvin and LastUpdated base for Affiliate, typed in the Affiliate namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/Affiliate"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Affiliate)),  _
 System.SerializableAttribute()>  _
Public MustInherit Class BusinessEntityBase14
    
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

''' <summary>
''' An affiliate account: an enabled flag, referral id, display name, embedded Address, commission
''' settings, referral window, identity numbers, web site, theme name and free-form notes. Every
''' value is stored exactly as set; no rule here ties one field to another.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Contacts/Affiliate"),  _
 System.SerializableAttribute()>  _
Public Class Affiliate
    Inherits BusinessEntityBase14
    
    ''' <summary>
    ''' False by default and always written, so a newly created Affiliate is sent disabled unless
    ''' Enabled is set.
    ''' </summary>
    Private enabledField As Boolean
    
    Private referralIdField As String
    
    Private displayNameField As String
    
    Private addressField As [Address]
    
    ''' <summary>
    ''' Decimal that defaults to 0 and is always written. It is kept apart from CommissionType, and
    ''' nothing here relates the two or limits the range, so a negative amount passes through
    ''' unchanged.
    ''' </summary>
    Private commissionAmountField As Decimal
    
    Private commissionTypeField As AffiliateCommissionType
    
    ''' <summary>
    ''' Any Integer is accepted, including 0 (the default) and negative values; no range is applied
    ''' here.
    ''' </summary>
    Private referralDaysField As Integer
    
    Private taxIdField As String
    
    Private driversLicenseNumberField As String
    
    Private webSiteUrlField As String
    
    ''' <summary>
    ''' Only a name string; nothing here checks that a theme by that name exists.
    ''' </summary>
    Private customThemeNameField As String
    
    Private notesField As String
    
    Public Property Enabled() As Boolean
        Get
            Return Me.enabledField
        End Get
        Set
            Me.enabledField = value
        End Set
    End Property
    
    Public Property ReferralId() As String
        Get
            Return Me.referralIdField
        End Get
        Set
            Me.referralIdField = value
        End Set
    End Property
    
    Public Property DisplayName() As String
        Get
            Return Me.displayNameField
        End Get
        Set
            Me.displayNameField = value
        End Set
    End Property
    
    Public Property Address() As [Address]
        Get
            Return Me.addressField
        End Get
        Set
            Me.addressField = value
        End Set
    End Property
    
    Public Property CommissionAmount() As Decimal
        Get
            Return Me.commissionAmountField
        End Get
        Set
            Me.commissionAmountField = value
        End Set
    End Property
    
    Public Property CommissionType() As AffiliateCommissionType
        Get
            Return Me.commissionTypeField
        End Get
        Set
            Me.commissionTypeField = value
        End Set
    End Property
    
    Public Property ReferralDays() As Integer
        Get
            Return Me.referralDaysField
        End Get
        Set
            Me.referralDaysField = value
        End Set
    End Property
    
    Public Property TaxId() As String
        Get
            Return Me.taxIdField
        End Get
        Set
            Me.taxIdField = value
        End Set
    End Property
    
    Public Property DriversLicenseNumber() As String
        Get
            Return Me.driversLicenseNumberField
        End Get
        Set
            Me.driversLicenseNumberField = value
        End Set
    End Property
    
    Public Property WebSiteUrl() As String
        Get
            Return Me.webSiteUrlField
        End Get
        Set
            Me.webSiteUrlField = value
        End Set
    End Property
    
    Public Property CustomThemeName() As String
        Get
            Return Me.customThemeNameField
        End Get
        Set
            Me.customThemeNameField = value
        End Set
    End Property
    
    Public Property Notes() As String
        Get
            Return Me.notesField
        End Get
        Set
            Me.notesField = value
        End Set
    End Property
End Class

''' <summary>
''' MustInherit with no members. Its XmlInclude names XmlTextWriter, so an XmlTextWriter can be
''' written or read where this type is declared.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(XmlTextWriter)),  _
 System.SerializableAttribute()>  _
Public MustInherit Class XmlWriter
End Class

''' <summary>
''' Holds writer settings as data only: a namespaces flag, formatting, indentation count, indent
''' character and quote character. It declares no methods, so setting these values formats or writes
''' nothing by itself.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute()>  _
Public Class XmlTextWriter
    Inherits XmlWriter
    
    Private namespacesField As Boolean
    
    Private formattingField As Formatting
    
    ''' <summary>
    ''' Integer with default 0; no range check, so negative counts are stored as given.
    ''' </summary>
    Private indentationField As Integer
    
    ''' <summary>
    ''' XmlSerializer writes a Char as its numeric code, not as text. A space indent is written as
    ''' 32, and the unset default Chr(0) is written as 0.
    ''' </summary>
    Private indentCharField As Char
    
    Private quoteCharField As Char
    
    Public Property Namespaces() As Boolean
        Get
            Return Me.namespacesField
        End Get
        Set
            Me.namespacesField = value
        End Set
    End Property
    
    Public Property Formatting() As Formatting
        Get
            Return Me.formattingField
        End Get
        Set
            Me.formattingField = value
        End Set
    End Property
    
    Public Property Indentation() As Integer
        Get
            Return Me.indentationField
        End Get
        Set
            Me.indentationField = value
        End Set
    End Property
    
    Public Property IndentChar() As Char
        Get
            Return Me.indentCharField
        End Get
        Set
            Me.indentCharField = value
        End Set
    End Property
    
    Public Property QuoteChar() As Char
        Get
            Return Me.quoteCharField
        End Get
        Set
            Me.quoteCharField = value
        End Set
    End Property
End Class

''' <summary>
''' One type serves both as a container, through Items, and as a single entry, through the product,
''' quantity, inputs and modifiers. It has no base class, so Bvin is declared here directly and
''' there is no LastUpdated.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute()>  _
Public Class WishList
    
    ''' <summary>
    ''' Nested WishList objects, written recursively. A WishList placed inside its own Items,
    ''' directly or further down, forms a cycle that XmlSerializer rejects with an exception instead
    ''' of writing.
    ''' </summary>
    Private itemsField() As WishList
    
    Private bvinField As String
    
    Private userBvinField As String
    
    Private productBvinField As String
    
    ''' <summary>
    ''' Integer with default 0 and always written; nothing here rejects zero or negative quantities.
    ''' </summary>
    Private quantityField As Integer
    
    ''' <summary>
    ''' The inputs and modifiers arrays follow the same rules as other arrays here: Nothing omits
    ''' the element, and the getter hands out the stored array itself.
    ''' </summary>
    Private inputsField() As LineItemInput
    
    Private modifiersField() As LineItemModifier
    
    Public Property Items() As WishList()
        Get
            Return Me.itemsField
        End Get
        Set
            Me.itemsField = value
        End Set
    End Property
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property UserBvin() As String
        Get
            Return Me.userBvinField
        End Get
        Set
            Me.userBvinField = value
        End Set
    End Property
    
    Public Property ProductBvin() As String
        Get
            Return Me.productBvinField
        End Get
        Set
            Me.productBvinField = value
        End Set
    End Property
    
    Public Property Quantity() As Integer
        Get
            Return Me.quantityField
        End Get
        Set
            Me.quantityField = value
        End Set
    End Property
    
    Public Property Inputs() As LineItemInput()
        Get
            Return Me.inputsField
        End Get
        Set
            Me.inputsField = value
        End Set
    End Property
    
    Public Property Modifiers() As LineItemModifier()
        Get
            Return Me.modifiersField
        End Get
        Set
            Me.modifiersField = value
        End Set
    End Property
End Class

''' <summary>
''' A value chosen for one input on a line item, linked to that line item by LineItemBvin. The raw
''' value, the customer display value and the admin display value are three independent strings;
''' nothing here derives one from another.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute()>  _
Public Class LineItemInput
    Inherits BusinessEntityBase
    
    Private lineItemBvinField As String
    
    Private inputBvinField As String
    
    Private inputNameField As String
    
    Private inputValueField As String
    
    Private inputDisplayValueField As String
    
    Private inputAdminDisplayValueField As String
    
    ''' <summary>
    ''' False by default and always written, so an input whose flag was never set goes out as False.
    ''' </summary>
    Private displayToCustomerField As Boolean
    
    ''' <summary>
    ''' A plain Integer with default 0. Nothing here sorts by it or keeps it unique among a line
    ''' item's inputs.
    ''' </summary>
    Private orderField As Integer
    
    Public Property LineItemBvin() As String
        Get
            Return Me.lineItemBvinField
        End Get
        Set
            Me.lineItemBvinField = value
        End Set
    End Property
    
    Public Property InputBvin() As String
        Get
            Return Me.inputBvinField
        End Get
        Set
            Me.inputBvinField = value
        End Set
    End Property
    
    Public Property InputName() As String
        Get
            Return Me.inputNameField
        End Get
        Set
            Me.inputNameField = value
        End Set
    End Property
    
    Public Property InputValue() As String
        Get
            Return Me.inputValueField
        End Get
        Set
            Me.inputValueField = value
        End Set
    End Property
    
    Public Property InputDisplayValue() As String
        Get
            Return Me.inputDisplayValueField
        End Get
        Set
            Me.inputDisplayValueField = value
        End Set
    End Property
    
    Public Property InputAdminDisplayValue() As String
        Get
            Return Me.inputAdminDisplayValueField
        End Get
        Set
            Me.inputAdminDisplayValueField = value
        End Set
    End Property
    
    Public Property DisplayToCustomer() As Boolean
        Get
            Return Me.displayToCustomerField
        End Get
        Set
            Me.displayToCustomerField = value
        End Set
    End Property
    
    Public Property Order() As Integer
        Get
            Return Me.orderField
        End Get
        Set
            Me.orderField = value
        End Set
    End Property
End Class

''' <summary>
''' Shaped like LineItemInput, but with one value string and no display-value strings. It is linked
''' to its line item only by the LineItemBvin string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute()>  _
Public Class LineItemModifier
    Inherits BusinessEntityBase
    
    Private lineItemBvinField As String
    
    Private modifierBvinField As String
    
    Private modifierNameField As String
    
    Private modifierValueField As String
    
    Private displayToCustomerField As Boolean
    
    ''' <summary>
    ''' Default 0 like LineItemInput.Order; uniqueness and sorting are likewise not handled here.
    ''' </summary>
    Private orderField As Integer
    
    Public Property LineItemBvin() As String
        Get
            Return Me.lineItemBvinField
        End Get
        Set
            Me.lineItemBvinField = value
        End Set
    End Property
    
    Public Property ModifierBvin() As String
        Get
            Return Me.modifierBvinField
        End Get
        Set
            Me.modifierBvinField = value
        End Set
    End Property
    
    Public Property ModifierName() As String
        Get
            Return Me.modifierNameField
        End Get
        Set
            Me.modifierNameField = value
        End Set
    End Property
    
    Public Property ModifierValue() As String
        Get
            Return Me.modifierValueField
        End Get
        Set
            Me.modifierValueField = value
        End Set
    End Property
    
    Public Property DisplayToCustomer() As Boolean
        Get
            Return Me.displayToCustomerField
        End Get
        Set
            Me.displayToCustomerField = value
        End Set
    End Property
    
    Public Property Order() As Integer
        Get
            Return Me.orderField
        End Get
        Set
            Me.orderField = value
        End Set
    End Property
End Class

''' <summary>
''' Bvin and LastUpdated base for ProductVolumeDiscount, typed in the catalog's
''' ProductVolumeDiscount namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/ProductVolumeDiscount"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProductVolumeDiscount)),  _
 System.SerializableAttribute()>  _
Public MustInherit Class BusinessEntityBase13
    
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

''' <summary>
''' One discount row: a product id, a quantity, an amount and a discount type. Nothing here checks
''' Qty or Amount ranges, or that ProductId names an existing product.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Catalog/ProductVolumeDiscount"),  _
 System.SerializableAttribute()>  _
Public Class ProductVolumeDiscount
    Inherits BusinessEntityBase13
    
    Private productIdField As String
    
    Private qtyField As Integer
    
    ''' <summary>
    ''' Decimal with default 0 and always written. How it is applied depends on code outside this
    ''' class reading DiscountType; this class does no arithmetic.
    ''' </summary>
    Private amountField As Decimal
    
    Private discountTypeField As ProductVolumeDiscountType
    
    Public Property ProductId() As String
        Get
            Return Me.productIdField
        End Get
        Set
            Me.productIdField = value
        End Set
    End Property
    
    Public Property Qty() As Integer
        Get
            Return Me.qtyField
        End Get
        Set
            Me.qtyField = value
        End Set
    End Property
    
    Public Property Amount() As Decimal
        Get
            Return Me.amountField
        End Get
        Set
            Me.amountField = value
        End Set
    End Property
    
    Public Property DiscountType() As ProductVolumeDiscountType
        Get
            Return Me.discountTypeField
        End Get
        Set
            Me.discountTypeField = value
        End Set
    End Property
End Class

''' <summary>
''' MustInherit, with no members and no XmlInclude entries, so its XML form carries no data of its
''' own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute()>  _
Public MustInherit Class CreditCardGateway
End Class

''' <summary>
''' Order search filter. Strings are omitted while Nothing, but the Booleans, Dates and status
''' values are always written. A receiver therefore cannot tell an unset date or False flag from a
''' deliberate one by presence alone. EndDate is declared before StartDate, and reordering
''' properties can change the element order XmlSerializer writes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute()>  _
Public Class OrderSearchCriteria
    
    Private isPlacedField As Boolean
    
    Private keywordField As String
    
    ''' <summary>
    ''' Only stored alongside Keyword; nothing here applies exact or partial matching.
    ''' </summary>
    Private keywordIsExactField As Boolean
    
    Private statusCodeField As String
    
    Private paymentStatusField As OrderPaymentStatus
    
    Private shippingStatusField As OrderShippingStatus
    
    Private endDateField As Date
    
    Private startDateField As Date
    
    Private affiliateIdField As String
    
    Private orderNumberField As String
    
    Public Property IsPlaced() As Boolean
        Get
            Return Me.isPlacedField
        End Get
        Set
            Me.isPlacedField = value
        End Set
    End Property
    
    Public Property Keyword() As String
        Get
            Return Me.keywordField
        End Get
        Set
            Me.keywordField = value
        End Set
    End Property
    
    Public Property KeywordIsExact() As Boolean
        Get
            Return Me.keywordIsExactField
        End Get
        Set
            Me.keywordIsExactField = value
        End Set
    End Property
    
    Public Property StatusCode() As String
        Get
            Return Me.statusCodeField
        End Get
        Set
            Me.statusCodeField = value
        End Set
    End Property
    
    Public Property PaymentStatus() As OrderPaymentStatus
        Get
            Return Me.paymentStatusField
        End Get
        Set
            Me.paymentStatusField = value
        End Set
    End Property
    
    Public Property ShippingStatus() As OrderShippingStatus
        Get
            Return Me.shippingStatusField
        End Get
        Set
            Me.shippingStatusField = value
        End Set
    End Property
    
    Public Property EndDate() As Date
        Get
            Return Me.endDateField
        End Get
        Set
            Me.endDateField = value
        End Set
    End Property
    
    Public Property StartDate() As Date
        Get
            Return Me.startDateField
        End Get
        Set
            Me.startDateField = value
        End Set
    End Property
    
    Public Property AffiliateId() As String
        Get
            Return Me.affiliateIdField
        End Get
        Set
            Me.affiliateIdField = value
        End Set
    End Property
    
    Public Property OrderNumber() As String
        Get
            Return Me.orderNumberField
        End Get
        Set
            Me.orderNumberField = value
        End Set
    End Property
End Class

''' <summary>
''' Read-only in practice for reporting an order's payment position, though every property has a
''' public setter and accepts any value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute()>  _
Public Class OrderPaymentSummary
    
    ''' <summary>
    ''' Each amount is stored independently; nothing computes AmountDue from the authorized, charged
    ''' or refunded amounts. Whoever fills the object must keep these totals consistent, since each
    ''' defaults to 0 and is always written.
    ''' </summary>
    Private amountAuthorizedField As Decimal
    
    Private amountChargedField As Decimal
    
    Private amountRefundedField As Decimal
    
    Private amountDueField As Decimal
    
    Private paymentsSummaryField As String
    
    ''' <summary>
    ''' False by default and always written; nothing here derives it from AmountDue or the other
    ''' totals.
    ''' </summary>
    Private collectableField As Boolean
    
    Private totalCreditField As Decimal
    
    Private giftCardAmountField As Decimal
    
    Public Property AmountAuthorized() As Decimal
        Get
            Return Me.amountAuthorizedField
        End Get
        Set
            Me.amountAuthorizedField = value
        End Set
    End Property
    
    Public Property AmountCharged() As Decimal
        Get
            Return Me.amountChargedField
        End Get
        Set
            Me.amountChargedField = value
        End Set
    End Property
    
    Public Property AmountRefunded() As Decimal
        Get
            Return Me.amountRefundedField
        End Get
        Set
            Me.amountRefundedField = value
        End Set
    End Property
    
    Public Property AmountDue() As Decimal
        Get
            Return Me.amountDueField
        End Get
        Set
            Me.amountDueField = value
        End Set
    End Property
    
    Public Property PaymentsSummary() As String
        Get
            Return Me.paymentsSummaryField
        End Get
        Set
            Me.paymentsSummaryField = value
        End Set
    End Property
    
    Public Property Collectable() As Boolean
        Get
            Return Me.collectableField
        End Get
        Set
            Me.collectableField = value
        End Set
    End Property
    
    Public Property TotalCredit() As Decimal
        Get
            Return Me.totalCreditField
        End Get
        Set
            Me.totalCreditField = value
        End Set
    End Property
    
    Public Property GiftCardAmount() As Decimal
        Get
            Return Me.giftCardAmountField
        End Get
        Set
            Me.giftCardAmountField = value
        End Set
    End Property
End Class

''' <summary>
''' Bvin and LastUpdated base for EventLogEntry, typed in the Metrics EventLogEntry namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BusinessEntityBase", [Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Metrics/EventLogEntry"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EventLogEntry)),  _
 System.SerializableAttribute()>  _
Public MustInherit Class BusinessEntityBase12
    
    Private bvinField As String
    
    Private lastUpdatedField As Date
    
    Public Property Bvin() As String
        Get
            Return Me.bvinField
        End Get
        Set
            Me.bvinField = value
        End Set
    End Property
    
    Public Property LastUpdated() As Date
        Get
            Return Me.lastUpdatedField
        End Get
        Set
            Me.lastUpdatedField = value
        End Set
    End Property
End Class

''' <summary>
''' One log record with a time, source text, message text and severity. EventTime is separate from
''' the inherited LastUpdated, and neither is set from the other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc5/schemas/2005/09/01/Metrics/EventLogEntry"),  _
 System.SerializableAttribute()>  _
Public Class EventLogEntry
    Inherits BusinessEntityBase12
    
    ''' <summary>
    ''' Defaults to Date.MinValue and is always written, so an entry whose time was never set
    ''' carries the minimum date.
    ''' </summary>
    Private eventTimeField As Date
    
    Private sourceField As String
    
    Private messageField As String
    
    Private severityField As EventLogSeverity
    
    Public Property EventTime() As Date
        Get
            Return Me.eventTimeField
        End Get
        Set
            Me.eventTimeField = value
        End Set
    End Property
    
    Public Property Source() As String
        Get
            Return Me.sourceField
        End Get
        Set
            Me.sourceField = value
        End Set
    End Property
    
    Public Property Message() As String
        Get
            Return Me.messageField
        End Get
        Set
            Me.messageField = value
        End Set
    End Property
    
    Public Property Severity() As EventLogSeverity
        Get
            Return Me.severityField
        End Get
        Set
            Me.severityField = value
        End Set
    End Property
End Class

''' <summary>
''' Outcome of an operation: a success flag and a message. A new instance reads as Success False
''' with no message until both are set.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute()>  _
Public Class BVOperationResult
    
    Private successField As Boolean
    
    ''' <summary>
    ''' Omitted from the XML while Nothing, so a result can be sent with only the flag.
    ''' </summary>
    Private messageField As String
    
    Public Property Success() As Boolean
        Get
            Return Me.successField
        End Get
        Set
            Me.successField = value
        End Set
    End Property
    
    Public Property Message() As String
        Get
            Return Me.messageField
        End Get
        Set
            Me.messageField = value
        End Set
    End Property
End Class

''' <summary>
''' Pairs a tag string with the text meant to replace it. This class performs no replacement; code
''' elsewhere must read Tag and Replacement and apply them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute()>  _
Public Class EmailTemplateTag
    
    Private tagField As String
    
    ''' <summary>
    ''' Either string may be Nothing, in which case its element is left out of the XML.
    ''' </summary>
    Private replacementField As String
    
    Public Property Tag() As String
        Get
            Return Me.tagField
        End Get
        Set
            Me.tagField = value
        End Set
    End Property
    
    Public Property Replacement() As String
        Get
            Return Me.replacementField
        End Get
        Set
            Me.replacementField = value
        End Set
    End Property
End Class
