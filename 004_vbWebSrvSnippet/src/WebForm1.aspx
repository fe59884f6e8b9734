<%@ Page AutoEventWireup="false" Inherits="vbWebSrvSnippet.WebForm1" %>
<html>
<body>
<form runat="server">
<p>Today's quote: <asp:Label id="lblQuote" runat="server" /></p>
<p>Card number: <asp:TextBox id="txtNumber" runat="server" />
<asp:Button id="butCheck" runat="server" Text="Check" /></p>
<p><asp:Label id="lblMsg" runat="server" /></p>
</form>
</body>
</html>
