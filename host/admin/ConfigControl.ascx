<%@ Control Inherits="GaldeVan.ShipperService.Config.ConfigControl" %>
<%@ Register TagPrefix="iglbar" Namespace="Infragistics.WebUI.UltraWebListbar" Assembly="Infragistics" %>
<%@ Register TagPrefix="gv" TagName="Login" Src="LoginControl.ascx" %>
<%@ Register TagPrefix="gv" TagName="UserEditor" Src="userEditor.ascx" %>
<h1>Shipper Service</h1>
<p>Store: <asp:Label id="ServiceType" runat="server" /> |
   Service version: <asp:Label id="ServiceVersion" runat="server" /> |
   Serial number: <asp:Label id="SerialNumber" runat="server" /></p>
<p><asp:Label id="Instructions" runat="server" /></p>
<p><asp:HyperLink id="Help" runat="server" Text="Help" /> | <asp:LinkButton id="Logout" runat="server" Text="Log out" /></p>
<asp:Panel id="ErrorMessage" runat="server" Visible="False"><asp:Label id="Message" runat="server" /></asp:Panel>
<asp:Panel id="Login" runat="server"><gv:Login id="LoginControl" runat="server" /></asp:Panel>
<iglbar:UltraWebListbar id="ConfigurationSettings" runat="server">
  <Groups>
    <iglbar:Group Key="Authentication" Text="Authentication" UserControlUrl="controls/AuthenticationEditor.ascx" />
  </Groups>
</iglbar:UltraWebListbar>
<asp:Panel id="Editor" runat="server" Visible="False"><gv:UserEditor id="UserEditor" runat="server" /></asp:Panel>
<p><asp:Label id="Copyright" runat="server" /></p>
