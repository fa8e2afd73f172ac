Option Strict On
Option Explicit On

Partial Public Class UserEditor

    '''<summary>
    '''Description control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Description As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''DescriptionPanel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DescriptionPanel As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''SaveValues control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SaveValues As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Message control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Message As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''SendCustomerEmail control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SendCustomerEmail As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''UpdateCustomerAddress control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdateCustomerAddress As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''UpdatePaymentStatus control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePaymentStatus As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''Title control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Title As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''DropShipperOverride control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DropShipperOverride As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''DropShipperIncludes2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DropShipperIncludes2 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''DropShipperList control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DropShipperList As Global.System.Web.UI.WebControls.CheckBoxList

    '''<summary>
    '''DropShipperIncludes1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DropShipperIncludes1 As Global.System.Web.UI.WebControls.CheckBoxList

    '''<summary>
    '''DropShipperDetails control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DropShipperDetails As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''NoDropShippers control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents NoDropShippers As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''StyleSheetTransformation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents StyleSheetTransformation As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''StyleSheetDecision control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents StyleSheetDecision As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''StyleSheetInput control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents StyleSheetInput As Global.System.Web.UI.HtmlControls.HtmlTable
End Class
