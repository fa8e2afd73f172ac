Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Every delegate in this file has the usual .NET event shape: a sender typed as Object and an
''' argument type that exists for that one operation only. Because the second parameter type is
''' different for each operation, a handler should declare e with exactly the type named in its
''' delegate. That keeps the operation-specific members reachable without casts. It also stops
''' one handler being wired to the wrong operation's completion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_InsertCompletedEventArgs)

''' <summary>
''' A method can be bound to this type with AddressOf only if its second parameter accepts
''' Contacts_Address_IsEmptyCompletedEventArgs. Insert sorts ahead of IsEmpty because, at the second
''' character, 'n' (110) comes before 's' (115).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_IsEmptyCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_IsEmptyCompletedEventArgs)

''' <summary>
''' IsEmpty and IsEqualTo share "IsE", and the fourth characters 'm' (109) and 'q' (113) put IsEmpty
''' first. The two types differ only in e, yet VB treats them as unrelated delegate types. An
''' instance of one cannot be stored in a variable of the other without wrapping it in a new
''' delegate.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_IsEqualToCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_IsEqualToCompletedEventArgs)

''' <summary>
''' IsValid follows IsEqualTo because, at the third character, 'V' (86) comes after 'E' (69).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_IsValidCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_IsValidCompletedEventArgs)

''' <summary>
''' As a Delegate Sub, this type returns nothing to whatever invokes it. A handler can hand
''' information back only through members of e or through state it owns itself.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_ReadAddressesFromXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_ReadAddressesFromXmlCompletedEventArgs)

''' <summary>
''' ToHtmlString precedes ToXmlString because 'H' (72) comes before 'X' (88) at the third character.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_ToHtmlStringCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_ToHtmlStringCompletedEventArgs)

''' <summary>
''' When several handlers are attached to one instance of this type, they run in the order they were
''' added. An exception thrown by one handler stops the handlers after it from running.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_ToXmlStringCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_ToXmlStringCompletedEventArgs)

''' <summary>
''' Under VB relaxed delegate conversion, a Sub with no parameters can also be bound here with
''' AddressOf. That suits a handler that needs neither sender nor e.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_UpdateCompletedEventArgs)

''' <summary>
''' The plain name sorts before the String variant. After "ToXml", this name continues with 'C' (67)
''' from "Completed", while the other continues with 'S' (83) from "String".
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_WriteAddressListToXmlCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_WriteAddressListToXmlCompletedEventArgs)

''' <summary>
''' Option Strict Off at the top of this file governs this file only. A handler written in another
''' file is checked under that file's own setting, so using sender there may need DirectCast or
''' TryCast.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Address_WriteAddressListToXmlStringCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Address_WriteAddressListToXmlStringCompletedEventArgs)

''' <summary>
''' AffiliateQuestion and AffiliateReferral sort before Affiliate_ because letters come before
''' the underscore in ordinal order. They are separate entities with their own argument types,
''' despite the shared prefix.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_AffiliateQuestion_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_AffiliateQuestion_DeleteCompletedEventArgs)

''' <summary>
''' Because sender is typed Object, the delegate places no restriction on what object arrives there.
''' A handler that needs the raising object must cast it before use.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_AffiliateQuestion_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_AffiliateQuestion_FindAllCompletedEventArgs)

''' <summary>
''' FindAll sorts before FindByBvin because, after "Find", 'A' (65) comes before 'B' (66).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_AffiliateQuestion_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_AffiliateQuestion_FindByBvinCompletedEventArgs)

''' <summary>
''' No Namespace block wraps these declarations, so each delegate sits in the project's root
''' namespace and its name must be unique there. A duplicate name stops compilation.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_AffiliateQuestion_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_AffiliateQuestion_InsertCompletedEventArgs)

''' <summary>
''' Each delegate is Public, so its name is visible outside the assembly. Renaming it means updating
''' every event, field, parameter and AddHandler call typed with it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_AffiliateQuestion_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_AffiliateQuestion_UpdateCompletedEventArgs)

