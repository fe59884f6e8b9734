<%@ Page AutoEventWireup="false" Inherits="csPassportSnippet.WebForm1" %>
<html>
<body>
<form runat="server">
<asp:Button id="butSignOut" runat="server" Text="Sign out" />
</form>
</body>
</html>
