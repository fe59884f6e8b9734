<%@ Page AutoEventWireup="false" Inherits="vbUserPrefsSnippet.WebForm1" %>
<html>
<body>
<form runat="server">
<asp:Button id="butRemoveCookie" runat="server" Text="Remove cookie" />
</form>
</body>
</html>
