Option Strict On
Option Explicit On



''' <summary>
''' Any Sub whose parameters are an Object and a
''' Membership_UserQuestion_FindByBvinCompletedEventArgs can be wrapped with AddressOf as this type
''' and attached to an event declared with it. GeneratedCodeAttribute only records the producing
''' tool's name as metadata and changes nothing at run time.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserQuestion_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserQuestion_FindByBvinCompletedEventArgs)

''' <summary>
''' Because sender is typed as Object and Option Strict On forbids late binding, a handler of this
''' type must convert sender explicitly with DirectCast or TryCast before calling anything on it.
''' TryCast yields Nothing instead of throwing when the type is wrong.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserQuestion_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserQuestion_InsertCompletedEventArgs)

''' <summary>
''' Delegate types are distinct even when their signatures line up, so a
''' Membership_UserQuestion_InsertCompletedEventHandler value cannot be stored in a variable of this
''' type. Reusing one method for both events means wrapping it twice with AddressOf, and that
''' compiles only if the method's second parameter accepts both args types.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserQuestion_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserQuestion_UpdateCompletedEventArgs)

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
Public Enum OfferUseTypes
    
    '''<remarks/>
    Unlimited = 0
    
    '''<remarks/>
    PerCustomer = 1
    
    '''<remarks/>
    PerStore = 2
End Enum

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
Public Enum OrderNoteType
    
    '''<remarks/>
    None = 0
    
    '''<remarks/>
    System = 1
    
    '''<remarks/>
    [Private] = 2
    
    '''<remarks/>
    [Public] = 3
End Enum


'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
Public Enum OrderPaymentStatus
    
    '''<remarks/>
    Unknown = 0
    
    '''<remarks/>
    Unpaid = 1
    
    '''<remarks/>
    PartiallyPaid = 2
    
    '''<remarks/>
    Paid = 3
    
    '''<remarks/>
    Overpaid = 4
