Option Explicit On
Option Strict On

Namespace BVC2004Services2

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Contacts/AffiliateCommissionType")> _
  Public Enum AffiliateCommissionType
    ''' <summary>
    ''' XmlSerializer writes member names, not numbers, so renaming a member changes the XML on the
    ''' wire.
    ''' </summary>
    PercentageCommission = 0
    ''' <summary>
    ''' Every enum here numbers its members from 0 up by one with no gaps, so a member's number is
    ''' also its position. XmlSerializer throws during deserialization if incoming text matches no
    ''' member name, such as "Flat"; it does not fall back to a default.
    ''' </summary>
    FlatRateCommission = 1
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/CategoryDisplayType")> _
  Public Enum CategoryDisplayType
    ''' <summary>
    ''' Grid is 0, so a field of this type holds Grid until it is set. It also stays Grid when
    ''' incoming XML leaves the element out.
    ''' </summary>
    Grid = 0
    ''' <summary>
    ''' List and DetailList are two separate values. The text "DetailList" never matches List.
    ''' </summary>
    List = 1
    DetailList = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/CategorySortOrder")> _
  Public Enum CategorySortOrder
    ''' <summary>
    ''' ProductName is 0, so it is the default value of any unset field of this type.
    ''' </summary>
    ProductName = 0
    ProductPrice = 1
    ''' <summary>
    ''' DefaultSortOrder is 2, not 0. A field nobody sets therefore reads ProductName, not
    ''' DefaultSortOrder.
    ''' </summary>
    DefaultSortOrder = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/CategorySourceType")> _
  Public Enum CategorySourceType
    ''' <summary>
    ''' Manual is 0, so an unset field of this type reads Manual.
    ''' </summary>
    Manual = 0
    PriceRange = 1
    ByManufacturer = 2
    ByVendor = 3
    ByType = 4
    ''' <summary>
    ''' ByLatestProducts is the highest value, 5. CType(6, CategorySourceType) still compiles and
    ''' runs, but it gives a value with no name, and XmlSerializer throws when it tries to write it.
    ''' </summary>
    ByLatestProducts = 5
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderPayment")> _
  Public Enum CreditCardType
    ''' <summary>
    ''' Shares its XML namespace with PaymentMethod.
    ''' </summary>
    None = 0
    ''' <summary>
    ''' None, at 0, is the unset value. Each card type therefore starts at 1.
    ''' </summary>
    Visa = 1
    MasterCard = 2
    Discover = 3
    Amex = 4
    DinersClub = 5
    ''' <summary>
    ''' JCB is 6, the last value. Any cast from an Integer above 6 matches no member name.
    ''' </summary>
    JCB = 6
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Discounting/DiscountAmountType")> _
  Public Enum DiscountAmountType
    ''' <summary>
    ''' The numbers line up with SaleDiscountType member by member. Casting between the two by
    ''' number keeps the meaning, for example DollarAmount 1 to DollarAmount 1.
    ''' </summary>
    Percentage = 0
    DollarAmount = 1
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Discounting/DiscountType")> _
  Public Enum DiscountType
    ''' <summary>
    ''' Order is 0, so an unset field of this type reads Order.
    ''' </summary>
    Order = 0
    Product = 1
    ''' <summary>
    ''' ShippingMethod is 2, the last member. A value of 3 would have no name to write.
    ''' </summary>
    ShippingMethod = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderItem")> _
  Public Enum DropShipMode
    ''' <summary>
    ''' ShipFromSite is 0 and is the unset value. ProductDropShipMode has the same numbers, so CType
    ''' maps ShipFromVendor 1 to ShipFromVendor 1.
    ''' </summary>
    ShipFromSite = 0
    ShipFromVendor = 1
    ShipFromManufacturer = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Content/HomepageBlockType")> _
  Public Enum HomepageBlockType
    ''' <summary>
    ''' CustomHTML is 0, so an unset block type reads CustomHTML.
    ''' </summary>
    CustomHTML = 0
    SingleProduct = 1
    SingleCategory = 2
    ProductGrid = 3
    CategoryGrid = 4
    MailingListSignup = 5
    SearchBox = 6
    ''' <summary>
    ''' CategoryList is 7 and CategoryList2 is 8. They are separate names on the wire, and neither
    ''' stands in for the other.
    ''' </summary>
    CategoryList = 7
    CategoryList2 = 8
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderItemStatusCode")> _
  Public Enum OrderItemStatusCode
    ''' <summary>
    ''' Canceled = 0, so an unset field of this type reads as Canceled.
    ''' </summary>
    Canceled = 0
    ''' <summary>
    ''' InProcess is 1. Numeric order puts InProcess below Shipped 2 and BackOrdered 3, so a test
    ''' like value &gt;= Shipped takes in BackOrdered as well.
    ''' </summary>
    InProcess = 1
    Shipped = 2
    BackOrdered = 3
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/Order")> _
  Public Enum OrderPaymentStatus
    ''' <summary>
    ''' NoPayment is 0 and is the unset value. OrderPaymentStatus1 repeats these numbers, so CType
    ''' between the two keeps Charged 2 as Charged 2.
    ''' </summary>
    NoPayment = 0
    Authorized = 1
    Charged = 2
    ''' <summary>
    ''' PaymentError is 3, the highest value. A numeric test of value &gt; Charged picks it out
    ''' alone.
    ''' </summary>
    PaymentError = 3
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute(TypeName:="OrderPaymentStatus", [Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2")> _
  Public Enum OrderPaymentStatus1
    ''' <summary>
    ''' TypeName keeps the XML name "OrderPaymentStatus". The different namespace lets it sit beside
    ''' the type at 545.
    ''' </summary>
    NoPayment = 0
    ''' <summary>
    ''' The numbers match OrderPaymentStatus one for one. Only the XML namespace differs when the
    ''' value is written.
    ''' </summary>
    Authorized = 1
    Charged = 2
    PaymentError = 3
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2")> _
  Public Enum OrderSearchDateRange
    ''' <summary>
    ''' Today is 0 and AllDates is 8. A field nobody sets therefore asks for the narrowest range,
    ''' Today, rather than AllDates.
    ''' </summary>
    Today = 0
    ThisWeek = 1
    LastWeek = 2
    ''' <summary>
    ''' Last31Days, Last60Days and Last120Days are 3, 4 and 5, so their numbers rise with the length
    ''' of the span.
    ''' </summary>
    Last31Days = 3
    Last60Days = 4
    Last120Days = 5
    YearToDate = 6
    LastYear = 7
    AllDates = 8
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2")> _
  Public Enum OrderSearchMode
    ''' <summary>
    ''' All is 0, so an unset search mode reads All.
    ''' </summary>
    All = 0
    OnHold = 1
    Problem = 2
    UnPaid = 3
    UnShipped = 4
    ''' <summary>
    ''' Completed is 5, the last member. Casting 6 gives a value that cannot be written.
    ''' </summary>
    Completed = 5
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/Order")> _
  Public Enum OrderShippingStatus
    ''' <summary>
    ''' Unknown = 0 is the value of an unset field.
    ''' </summary>
    Unknown = 0
    ''' <summary>
    ''' Unshipped 1, PartiallyShipped 2 and FullyShipped 3 rise in numeric order. A test of value
    ''' &gt;= PartiallyShipped therefore matches both 2 and 3.
    ''' </summary>
    Unshipped = 1
    PartiallyShipped = 2
    FullyShipped = 3
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute(TypeName:="OrderShippingStatus", [Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2")> _
  Public Enum OrderShippingStatus1
    ''' <summary>
    ''' Same XML name as OrderShippingStatus, told apart only by namespace.
    ''' </summary>
    Unknown = 0
    ''' <summary>
    ''' The numbers match OrderShippingStatus, so CType between the two gives the same name, for
    ''' example FullyShipped 3.
    ''' </summary>
    Unshipped = 1
    PartiallyShipped = 2
    FullyShipped = 3
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderStatusCode")> _
  Public Enum OrderStatusCode
    ''' <summary>
    ''' Canceled = 0, so an unset field of this type reads as Canceled, not ShoppingCart.
    ''' </summary>
    Canceled = 0
    ''' <summary>
    ''' ShoppingCart is 1, above Canceled 0. A test of value &gt;= InProcess also takes in
    ''' Completed, ProblemOrder, OnHold and Void, 3 to 6.
    ''' </summary>
    ShoppingCart = 1
    InProcess = 2
    Completed = 3
    ProblemOrder = 4
    OnHold = 5
    ''' <summary>
    ''' Void is 6, the last member. Any number above 6 has no name XmlSerializer can write.
    ''' </summary>
    Void = 6
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Shipping/PackageShippingStatus")> _
  Public Enum PackageShippingStatus
    ''' <summary>
    ''' Unshipped = 0 is the value of an unset field.
    ''' </summary>
    Unshipped = 0
    ''' <summary>
    ''' PartialShipment is 1 and Shipped is 2. Only a field nobody sets reads Unshipped.
    ''' </summary>
    PartialShipment = 1
    Shipped = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderPayment")> _
  Public Enum PaymentMethod
    ''' <summary>
    ''' CreditCard is 0, so a payment method left unset reads CreditCard rather than Other.
    ''' </summary>
    CreditCard = 0
    PayPal = 1
    Check = 2
    Cash = 3
    GiftCertificate = 4
    Other = 5
    Telephone = 6
    Email = 7
    Fax = 8
    ''' <summary>
    ''' PurchaseOrder is 9, the highest value. PaymentMethod1 gives it the same number.
    ''' </summary>
    PurchaseOrder = 9
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute(TypeName:="PaymentMethod", [Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2")> _
  Public Enum PaymentMethod1
    ''' <summary>
    ''' TypeName keeps the XML name "PaymentMethod"; the namespace tells it from PaymentMethod.
    ''' </summary>
    CreditCard = 0
    ''' <summary>
    ''' The numbers match PaymentMethod one for one. For example, PurchaseOrder is 9 in both, so a
    ''' numeric CType keeps the name.
    ''' </summary>
    PayPal = 1
    Check = 2
    Cash = 3
    GiftCertificate = 4
    Other = 5
    Telephone = 6
    Email = 7
    Fax = 8
    PurchaseOrder = 9
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderPayment")> _
  Public Enum PaymentRecordType
    ''' <summary>
    ''' Shares its XML namespace with PaymentMethod and CreditCardType.
    ''' </summary>
    Information = 0
    ''' <summary>
    ''' Information is 0 and is the unset value. Authorization, Charge and Refund follow at 1, 2 and
    ''' 3.
    ''' </summary>
    Authorization = 1
    Charge = 2
    Refund = 3
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Content/PolicyTypes")> _
  Public Enum PolicyTypes
    ''' <summary>
    ''' Privacy is 0, so an unset policy type reads Privacy.
    ''' </summary>
    Privacy = 0
    Returns = 1
    Shipping = 2
    Terms = 3
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductChoiceType")> _
  Public Enum ProductChoiceType
    ''' <summary>
    ''' DropDownList is 0, so an unset choice type reads DropDownList.
    ''' </summary>
    DropDownList = 0
    RadioButtonList = 1
    ''' <summary>
    ''' TextInput is 2, the last member.
    ''' </summary>
    TextInput = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/Product")> _
  Public Enum ProductDropShipMode
    ''' <summary>
    ''' The same members as DropShipMode, for the product instead of the order item.
    ''' </summary>
    ShipFromSite = 0
    ''' <summary>
    ''' The numbers match DropShipMode, so ShipFromManufacturer is 2 in both.
    ''' </summary>
    ShipFromVendor = 1
    ShipFromManufacturer = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/Product")> _
  Public Enum ProductInventoryStatus
    ''' <summary>
    ''' Available is 0, so a product whose status is never set reads Available.
    ''' </summary>
    Available = 0
    NotAvailable = 1
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/ProductPropertyType")> _
  Public Enum ProductPropertyType
    ''' <summary>
    ''' TextField is 0, so an unset property type reads TextField.
    ''' </summary>
    TextField = 0
    MultipleChoiceField = 1
    CurrencyField = 2
    ''' <summary>
    ''' DateField is 3, the last member. A cast from 4 has no name to write.
    ''' </summary>
    DateField = 3
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/Product")> _
  Public Enum ProductStatus
    ''' <summary>
    ''' Active is 0, so a product whose status field is never set reads Active rather than Disabled.
    ''' </summary>
    Active = 0
    Disabled = 1
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Security/RolePermission")> _
  Public Enum RolePermission
    ''' <summary>
    ''' LoginToAdmin is 0, so an unset permission field reads LoginToAdmin.
    ''' </summary>
    LoginToAdmin = 0
    AccessPeopleArea = 1
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Discounting/SaleDiscountType")> _
  Public Enum SaleDiscountType
    ''' <summary>
    ''' The same members as DiscountAmountType; PricingLevel uses it too.
    ''' </summary>
    Percentage = 0
    ''' <summary>
    ''' DollarAmount is 1 here and in DiscountAmountType, so CType between the two keeps the
    ''' meaning.
    ''' </summary>
    DollarAmount = 1
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Discounting/SaleType")> _
  Public Enum SaleType
    ''' <summary>
    ''' AllProducts is 0, so an unset sale type reads AllProducts.
    ''' </summary>
    AllProducts = 0
    Category = 1
    ''' <summary>
    ''' Product is 2, the last member.
    ''' </summary>
    Product = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Shipping/ShippingMethodType")> _
  Public Enum ShippingMethodType
    ''' <summary>
    ''' ShippingMethodType, ShippingMethodType2 and ShippingMethodType21 carry the same member names;
    ''' BVC2004ServiceAccess matches them by name.
    ''' </summary>
    None = 0
    ''' <summary>
    ''' The 53 members run from 0 to 52 with no gaps. A numeric CType to ShippingMethodType2 or
    ''' ShippingMethodType21 gives the same name, for example UPSGround 29 in each.
    ''' </summary>
    ByWeight = 1
    ByPrice = 2
    ByItemCount = 3
    PerItem = 4
    FedExStandardOvernight = 5
    FedExPriorityOvernight = 6
    FedExFirstOvernight = 7
    FedEx2Day = 8
    FedExExpressSaver = 9
    FedExInternationalPriority = 10
    FedExInternationalEconomy = 11
    FedExInternationalFirst = 12
    FedEx1DayFreight = 13
    FedEx2DayFreight = 14
    ''' <summary>
    ''' The member name, spelled as it stands, is the text written to and matched in XML. Renaming
    ''' it changes what is sent and accepted.
    ''' </summary>
    FedEx3DayFrieght = 15
    FedExGround = 16
    FedExGroundHomeDelivery = 17
    FedExInternationalPriorityFreight = 18
    FedExInternationalEconomyFreight = 19
    UPSStandard = 20
    UPSNextDayAir = 21
    UPSExpressCanada = 22
    UPSSecondDayAir = 23
    UPSExpeditedCanada = 24
    UPSWorldwideExpress = 25
    UPSExpressEurope = 26
    UPSExpressMexico = 27
    UPSWorldwideExpedited = 28
    UPSGround = 29
    UPS3DaySelect = 30
    UPSNextDayAirSaver = 31
    UPSExpressSaverCanada = 32
    UPSNextDayAirEarlyAM = 33
    UPSWorldwideExpressPlus = 34
    UPSExpressPlus = 35
    UPSSecondDayAirAM = 36
    UPSExpressSaverUS = 37
    UPSExpressSaverEurope = 38
    USPostalServiceParcel = 39
    USPostalServicePriority = 40
    USPostalServiceExpress = 41
    USPostalServiceBoundPrintedMaterial = 42
    USPostalServiceLibrary = 43
    USPostalServiceMedia = 44
    USPostalServiceInternational = 45
    USPostalServiceFirstClass = 46
    USPostalServiceGlobalExpress = 47
    USPostalServiceGlobalExpressGuaranteed = 48
    USPostalServiceGlobalPriorityMail = 49
    DHL = 50
    CanadaPost = 51
    ''' <summary>
    ''' NoMethodsAvailable is 52, an ordinary member. It is written by name like the rest, and
    ''' nothing above 52 is defined.
    ''' </summary>
    NoMethodsAvailable = 52
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Shipping/Package")> _
  Public Enum ShippingMethodType2
    ''' <summary>
    ''' None is 0 and is the unset value. Every number here matches ShippingMethodType, so
    ''' UPSNextDayAir is 21 in both.
    ''' </summary>
    None = 0
    ByWeight = 1
    ByPrice = 2
    ByItemCount = 3
    PerItem = 4
    FedExStandardOvernight = 5
    FedExPriorityOvernight = 6
    FedExFirstOvernight = 7
    FedEx2Day = 8
    FedExExpressSaver = 9
    FedExInternationalPriority = 10
    FedExInternationalEconomy = 11
    FedExInternationalFirst = 12
    FedEx1DayFreight = 13
    FedEx2DayFreight = 14
    FedEx3DayFrieght = 15
    FedExGround = 16
    FedExGroundHomeDelivery = 17
    FedExInternationalPriorityFreight = 18
    FedExInternationalEconomyFreight = 19
    UPSStandard = 20
    UPSNextDayAir = 21
    UPSExpressCanada = 22
    UPSSecondDayAir = 23
    UPSExpeditedCanada = 24
    UPSWorldwideExpress = 25
    UPSExpressEurope = 26
    UPSExpressMexico = 27
    UPSWorldwideExpedited = 28
    UPSGround = 29
    UPS3DaySelect = 30
    UPSNextDayAirSaver = 31
    UPSExpressSaverCanada = 32
    UPSNextDayAirEarlyAM = 33
    UPSWorldwideExpressPlus = 34
    UPSExpressPlus = 35
    UPSSecondDayAirAM = 36
    UPSExpressSaverUS = 37
    UPSExpressSaverEurope = 38
    USPostalServiceParcel = 39
    USPostalServicePriority = 40
    USPostalServiceExpress = 41
    USPostalServiceBoundPrintedMaterial = 42
    USPostalServiceLibrary = 43
    USPostalServiceMedia = 44
    USPostalServiceInternational = 45
    USPostalServiceFirstClass = 46
    USPostalServiceGlobalExpress = 47
    USPostalServiceGlobalExpressGuaranteed = 48
    USPostalServiceGlobalPriorityMail = 49
    DHL = 50
    CanadaPost = 51
    ''' <summary>
    ''' NoMethodsAvailable is 52 here as in the other two shipping enums.
    ''' </summary>
    NoMethodsAvailable = 52
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute(TypeName:="ShippingMethodType2", [Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Shipping/AvailableShippingMethod")> _
  Public Enum ShippingMethodType21
    ''' <summary>
    ''' TypeName keeps the XML name "ShippingMethodType2"; the namespace tells it from ShippingMethodType2.
    ''' </summary>
    None = 0
    ''' <summary>
    ''' Each number here matches ShippingMethodType2. For example, CanadaPost is 51 in both, so a
    ''' numeric CType keeps the name.
    ''' </summary>
    ByWeight = 1
    ByPrice = 2
    ByItemCount = 3
    PerItem = 4
    FedExStandardOvernight = 5
    FedExPriorityOvernight = 6
    FedExFirstOvernight = 7
    FedEx2Day = 8
    FedExExpressSaver = 9
    FedExInternationalPriority = 10
    FedExInternationalEconomy = 11
    FedExInternationalFirst = 12
    FedEx1DayFreight = 13
    FedEx2DayFreight = 14
    FedEx3DayFrieght = 15
    FedExGround = 16
    FedExGroundHomeDelivery = 17
    FedExInternationalPriorityFreight = 18
    FedExInternationalEconomyFreight = 19
    UPSStandard = 20
    UPSNextDayAir = 21
    UPSExpressCanada = 22
    UPSSecondDayAir = 23
    UPSExpeditedCanada = 24
    UPSWorldwideExpress = 25
    UPSExpressEurope = 26
    UPSExpressMexico = 27
    UPSWorldwideExpedited = 28
    UPSGround = 29
    UPS3DaySelect = 30
    UPSNextDayAirSaver = 31
    UPSExpressSaverCanada = 32
    UPSNextDayAirEarlyAM = 33
    UPSWorldwideExpressPlus = 34
    UPSExpressPlus = 35
    UPSSecondDayAirAM = 36
    UPSExpressSaverUS = 37
    UPSExpressSaverEurope = 38
    USPostalServiceParcel = 39
    USPostalServicePriority = 40
    USPostalServiceExpress = 41
    USPostalServiceBoundPrintedMaterial = 42
    USPostalServiceLibrary = 43
    USPostalServiceMedia = 44
    USPostalServiceInternational = 45
    USPostalServiceFirstClass = 46
    USPostalServiceGlobalExpress = 47
    USPostalServiceGlobalExpressGuaranteed = 48
    USPostalServiceGlobalPriorityMail = 49
    DHL = 50
    CanadaPost = 51
    ''' <summary>
    ''' NoMethodsAvailable is 52, the last member. Casting 53 gives a value XmlSerializer cannot
    ''' write.
    ''' </summary>
    NoMethodsAvailable = 52
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/Product")> _
  Public Enum VariantDisplayMode
    ''' <summary>
    ''' DropDownLists is 0, so an unset variant display mode reads DropDownLists.
    ''' </summary>
    DropDownLists = 0
    ''' <summary>
    ''' RadioButtonLists is 1, the only other member.
    ''' </summary>
    RadioButtonLists = 1
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderItem")> _
  Public Class OrderItemExtraInformation
    ''' <summary>
    ''' The adapter reads nothing of it: elements the store sends inside it are skipped when the
    ''' order item is read.
    ''' </summary>
  End Class

End Namespace
