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
    FlatRateCommission = 1
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/CategoryDisplayType")> _
  Public Enum CategoryDisplayType
    Grid = 0
    List = 1
    DetailList = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/CategorySortOrder")> _
  Public Enum CategorySortOrder
    ProductName = 0
    ProductPrice = 1
    DefaultSortOrder = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Catalog/CategorySourceType")> _
  Public Enum CategorySourceType
    Manual = 0
    PriceRange = 1
    ByManufacturer = 2
    ByVendor = 3
    ByType = 4
    ByLatestProducts = 5
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderPayment")> _
  Public Enum CreditCardType
    ''' <summary>
    ''' Shares its XML namespace with PaymentMethod.
    ''' </summary>
    None = 0
    Visa = 1
    MasterCard = 2
    Discover = 3
    Amex = 4
    DinersClub = 5
    JCB = 6
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Discounting/DiscountAmountType")> _
  Public Enum DiscountAmountType
    Percentage = 0
    DollarAmount = 1
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Discounting/DiscountType")> _
  Public Enum DiscountType
    Order = 0
    Product = 1
    ShippingMethod = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderItem")> _
  Public Enum DropShipMode
    ShipFromSite = 0
    ShipFromVendor = 1
    ShipFromManufacturer = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Content/HomepageBlockType")> _
  Public Enum HomepageBlockType
    CustomHTML = 0
    SingleProduct = 1
    SingleCategory = 2
    ProductGrid = 3
    CategoryGrid = 4
    MailingListSignup = 5
    SearchBox = 6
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
    InProcess = 1
    Shipped = 2
    BackOrdered = 3
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/Order")> _
  Public Enum OrderPaymentStatus
    NoPayment = 0
    Authorized = 1
    Charged = 2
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
    Authorized = 1
    Charged = 2
    PaymentError = 3
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2")> _
  Public Enum OrderSearchDateRange
    Today = 0
    ThisWeek = 1
    LastWeek = 2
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
    All = 0
    OnHold = 1
    Problem = 2
    UnPaid = 3
    UnShipped = 4
    Completed = 5
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/Order")> _
  Public Enum OrderShippingStatus
    ''' <summary>
    ''' Unknown = 0 is the value of an unset field.
    ''' </summary>
    Unknown = 0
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
    ShoppingCart = 1
    InProcess = 2
    Completed = 3
    ProblemOrder = 4
    OnHold = 5
    Void = 6
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Shipping/PackageShippingStatus")> _
  Public Enum PackageShippingStatus
    ''' <summary>
    ''' Unshipped = 0 is the value of an unset field.
    ''' </summary>
    Unshipped = 0
    PartialShipment = 1
    Shipped = 2
  End Enum

  '''<remarks/>
  <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/bvc2004/schemas/2004/05/17/Orders/OrderPayment")> _
  Public Enum PaymentMethod
    CreditCard = 0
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

End Namespace