End Enum

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378")>  _
Public Enum OrderShippingStatus
    
    '''<remarks/>
    Unknown = 0
    
    '''<remarks/>
    Unshipped = 1
    
    '''<remarks/>
    PartiallyShipped = 2
    
    '''<remarks/>
    FullyShipped = 3
    
    '''<remarks/>
    NonShipping = 4
End Enum

''' <summary>
''' Delegates are multicast. Attaching several handlers combines them into one immutable invocation
''' list that runs in attachment order, and an exception thrown by one handler stops the handlers
''' after it for that raise.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_EventLog_DeleteAllCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_EventLog_DeleteAllCompletedEventArgs)

''' <summary>
''' Invoking a variable of this type that holds Nothing throws NullReferenceException. RaiseEvent on
''' an event with no handlers attached does nothing, which is why raisers that call the delegate
''' directly check for Nothing first.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_EventLog_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_EventLog_DeleteCompletedEventArgs)

''' <summary>
''' A Sub cannot return anything, so whatever the event reports about the finished call, whether a
''' result or a failure, reaches the handler only through the
''' Metrics_EventLog_FindAllCompletedEventArgs instance in e.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_EventLog_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_EventLog_FindAllCompletedEventArgs)

''' <summary>
''' Nothing in this declaration chooses a thread. A handler runs on whichever thread raises the
''' event, so handler code that touches user-interface controls cannot assume it is on the UI
''' thread.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_EventLog_FindByCriteriaCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_EventLog_FindByCriteriaCompletedEventArgs)

''' <summary>
''' ByVal protects only the references. Reassigning sender or e inside a handler is invisible to the
''' raiser and to later handlers, but when the args type is a class, changes made through e to that
''' object are seen by every handler that runs afterwards.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_EventLog_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_EventLog_InsertCompletedEventArgs)

''' <summary>
''' RemoveHandler succeeds only with a delegate that points at the same method on the same instance
''' that was added. An inline lambda written again at removal time is a new delegate and removes
''' nothing, so keep the instance in a field if it must be detached later.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_EventLog_LogEventCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_EventLog_LogEventCompletedEventArgs)

''' <summary>
''' The Metrics_SearchQuery group starts here. As in the event-log group above, each operation has
''' its own handler and args pair, so moving a caller to another operation means changing both types
''' together.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_SearchQuery_DeleteAllCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_SearchQuery_DeleteAllCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_SearchQuery_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_SearchQuery_DeleteCompletedEventArgs)

''' <summary>
''' An attached handler keeps its target object reachable for as long as the event source holding
''' the delegate lives. A short-lived listener on a long-lived source should therefore detach with
''' RemoveHandler when it is done, or it will not be collected.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_SearchQuery_DeleteSearchesOlderThanCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_SearchQuery_DeleteSearchesOlderThanCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_SearchQuery_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_SearchQuery_FindAllCompletedEventArgs)

''' <summary>
''' A method can also be bound declaratively with a WithEvents field and a Handles clause. The
''' method must then accept these parameters, except that Visual Basic also lets a handler omit both
''' parameters entirely when it uses neither.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_SearchQuery_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_SearchQuery_FindByBvinCompletedEventArgs)

''' <summary>
''' To call each handler separately, for example to log one failure and still run the rest, a raiser
''' can walk GetInvocationList and invoke each entry inside its own Try block. A single Invoke stops
''' at the first exception.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_SearchQuery_FindByQueryPhaseCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_SearchQuery_FindByQueryPhaseCompletedEventArgs)

''' <summary>
''' The parameter names sender and e do not matter for matching. A handler may name its parameters
''' differently, because compatibility depends on the parameter types and on ByVal or ByRef, not on
''' names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_SearchQuery_FindByShopperIDCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_SearchQuery_FindByShopperIDCompletedEventArgs)

''' <summary>
''' Being Public and declared outside any class or namespace block, this type sits in the project's
''' root namespace and is visible to any assembly that references this one. Renaming it breaks those
''' callers at compile time.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_SearchQuery_FindQueryCountReportCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_SearchQuery_FindQueryCountReportCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Metrics_SearchQuery_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Metrics_SearchQuery_InsertCompletedEventArgs)

''' <summary>
''' The Orders_LineItemInput handlers begin here. They share operation names such as Clone, Insert
''' and Update with the Orders_LineItem group further down, but none of them shares an args type
''' with it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItemInput_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItemInput_CloneCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItemInput_FindByLineItemIdCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItemInput_FindByLineItemIdCompletedEventArgs)

''' <summary>
''' Combining handlers never alters an existing delegate of this type; it produces a new one. A copy
''' taken into a local before raising keeps the handler list it had at that moment, even if another
''' thread detaches a handler in the meantime.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItemInput_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItemInput_InsertCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItemInput_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItemInput_UpdateCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_CloneCompletedEventArgs)

''' <summary>
''' This and the five Orders_LineItem handlers after it repeat, name for name, the six
''' custom-property handlers declared later for Orders_OrderPayment and Orders_Order. The shared
''' names do not make their args types interchangeable.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_CustomPropertiesFromXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_CustomPropertiesFromXmlCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_CustomPropertiesToXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_CustomPropertiesToXmlCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_CustomPropertyExistsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_CustomPropertyExistsCompletedEventArgs)

''' <summary>
''' BeginInvoke on a delegate of this type starts the handler asynchronously. It must be paired with
''' EndInvoke on the same delegate, which returns nothing here but rethrows any exception the
''' handler raised.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_CustomPropertyGetCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_CustomPropertyGetCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_CustomPropertyRemoveCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_CustomPropertyRemoveCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_CustomPropertySetCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_CustomPropertySetCompletedEventArgs)

''' <summary>
''' The delegate adds no token or identifier parameter of its own, so a handler that needs to know
''' which request finished can learn it only from e or from sender.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_DeleteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_FindByBvinCompletedEventArgs)

''' <summary>
''' When one handler method serves several events of this type raised by different objects, sender
''' is what tells the calls apart. Compare it against the known instances with Is, because Option
''' Strict On rejects = on Object operands.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_FindByOrderIdCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_FindByOrderIdCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_InsertCompletedEventArgs)