''' <summary>
''' AffiliateQuestion precedes AffiliateReferral because 'Q' (81) comes before 'R' (82).
''' FindByCriteria and Insert are the only delegates declared under the AffiliateReferral prefix.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_AffiliateReferral_FindByCriteriaCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_AffiliateReferral_FindByCriteriaCompletedEventArgs)

''' <summary>
''' Insert is also declared for AffiliateQuestion and Affiliate, each with its own e type. One
''' handler can serve all three only if it omits both parameters or declares e As Object, which
''' relaxed delegate conversion accepts.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_AffiliateReferral_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_AffiliateReferral_InsertCompletedEventArgs)

''' <summary>
''' AddUser opens the Affiliate_ group. It and RemoveUser are separate completions with separate
''' argument types.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_AddUserCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_AddUserCompletedEventArgs)

''' <summary>
''' A handler registered through this type receives only Affiliate Delete completions. The
''' Manufacturer and Vendor Delete delegates further down take their own e types.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_DeleteCompletedEventArgs)

''' <summary>
''' FindAll precedes FindAllWithFilter because, after "FindAll", 'C' (67) from "Completed" comes
''' before 'W' (87).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_FindAllCompletedEventArgs)

''' <summary>
''' The GeneratedCodeAttribute on each declaration marks it for tools. Code analysis tools commonly
''' skip members that carry it, so their rules are not applied here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_FindAllWithFilterCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_FindAllWithFilterCompletedEventArgs)

''' <summary>
''' FindAllWithFilter and FindAllWithFilter_WithPaging are distinct operations with distinct
''' argument types. The inner underscore is part of the identifier and must be kept in any
''' reference to it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_FindAllWithFilter_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_FindAllWithFilter_WithPagingCompletedEventArgs)

''' <summary>
''' The FindAll entries sort ahead of FindAssociatedUsers because, after "FindA", 'l' (108) comes
''' before 's' (115).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_FindAssociatedUsersCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_FindAssociatedUsersCompletedEventArgs)

''' <summary>
''' Bvin is the lookup key in many FindByBvin names across this file. Each entity's FindByBvin has
''' its own delegate, so a handler typed for one entity does not match another.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_FindByBvinCompletedEventArgs)

''' <summary>
''' FindByReferralId is declared only under Affiliate; Manufacturer and Vendor have no such
''' delegate. It sits between FindByBvin and FindByUserId because 'B' (66) &lt; 'R' (82) &lt; 'U'
''' (85).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_FindByReferralIdCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_FindByReferralIdCompletedEventArgs)

''' <summary>
''' FindByUserId also appears for Manufacturer and Vendor, each with a distinct argument type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_FindByUserIdCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_FindByUserIdCompletedEventArgs)

''' <summary>
''' FindNotAssociatedUsers does not sit beside FindAssociatedUsers. After "Find", 'N' (78) sorts
''' after 'A' (65) and 'B' (66), so the FindBy entries fall between the two.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_FindNotAssociatedUsersCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_FindNotAssociatedUsersCompletedEventArgs)

''' <summary>
''' GetRowCount is declared separately for Affiliate, Manufacturer and Vendor. A handler for one
''' entity's count cannot be reused for another, because e differs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_GetRowCountCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_GetRowCountCompletedEventArgs)

''' <summary>
''' Insert follows GetRowCount because 'I' (73) comes after 'G' (71).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_InsertCompletedEventArgs)

''' <summary>
''' RemoveUser pairs by name with AddUser. Code that waits for both completions needs a handler for
''' each type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_RemoveUserCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_RemoveUserCompletedEventArgs)

''' <summary>
''' Update is the last Affiliate entry. Affiliate declares no ReplacementTags delegate, whereas
''' Manufacturer and Vendor do.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Affiliate_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Affiliate_UpdateCompletedEventArgs)

''' <summary>
''' ContactUsQuestion follows Affiliate because 'C' (67) comes after 'A' (65). Its operation names
''' match those declared for AffiliateQuestion and PriceGroup: Delete, FindAll, FindByBvin, Insert
''' and Update.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_ContactUsQuestion_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_ContactUsQuestion_DeleteCompletedEventArgs)

''' <summary>
''' A handler whose e is typed for AffiliateQuestion_FindAll cannot be bound here. Only a
''' parameterless Sub, or one with e As Object, fits both delegates.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_ContactUsQuestion_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_ContactUsQuestion_FindAllCompletedEventArgs)

