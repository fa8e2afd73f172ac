<%@ Control Inherits="GaldeVan.ShipperService.Config.LoginControl" %>
<p>Log in with the store's administrator account.</p>
<p>Username: <asp:TextBox id="Username" runat="server" /></p>
<p>Password: <asp:TextBox id="Password" runat="server" TextMode="Password" /></p>
<p><asp:CheckBox id="RememberMe" runat="server" Text="Remember me" /></p>
<p><asp:Button id="LoginButton" runat="server" Text="Log in" /> <asp:Label id="Message" runat="server" /></p>