''' <summary>
''' An exception thrown by a handler of this type propagates to whoever raised the event, and
''' nothing in the delegate catches it. A handler that must not disturb the raiser has to catch its
''' own exceptions.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_ReplacementTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_ReplacementTagsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_LineItem_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_LineItem_UpdateCompletedEventArgs)

''' <summary>
''' The Orders_OrderCoupon group starts here and has nine handler types. Each one is paired with an
''' args type of the same stem.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderCoupon_DeleteByCouponCodeCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderCoupon_DeleteByCouponCodeCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderCoupon_DeleteByOrderBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderCoupon_DeleteByOrderBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderCoupon_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderCoupon_DeleteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderCoupon_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderCoupon_FindByBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderCoupon_FindByOrderBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderCoupon_FindByOrderBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderCoupon_GetUseTimesByUserIdCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderCoupon_GetUseTimesByUserIdCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderCoupon_GetUseTimesForStoreCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderCoupon_GetUseTimesForStoreCompletedEventArgs)

''' <summary>
''' An event declared with this type can be raised only from inside the class that declares it.
''' Outside code can attach and detach handlers but cannot invoke the event directly.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderCoupon_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderCoupon_InsertCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderCoupon_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderCoupon_UpdateCompletedEventArgs)

''' <summary>
''' A Shared method also works as a handler of this type. Its delegate has no target instance, so it
''' keeps no object alive, unlike a handler bound to an instance method.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderNote_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderNote_DeleteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderNote_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderNote_FindByBvinCompletedEventArgs)

''' <summary>
''' Two delegates of this type are equal when they point at the same method on the same target, and
''' that is the test removal uses. If the same handler was added twice, one removal takes out only
''' the last copy.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderNote_FindByOrderIDCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderNote_FindByOrderIDCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderNote_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderNote_InsertCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderNote_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderNote_UpdateCompletedEventArgs)

''' <summary>
''' The four Orders_OrderNumberGenerator handler types start here. SaveSeed and SaveSeed_WithValue
''' get separate delegates and args types, so code handling both must attach two handlers, or one
''' method whose second parameter accepts both args types.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderNumberGenerator_GenerateNewOrderNumberCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderNumberGenerator_GenerateNewOrderNumberCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderNumberGenerator_LoadSeedCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderNumberGenerator_LoadSeedCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderNumberGenerator_SaveSeedCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderNumberGenerator_SaveSeedCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderNumberGenerator_SaveSeed_WithValueCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderNumberGenerator_SaveSeed_WithValueCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_CustomPropertiesFromXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_CustomPropertiesFromXmlCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_CustomPropertiesToXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_CustomPropertiesToXmlCompletedEventArgs)

''' <summary>
''' DynamicInvoke takes its arguments as an Object array and checks their types only at run time, so
''' a wrong args type fails with an exception there. Invoke keeps the check at compile time.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_CustomPropertyExistsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_CustomPropertyExistsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_CustomPropertyGetCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_CustomPropertyGetCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_CustomPropertyRemoveCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_CustomPropertyRemoveCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_CustomPropertySetCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_CustomPropertySetCompletedEventArgs)

''' <summary>
''' A Custom Event declared with this type may store its handlers however it likes in its AddHandler
''' and RemoveHandler blocks, but its RaiseEvent block must take exactly this parameter list.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_DeleteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_FindByBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_FindByOrderIDCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_FindByOrderIDCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_FindByThirdPartyTransactionIdCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_FindByThirdPartyTransactionIdCompletedEventArgs)

''' <summary>
''' Nothing can be passed for sender, since it is an Object parameter. A handler that uses sender
''' without checking for Nothing then throws NullReferenceException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_FindMethodCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_FindMethodCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_InsertCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderPayment_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderPayment_UpdateCompletedEventArgs)

''' <summary>
''' The eight Orders_OrderStatusCode handler types start here. MoveUp, MoveDown and UpdateSortOrder
''' each have their own args type, so code that reacts to all three reorder operations needs three
''' attachments.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderStatusCode_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderStatusCode_DeleteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderStatusCode_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderStatusCode_FindAllCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderStatusCode_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderStatusCode_FindByBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderStatusCode_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderStatusCode_InsertCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderStatusCode_MoveDownCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderStatusCode_MoveDownCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderStatusCode_MoveUpCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderStatusCode_MoveUpCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderStatusCode_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderStatusCode_UpdateCompletedEventArgs)