''' <summary>
''' Even where two delegate types have matching shapes, VB does not convert one to the other. A
''' variable of this type accepts only this type or a new delegate built from a method.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_ContactUsQuestion_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_ContactUsQuestion_FindByBvinCompletedEventArgs)

''' <summary>
''' Because e is passed ByVal, reassigning e inside a handler changes only that handler's local
''' reference. Later handlers in the invocation list still receive the original object.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_ContactUsQuestion_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_ContactUsQuestion_InsertCompletedEventArgs)

''' <summary>
''' Update follows Insert because 'U' (85) comes after 'I' (73).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_ContactUsQuestion_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_ContactUsQuestion_UpdateCompletedEventArgs)

''' <summary>
''' DropShipNotification follows ContactUsQuestion because 'D' comes after 'C'. This entity declares
''' Delete, FindByBvin, Insert and Update, but no FindAll.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_DropShipNotification_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_DropShipNotification_DeleteCompletedEventArgs)

''' <summary>
''' FindByBvin follows Delete because 'F' (70) comes after 'D' (68).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_DropShipNotification_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_DropShipNotification_FindByBvinCompletedEventArgs)

''' <summary>
''' Insert takes its own e type, distinct from the Insert delegates of the other entities.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_DropShipNotification_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_DropShipNotification_InsertCompletedEventArgs)

''' <summary>
''' Update closes the DropShipNotification group; MailingListMember follows because 'M' comes after
''' 'D'.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_DropShipNotification_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_DropShipNotification_UpdateCompletedEventArgs)

''' <summary>
''' DeleteByEmail and Delete are separate operations, each with its own completion type. A
''' handler attached for one is never called when the other finishes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingListMember_DeleteByEmailCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingListMember_DeleteByEmailCompletedEventArgs)

''' <summary>
''' Delete follows DeleteByEmail because, after "Delete", 'B' (66) comes before 'C' (67) from
''' "Completed".
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingListMember_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingListMember_DeleteCompletedEventArgs)

''' <summary>
''' FindByBvin precedes FindByListId because 'B' (66) comes before 'L' (76).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingListMember_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingListMember_FindByBvinCompletedEventArgs)

''' <summary>
''' FindByListId is declared only under MailingListMember among the entities in this file.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingListMember_FindByListIdCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingListMember_FindByListIdCompletedEventArgs)

''' <summary>
''' Insert sits between FindByListId and ReplacementTags, ordered by 'F' &lt; 'I' &lt; 'R'.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingListMember_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingListMember_InsertCompletedEventArgs)

''' <summary>
''' ReplacementTags appears for MailingListMember, Manufacturer and Vendor. Each has its own
''' argument type, so there is no single handler signature that fits all three.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingListMember_ReplacementTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingListMember_ReplacementTagsCompletedEventArgs)

''' <summary>
''' Update follows ReplacementTags ('R' before 'U') and is the last MailingListMember entry before
''' the MailingList_ group.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingListMember_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingListMember_UpdateCompletedEventArgs)

''' <summary>
''' MailingListMember_ entries sort ahead of MailingList_ entries because letters precede the
''' underscore. Keep that in mind when inserting a new mailing list operation.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingList_AddMembersCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingList_AddMembersCompletedEventArgs)

''' <summary>
''' CheckMembership follows AddMembers because 'C' (67) comes after 'A' (65).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingList_CheckMembershipCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingList_CheckMembershipCompletedEventArgs)

''' <summary>
''' This Delete delegate is separate from the MailingListMember Delete and DeleteByEmail delegates
''' above, and its e type differs from both.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingList_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingList_DeleteCompletedEventArgs)

''' <summary>
''' ExportToCommaDelimited and ImportFromCommaDelimited are separate completions. Code that
''' chains an import after an export must handle two different event argument types.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingList_ExportToCommaDelimitedCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingList_ExportToCommaDelimitedCompletedEventArgs)

''' <summary>
''' FindAll follows ExportToCommaDelimited ('E' before 'F'). It precedes FindAllPublic because 'C'
''' (67) from "Completed" comes before 'P' (80).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingList_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingList_FindAllCompletedEventArgs)

''' <summary>
''' FindAllPublic is declared only for MailingList. It is a separate completion from FindAll, so a
''' handler attached to one is not called for the other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingList_FindAllPublicCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingList_FindAllPublicCompletedEventArgs)

''' <summary>
''' FindByBvin follows FindAllPublic because, after "Find", 'A' (65) comes before 'B' (66).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingList_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingList_FindByBvinCompletedEventArgs)

''' <summary>
''' ImportFromCommaDelimited precedes Insert because 'm' (109) comes before 'n' (110) at the second
''' character.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingList_ImportFromCommaDelimitedCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingList_ImportFromCommaDelimitedCompletedEventArgs)

