<%@ Control Inherits="GaldeVan.ShipperService.Config.UserListEditor" %>
<p><asp:ListBox id="Users" runat="server" AutoPostBack="True" Rows="6" /></p>
<p><asp:Button id="DeleteUser" runat="server" Text="Delete User" /></p>
<p><asp:DropDownList id="StoreUsers" runat="server" /> <asp:Button id="AddUser" runat="server" Text="Add User" /></p>
