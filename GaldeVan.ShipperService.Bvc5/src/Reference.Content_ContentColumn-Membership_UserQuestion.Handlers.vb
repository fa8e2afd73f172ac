Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

'The completion delegates of the WebServices3 operations that the other pieces of the generated proxy lack.

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentColumn_AddBlocksCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentColumn_AddBlocksCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentColumn_CloneCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentColumn_CloneCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentColumn_CopyAllBlocksToCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentColumn_CopyAllBlocksToCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentColumn_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentColumn_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentColumn_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentColumn_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentColumn_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentColumn_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentColumn_FindByDisplayNameCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentColumn_FindByDisplayNameCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentColumn_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentColumn_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ContentColumn_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ContentColumn_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Country_AddRegionsCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Country_AddRegionsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Country_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Country_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Country_FindActiveCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Country_FindActiveCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Country_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Country_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Country_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Country_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Country_FindByISOCodeCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Country_FindByISOCodeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Country_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Country_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Country_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Country_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_County_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_County_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_County_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_County_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_County_FindByRegionCompletedEventHandler(ByVal sender As Object, ByVal e As Content_County_FindByRegionCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_County_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_County_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_County_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_County_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomPage_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomPage_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomPage_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomPage_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomPage_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomPage_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomPage_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomPage_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomPage_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomPage_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomUrl_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomUrl_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomUrl_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomUrl_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomUrl_FindAllPublicCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomUrl_FindAllPublicCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomUrl_FindAll_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomUrl_FindAll_WithPagingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomUrl_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomUrl_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomUrl_FindByRedirectToUrlCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomUrl_FindByRedirectToUrlCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomUrl_FindByRequestedUrlCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomUrl_FindByRequestedUrlCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomUrl_FindBySystemDataCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomUrl_FindBySystemDataCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomUrl_GetRowCountCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomUrl_GetRowCountCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomUrl_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomUrl_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_CustomUrl_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_CustomUrl_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplateTag_ReplaceTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplateTag_ReplaceTagsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedBodyCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedBodyCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedBody_WithGiftCertificateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedBody_WithGiftCertificateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedBody_WithMailingListMemberCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedBody_WithMailingListMemberCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedBody_WithOrderCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedBody_WithOrderCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedBody_WithProductCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedBody_WithProductCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedBody_WithRmaCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedBody_WithRmaCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedBody_WithUserCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedBody_WithUserCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedBody_WithVendorCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedBody_WithVendorCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedSubjectCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedSubjectCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedSubject_WithGiftCertificateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedSubject_WithGiftCertificateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedSubject_WithMailingListMemberCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedSubject_WithMailingListMemberCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedSubject_WithOrderCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedSubject_WithOrderCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedSubject_WithProductCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedSubject_WithProductCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedSubject_WithRmaCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedSubject_WithRmaCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedSubject_WithUserCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedSubject_WithUserCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacedSubject_WithVendorCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacedSubject_WithVendorCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_ReplacementTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_ReplacementTagsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_EmailTemplate_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_EmailTemplate_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindCategoryTemplateEditorsCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindCategoryTemplateEditorsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindCategoryTemplatePreviewImageCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindCategoryTemplatePreviewImageCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindCategoryTemplatesCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindCategoryTemplatesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindCheckoutsCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindCheckoutsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindContentBlocksCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindContentBlocksCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindEditorsCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindEditorsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindOffersCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindOffersCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindOrderTaskEditorCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindOrderTaskEditorCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindProductChoicesCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindProductChoicesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindProductInputsCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindProductInputsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindProductTaskEditorCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindProductTaskEditorCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindProductTemplatePreviewImageCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindProductTemplatePreviewImageCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindProductTemplatesCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindProductTemplatesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindReportsCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindReportsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindThemePreviewImageCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindThemePreviewImageCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_ModuleController_FindThemesCompletedEventHandler(ByVal sender As Object, ByVal e As Content_ModuleController_FindThemesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PolicyBlock_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PolicyBlock_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PolicyBlock_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PolicyBlock_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PolicyBlock_FindByPolicyIdCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PolicyBlock_FindByPolicyIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PolicyBlock_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PolicyBlock_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PolicyBlock_MoveDownCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PolicyBlock_MoveDownCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PolicyBlock_MoveUpCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PolicyBlock_MoveUpCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PolicyBlock_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PolicyBlock_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PolicyBlock_UpdateSortOrderCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PolicyBlock_UpdateSortOrderCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Policy_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Policy_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Policy_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Policy_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Policy_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Policy_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Policy_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Policy_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Policy_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Policy_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PrintTemplate_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PrintTemplate_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PrintTemplate_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PrintTemplate_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PrintTemplate_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PrintTemplate_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PrintTemplate_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PrintTemplate_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PrintTemplate_ReplacedTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PrintTemplate_ReplacedTemplateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PrintTemplate_ReplacementTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PrintTemplate_ReplacementTagsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_PrintTemplate_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_PrintTemplate_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Region_AddCountiesCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Region_AddCountiesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Region_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Region_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Region_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Region_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Region_FindByCountryCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Region_FindByCountryCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Region_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Region_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_Region_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Content_Region_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_SiteTerms_CreateNewTermCompletedEventHandler(ByVal sender As Object, ByVal e As Content_SiteTerms_CreateNewTermCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_SiteTerms_DeleteTermCompletedEventHandler(ByVal sender As Object, ByVal e As Content_SiteTerms_DeleteTermCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_SiteTerms_GetTermCompletedEventHandler(ByVal sender As Object, ByVal e As Content_SiteTerms_GetTermCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Content_SiteTerms_UpdateTermCompletedEventHandler(ByVal sender As Object, ByVal e As Content_SiteTerms_UpdateTermCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_ClearAllSettingsCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_ClearAllSettingsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_DeleteSettingListCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_DeleteSettingListCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_DeleteSettingListItemCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_DeleteSettingListItemCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_FindSettingListItemCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_FindSettingListItemCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_GetAllSettingsCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_GetAllSettingsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_GetAllSettingsListsCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_GetAllSettingsListsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_GetBooleanSettingCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_GetBooleanSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_GetDecimalSettingCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_GetDecimalSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_GetIntegerSettingCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_GetIntegerSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_GetSettingCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_GetSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_GetSettingListCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_GetSettingListCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_GetSetting_WithDefaultCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_GetSetting_WithDefaultCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_InsertSettingListItemCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_InsertSettingListItemCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_MoveSettingListItemDownCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_MoveSettingListItemDownCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_MoveSettingListItemUpCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_MoveSettingListItemUpCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_SaveBooleanSettingCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_SaveBooleanSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_SaveDecimalSettingCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_SaveDecimalSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_SaveIntegerSettingCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_SaveIntegerSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_SaveSettingCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_SaveSettingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_SaveSetting_ByValuesCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_SaveSetting_ByValuesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_SettingExistsCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_SettingExistsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Datalayer_ComponentSettingsManager_UpdateSettingListItemCompletedEventHandler(ByVal sender As Object, ByVal e As Datalayer_ComponentSettingsManager_UpdateSettingListItemCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub LoginCompletedEventHandler(ByVal sender As Object, ByVal e As LoginCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Offer_CommitCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Offer_CommitCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Offer_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Offer_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Offer_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Offer_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Offer_FindByCouponCodeCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Offer_FindByCouponCodeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Offer_GetAllOffersCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Offer_GetAllOffersCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Offer_GetOfferTypesCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Offer_GetOfferTypesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Offer_MarkAsDeletedCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Offer_MarkAsDeletedCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_AddCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_AddCategoryCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_AddProductCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_AddProductCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_AddProductTypeCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_AddProductTypeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_ClearCategoriesCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_ClearCategoriesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_ClearProductTypesCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_ClearProductTypesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_ClearProductsCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_ClearProductsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_GetAllCategoriesCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_GetAllCategoriesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_GetAllProductTypesCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_GetAllProductTypesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_GetAllProductsCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_GetAllProductsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_GetAllSalesCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_GetAllSalesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_GetAllValidSalesCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_GetAllValidSalesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_IsApplicableToCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_IsApplicableToCategoryCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_IsApplicableToProductCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_IsApplicableToProductCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_IsApplicableToProductTypeCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_IsApplicableToProductTypeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_RemoveCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_RemoveCategoryCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_RemoveProductCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_RemoveProductCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_RemoveProductTypeCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_RemoveProductTypeCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Marketing_Sale_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Marketing_Sale_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_RolePermission_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_RolePermission_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_RolePermission_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_RolePermission_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_RolePermission_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_RolePermission_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_RolePermission_FindByRoleIdCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_RolePermission_FindByRoleIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_RolePermission_FindByUserIdCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_RolePermission_FindByUserIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_RolePermission_FindNotInRoleIdCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_RolePermission_FindNotInRoleIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_RolePermission_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_RolePermission_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_RolePermission_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_RolePermission_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_AddPermissionToRoleCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_AddPermissionToRoleCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_AddPermissionToRolesCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_AddPermissionToRolesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_AddPermissionsCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_AddPermissionsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_AddPermissionsToRoleCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_AddPermissionsToRoleCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_AddPermissionsToRolesCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_AddPermissionsToRolesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_AddUserCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_AddUserCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_AddUserToRolesCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_AddUserToRolesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_AddUsersToRoleCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_AddUsersToRoleCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_AddUsersToRolesCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_AddUsersToRolesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_FindByUserIdCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_FindByUserIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_FindNotInUserIdCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_FindNotInUserIdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_FindUsersInRoleCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_FindUsersInRoleCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_FindUsersNotInRoleCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_FindUsersNotInRoleCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_RemovePermissionFromRoleCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_RemovePermissionFromRoleCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_RemovePermissionFromRolesCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_RemovePermissionFromRolesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_RemovePermissionsFromRoleCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_RemovePermissionsFromRoleCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_RemovePermissionsFromRolesCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_RemovePermissionsFromRolesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_RemoveUserCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_RemoveUserCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_RemoveUserFromRolesCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_RemoveUserFromRolesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_RemoveUsersFromRoleCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_RemoveUsersFromRoleCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_RemoveUsersFromRolesCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_RemoveUsersFromRolesCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_Role_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_Role_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_AddAddressCollectionCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_AddAddressCollectionCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_ChangePasswordCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_ChangePasswordCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_CheckIfNewAddressAndAddCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_CheckIfNewAddressAndAddCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_CheckLockCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_CheckLockCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_DecryptPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_DecryptPasswordCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_DoPasswordsMatchCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_DoPasswordsMatchCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_DoesUserHaveAllPermissionsCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_DoesUserHaveAllPermissionsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_DoesUserHavePermissionCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_DoesUserHavePermissionCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_EncryptPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_EncryptPasswordCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_FindAllCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_FindAllWithFilterCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_FindAllWithFilterCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_FindAllWithFilter_WithPagingCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_FindAllWithFilter_WithPagingCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_FindByBvinCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_FindByBvinCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_FindByEmailCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_FindByEmailCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_FindByUserNameCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_FindByUserNameCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_GeneratePasswordCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_GeneratePasswordCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_GetRowCountCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_GetRowCountCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_InsertCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_InsertCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_Insert_WithStatusCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_Insert_WithStatusCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_LockCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_LockCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_ReplacementTagsCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_ReplacementTagsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_UnlockCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_UnlockCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_UpdateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_Update_WithStatusCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_Update_WithStatusCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserAccount_ValidateUserCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserAccount_ValidateUserCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserQuestion_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserQuestion_DeleteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378")>  _
Public Delegate Sub Membership_UserQuestion_FindAllCompletedEventHandler(ByVal sender As Object, ByVal e As Membership_UserQuestion_FindAllCompletedEventArgs)