''' <summary>
''' Insert takes its own e type; a MailingListMember Insert handler does not fit here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingList_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingList_InsertCompletedEventArgs)

''' <summary>
''' SendToList sits between Insert and Update because 'I' &lt; 'S' &lt; 'U'.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingList_SendToListCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingList_SendToListCompletedEventArgs)

''' <summary>
''' Update is the last MailingList entry. Manufacturer follows because, after "Ma", 'i' (105) comes
''' before 'n' (110).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_MailingList_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_MailingList_UpdateCompletedEventArgs)

''' <summary>
''' Manufacturer and Vendor carry the same set of user association operations as Affiliate, each
''' declared again under its own prefix. A change to one entity's list does not carry over to
''' the others.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_AddUserCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_AddUserCompletedEventArgs)

''' <summary>
''' Delete follows AddUser ('A' before 'D'). Like the other Delete delegates, its e type belongs to
''' this entity alone.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_DeleteCompletedEventArgs)

''' <summary>
''' FindAll opens the Manufacturer Find group. The group runs in the same ordinal order as
''' Affiliate's, without FindByReferralId.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_FindAllCompletedEventArgs)

''' <summary>
''' FindAllWithFilter precedes the paging variant because, after the shared name, 'C' (67) from
''' "Completed" comes before '_' (95).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_FindAllWithFilterCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_FindAllWithFilterCompletedEventArgs)

''' <summary>
''' The paging variant keeps its inner underscore here too. That underscore decides its place, after
''' FindAllWithFilter and before FindAssociatedUsers, since '_' (95) comes after 'C' (67).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_FindAllWithFilter_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_FindAllWithFilter_WithPagingCompletedEventArgs)

''' <summary>
''' FindAssociatedUsers and FindNotAssociatedUsers are distinct types. A handler for one cannot be
''' bound to the other while e is typed.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_FindAssociatedUsersCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_FindAssociatedUsersCompletedEventArgs)

''' <summary>
''' FindByBvin comes before FindByUserId because 'B' (66) comes before 'U' (85).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_FindByBvinCompletedEventArgs)

''' <summary>
''' Manufacturer declares FindByUserId but not FindByReferralId, so FindByUserId follows FindByBvin
''' directly.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_FindByUserIdCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_FindByUserIdCompletedEventArgs)

''' <summary>
''' FindNotAssociatedUsers sorts after the FindBy entries because 'N' (78) comes after 'B' (66).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_FindNotAssociatedUsersCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_FindNotAssociatedUsersCompletedEventArgs)

''' <summary>
''' GetRowCount follows the Find group because 'G' (71) comes after 'F' (70).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_GetRowCountCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_GetRowCountCompletedEventArgs)

''' <summary>
''' Insert follows GetRowCount because 'I' (73) comes after 'G' (71).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_InsertCompletedEventArgs)

''' <summary>
''' RemoveUser precedes ReplacementTags because, after "Re", 'm' (109) comes before 'p' (112).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_RemoveUserCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_RemoveUserCompletedEventArgs)

''' <summary>
''' ReplacementTags sits between RemoveUser and Update; Affiliate has no counterpart to it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_ReplacementTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_ReplacementTagsCompletedEventArgs)

''' <summary>
''' Update closes the Manufacturer group; PriceGroup follows because 'M' comes before 'P'.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Manufacturer_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Manufacturer_UpdateCompletedEventArgs)

''' <summary>
''' PriceGroup declares only Delete, FindAll, FindByBvin, Insert and Update. Each of these has an
''' argument type separate from the same-named delegates elsewhere.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_PriceGroup_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_PriceGroup_DeleteCompletedEventArgs)

''' <summary>
''' FindAll follows Delete because 'F' (70) comes after 'D' (68).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_PriceGroup_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_PriceGroup_FindAllCompletedEventArgs)

''' <summary>
''' FindByBvin follows FindAll because 'B' (66) comes after 'A' (65).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_PriceGroup_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_PriceGroup_FindByBvinCompletedEventArgs)

