<%@ Control Inherits="GaldeVan.ShipperService.Config.AuthenticationEditorControl" %>
<p><asp:CheckBox id="HttpAuthentication" runat="server" AutoPostBack="True" Text="ASP.NET authorization (deny anonymous users)" /></p>
<p><asp:CheckBox id="UserAuthentication" runat="server" AutoPostBack="True" Text="User authentication" /></p>
<asp:RadioButton id="None" runat="server" Visible="False" />
