<%@ Control Inherits="GaldeVan.ShipperService.Config.UserEditor" %>
<h2><asp:Literal id="Title" runat="server" /></h2>
<asp:Panel id="DescriptionPanel" runat="server"><asp:Literal id="Description" runat="server" Text="The settings of this user replace those that the user's Shipper sends." /></asp:Panel>
<h3>Drop shippers</h3>
<p><asp:Literal id="NoDropShippers" runat="server" Text="The store has no drop shippers." /></p>
<p><asp:CheckBox id="DropShipperOverride" runat="server" AutoPostBack="True" Text="Use the drop shipper settings of the user's Shipper" /></p>
<asp:CheckBoxList id="DropShipperIncludes1" runat="server" AutoPostBack="True">
  <asp:ListItem Value="IncludeDirect" Text="Shipments the store ships itself" />
  <asp:ListItem Value="IncludeDrop" Text="Drop shipments" />
</asp:CheckBoxList>
<asp:Panel id="DropShipperDetails" runat="server">
  <asp:RadioButtonList id="DropShipperIncludes2" runat="server">
    <asp:ListItem Value="IncludeAll" Text="Of all drop shippers" />
    <asp:ListItem Value="IncludeSelected" Text="Of the drop shippers checked below" />
  </asp:RadioButtonList>
  <asp:CheckBoxList id="DropShipperList" runat="server" />
</asp:Panel>
<h3>Style sheet</h3>
<p><asp:CheckBox id="StyleSheetDecision" runat="server" AutoPostBack="True" Text="Use the style sheet of the user's Shipper" /></p>
<table id="StyleSheetInput" runat="server">
  <tr><td>Style sheet (XSLT) URL:</td><td><asp:TextBox id="StyleSheetTransformation" runat="server" Columns="60" /></td></tr>
</table>
<h3>Store updates</h3>
<p>Send the customer an e-mail:</p>
<asp:RadioButtonList id="SendCustomerEmail" runat="server" RepeatDirection="Horizontal">
  <asp:ListItem Value="Default" /><asp:ListItem Value="True" /><asp:ListItem Value="False" />
</asp:RadioButtonList>
<p>Update the customer's address:</p>
<asp:RadioButtonList id="UpdateCustomerAddress" runat="server" RepeatDirection="Horizontal">
  <asp:ListItem Value="Default" /><asp:ListItem Value="True" /><asp:ListItem Value="False" />
</asp:RadioButtonList>
<p>Update the payment status:</p>
<asp:RadioButtonList id="UpdatePaymentStatus" runat="server" RepeatDirection="Horizontal">
  <asp:ListItem Value="Default" /><asp:ListItem Value="True" /><asp:ListItem Value="False" />
</asp:RadioButtonList>
<p><asp:Button id="SaveValues" runat="server" Text="Save" /> <asp:Label id="Message" runat="server" /></p>