''' <summary>
''' With multiple handlers attached, an exception in an earlier one keeps later ones from running.
''' Each handler should deal with its own failures if the others must still run.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_PriceGroup_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_PriceGroup_InsertCompletedEventArgs)

''' <summary>
''' Update ends the PriceGroup group; Vendor follows because 'P' comes before 'V'.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_PriceGroup_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_PriceGroup_UpdateCompletedEventArgs)

''' <summary>
''' Vendor's delegate names match Manufacturer's one for one, but every argument type carries the
''' Vendor prefix. Handlers typed for Manufacturer do not bind here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_AddUserCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_AddUserCompletedEventArgs)

''' <summary>
''' Delete follows AddUser because 'A' (65) comes before 'D' (68).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_DeleteCompletedEventArgs)

''' <summary>
''' FindAll precedes FindAllWithFilter because 'C' (67) from "Completed" comes before 'W' (87).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_FindAllCompletedEventArgs)

''' <summary>
''' FindAllWithFilter is distinct from its paging variant in the next declaration, and each takes
''' its own e type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_FindAllWithFilterCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_FindAllWithFilterCompletedEventArgs)

''' <summary>
''' Once more, '_' (95) after the shared "FindAllWithFilter" places the paging variant behind the
''' plain one, whose next character is 'C' (67).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_FindAllWithFilter_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_FindAllWithFilter_WithPagingCompletedEventArgs)

''' <summary>
''' FindAssociatedUsers follows the FindAll entries because 's' (115) comes after 'l' (108) at the
''' fifth character.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_FindAssociatedUsersCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_FindAssociatedUsersCompletedEventArgs)

''' <summary>
''' FindByBvin follows FindAssociatedUsers because 'B' (66) comes after 'A' (65).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_FindByBvinCompletedEventArgs)

''' <summary>
''' FindByUserId follows FindByBvin because 'U' (85) comes after 'B' (66).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_FindByUserIdCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_FindByUserIdCompletedEventArgs)

''' <summary>
''' FindNotAssociatedUsers comes after the FindBy entries because 'N' (78) comes after 'B' (66).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_FindNotAssociatedUsersCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_FindNotAssociatedUsersCompletedEventArgs)

''' <summary>
''' GetRowCount for Vendor is separate from the Affiliate and Manufacturer versions and has its own
''' e type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_GetRowCountCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_GetRowCountCompletedEventArgs)

''' <summary>
''' Insert follows GetRowCount because 'I' (73) comes after 'G' (71).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_InsertCompletedEventArgs)

''' <summary>
''' RemoveUser precedes ReplacementTags because 'm' (109) comes before 'p' (112).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_RemoveUserCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_RemoveUserCompletedEventArgs)

''' <summary>
''' ReplacementTags takes a Vendor-specific e type and cannot share a typed handler with the
''' MailingListMember or Manufacturer versions.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_ReplacementTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_ReplacementTagsCompletedEventArgs)

''' <summary>
''' Update is the last entry under the Contacts_ prefix.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Contacts_Vendor_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Contacts_Vendor_UpdateCompletedEventArgs)

''' <summary>
''' From here on the area prefix changes from Contacts_ to Content_. The ordering rule still
''' holds, which puts ComponentSettingListItem ahead of ComponentSetting_.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_CloneCompletedEventArgs)

''' <summary>
''' CopyTo follows Clone because, after "C", 'l' (108) comes before 'o' (111).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_CopyToCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_CopyToCompletedEventArgs)

''' <summary>
''' Delete follows CopyTo because 'D' (68) comes after 'C' (67).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_DeleteCompletedEventArgs)

''' <summary>
''' DeleteSettingList on list items and DeleteByComponentId on settings are different operations
''' with different argument types, even though both remove more than one record by a key.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_DeleteSettingListCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_DeleteSettingListCompletedEventArgs)

''' <summary>
''' FindByBvin sits ahead of FindByComponentId and FindByListName because 'B' (66) &lt; 'C' (67)
''' &lt; 'L' (76).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_FindByBvinCompletedEventArgs)

''' <summary>
''' ComponentSettingListItem uses FindByComponentId, while ComponentSetting below uses
''' FindAllByComponentId. The two names are not interchangeable.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_FindByComponentIdCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_FindByComponentIdCompletedEventArgs)

''' <summary>
''' FindByListName is declared only for ComponentSettingListItem.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_FindByListNameCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_FindByListNameCompletedEventArgs)

''' <summary>
''' ComponentSettingListItem declares Insert and Update. ComponentSetting below declares Save
''' instead of either.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_InsertCompletedEventArgs)

