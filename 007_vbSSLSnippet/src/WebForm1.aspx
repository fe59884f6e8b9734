<%@ Page AutoEventWireup="false" Inherits="vbSSLSnippet.WebForm1" %>
<html>
<body>
<form runat="server">
<p>Data: <asp:TextBox id="txtData" runat="server" />
<asp:Button id="butSend" runat="server" Text="Send" /></p>
</form>
</body>
</html>
