<%@ Page AutoEventWireup="false" Inherits="vbWinAuthSnippet.WebForm1" %>
<html>
<body>
<p>Authenticated: <span id="spnAuthenticated" runat="server"></span></p>
<p>User name: <span id="spnUserName" runat="server"></span></p>
<p>Authentication type: <span id="spnAuthenticationType" runat="server"></span></p>
</body>
</html>
