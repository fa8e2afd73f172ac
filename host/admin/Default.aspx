<%@ Page EnableSessionState="True" %>
<%@ Register TagPrefix="gv" TagName="Config" Src="ConfigControl.ascx" %>
<!DOCTYPE html>
<html>
<head><title>Shipper Service</title></head>
<body>
<form runat="server">
<gv:Config id="Config" runat="server" />
</form>
</body>
</html>