''' <summary>
''' MoveDown, MoveUp and UpdateSortOrder exist both for ComponentSettingListItem and for
''' ContentBlock. The argument types are not shared between the two entities.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_MoveDownCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_MoveDownCompletedEventArgs)

''' <summary>
''' MoveUp follows MoveDown because 'U' (85) comes after 'D' (68).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_MoveUpCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_MoveUpCompletedEventArgs)

''' <summary>
''' Update precedes UpdateSortOrder because 'C' (67) from "Completed" comes before 'S' (83).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_UpdateCompletedEventArgs)

''' <summary>
''' UpdateSortOrder closes the ComponentSettingListItem group; ComponentSetting_ follows because 'L'
''' (76) comes before '_' (95).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSettingListItem_UpdateSortOrderCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSettingListItem_UpdateSortOrderCompletedEventArgs)

''' <summary>
''' Clone and CopyTo are declared for both ComponentSettingListItem and ComponentSetting. A
''' handler for the list item version cannot be attached to the setting version.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSetting_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSetting_CloneCompletedEventArgs)

''' <summary>
''' CopyTo for ComponentSetting takes its own e type, distinct from the list item CopyTo above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSetting_CopyToCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSetting_CopyToCompletedEventArgs)

''' <summary>
''' DeleteByComponentId is the only delete delegate declared for ComponentSetting.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSetting_DeleteByComponentIdCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSetting_DeleteByComponentIdCompletedEventArgs)

''' <summary>
''' FindAllByComponentId precedes FindSetting because, after "Find", 'A' (65) comes before 'S' (83).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSetting_FindAllByComponentIdCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSetting_FindAllByComponentIdCompletedEventArgs)

''' <summary>
''' FindSetting is declared only for ComponentSetting.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSetting_FindSettingCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSetting_FindSettingCompletedEventArgs)

''' <summary>
''' Save ends the ComponentSetting group and follows FindSetting because 'S' (83) comes after 'F'
''' (70).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ComponentSetting_SaveCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ComponentSetting_SaveCompletedEventArgs)

''' <summary>
''' CopyToColumn and MoveToColumn are two separate completions. A handler expecting one will not
''' see the other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentBlock_CopyToColumnCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentBlock_CopyToColumnCompletedEventArgs)

''' <summary>
''' Delete follows CopyToColumn because 'D' (68) comes after 'C' (67).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentBlock_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentBlock_DeleteCompletedEventArgs)

''' <summary>
''' FindByBvin precedes FindByColumnId because 'B' (66) comes before 'C' (67).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentBlock_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentBlock_FindByBvinCompletedEventArgs)

''' <summary>
''' FindByColumnId is declared only for ContentBlock.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentBlock_FindByColumnIdCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentBlock_FindByColumnIdCompletedEventArgs)

''' <summary>
''' Insert follows the FindBy entries because 'I' (73) comes after 'F' (70).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentBlock_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentBlock_InsertCompletedEventArgs)

''' <summary>
''' ContentBlock sorts after ComponentSetting because Con follows Com in ordinal order. It is
''' the last entity in this namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentBlock_MoveDownCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentBlock_MoveDownCompletedEventArgs)

''' <summary>
''' MoveToColumn sits between MoveDown and MoveUp because 'D' (68) &lt; 'T' (84) &lt; 'U' (85).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentBlock_MoveToColumnCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentBlock_MoveToColumnCompletedEventArgs)

''' <summary>
''' MoveUp here and MoveUp for ComponentSettingListItem are separate delegate types. Binding one
''' handler to both requires dropping its parameters or typing e As Object.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentBlock_MoveUpCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentBlock_MoveUpCompletedEventArgs)

''' <summary>
''' Update precedes UpdateSortOrder because 'C' (67) from "Completed" comes before 'S' (83).
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentBlock_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentBlock_UpdateCompletedEventArgs)

''' <summary>
''' UpdateSortOrder is the final declaration. Any new ContentBlock delegate whose name sorts after
''' it belongs below this line.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentBlock_UpdateSortOrderCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentBlock_UpdateSortOrderCompletedEventArgs)
