<%@ Page AutoEventWireup="false" Inherits="vbPassportSnippet.WebForm1" %>
<html>
<body>
<form runat="server">
<p>Authenticated: <span id="spnAuthenticated" runat="server"></span></p>
<p>User name: <span id="spnUserName" runat="server"></span></p>
<p>Authentication type: <span id="spnAuthenticationType" runat="server"></span></p>
<asp:Button id="butSignOut" runat="server" Text="Sign out" />
</form>
</body>
</html>