''' <summary>
''' Sub lambdas can be attached as handlers of this type. Any local variable a lambda captures lives
''' as long as the delegate does, and the lambda reads the variable's value when it runs, not its
''' value at attachment time.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_OrderStatusCode_UpdateSortOrderCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_OrderStatusCode_UpdateSortOrderCompletedEventArgs)

''' <summary>
''' The Orders_Order group starts here and runs to the end of the file. It has the most handler
''' types of any group, each paired with its own args type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_AddCouponCodeCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_AddCouponCodeCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_AddItemCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_AddItemCompletedEventArgs)

''' <summary>
''' AddItem and AddItem_ByBvin have separate handler types. A handler written against
''' Orders_Order_AddItemCompletedEventArgs cannot be attached here, even when both events come from
''' the same object.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_AddItem_ByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_AddItem_ByBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_AddNoteCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_AddNoteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_AddPackageCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_AddPackageCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_AddPackagesCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_AddPackagesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_AddPaymentCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_AddPaymentCompletedEventArgs)

''' <summary>
''' An event of this type can have a Handles-clause method and AddHandler-attached methods at the
''' same time. They all land in one invocation list, and the Handles method is attached when the
''' WithEvents field is assigned.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_ApplyShippingRateCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_ApplyShippingRateCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_AssociatedProductForItemCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_AssociatedProductForItemCompletedEventArgs)

''' <summary>
''' Assigning a new object to a WithEvents field detaches Handles methods from the old object's
''' event of this type and attaches them to the new one. Setting the field to Nothing only detaches
''' them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_CleanupCartsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_CleanupCartsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_ClearSuggestedPackagesCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_ClearSuggestedPackagesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_CopyItemsToCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_CopyItemsToCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_CouponCodeExistsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_CouponCodeExistsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_CustomPropertiesFromXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_CustomPropertiesFromXmlCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_CustomPropertiesToXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_CustomPropertiesToXmlCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_CustomPropertyExistsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_CustomPropertyExistsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_CustomPropertyGetCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_CustomPropertyGetCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_CustomPropertyRemoveCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_CustomPropertyRemoveCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_CustomPropertySetCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_CustomPropertySetCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_DeleteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_DeleteWithInventoryReturnCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_DeleteWithInventoryReturnCompletedEventArgs)

''' <summary>
''' A delegate of this type can be passed where System.Delegate or MulticastDelegate is expected.
''' Getting it back under Option Strict On requires DirectCast to this exact type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_EvaluatePaymentStatusCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_EvaluatePaymentStatusCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_EvaluateShippingStatusCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_EvaluateShippingStatusCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindAvailableShippingRatesCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindAvailableShippingRatesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindByBvinCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindByCouponCodeCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindByCouponCodeCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindByCriteriaCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindByCriteriaCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindByCriteria_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindByCriteria_WithPagingCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindByRangeCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindByRangeCompletedEventArgs)

''' <summary>
''' Handler methods may be Private. Visibility only has to allow the AddressOf or Handles reference
''' where it is written, and the event still calls the method through the delegate.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindByUserCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindByUserCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindMaxOrderNumberCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindMaxOrderNumberCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindPackagesCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindPackagesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindShippedPackagesCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindShippedPackagesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindSuggestedPackagesCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindSuggestedPackagesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FindUserTotalsCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FindUserTotalsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_FullOrderStatusDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_FullOrderStatusDescriptionCompletedEventArgs)

''' <summary>
''' RaiseEvent calls the handlers of this type synchronously on the raising thread, so the raiser
''' does not continue until every attached handler has returned.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_GetGiftCertificatesCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_GetGiftCertificatesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_GetLineItemCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_GetLineItemCompletedEventArgs)

''' <summary>
''' Like the other delegates in this file, this one has no Optional or ParamArray parameters, so
''' every Invoke must supply both the sender and the args value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Orders_Order_GetRowCountCompletedEventHandler(ByVal sender As Object, ByVal e As Orders_Order_GetRowCountCompletedEventArgs)
