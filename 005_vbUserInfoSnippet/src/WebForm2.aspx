<%@ Page AutoEventWireup="false" Inherits="vbUserInfoSnippet.LongCookie" %>
<html>
<body>
<form runat="server">
<p><asp:Literal id="litMessage" runat="server" /></p>
<p>First name: <asp:TextBox id="txtFirstName" runat="server" /></p>
<p>Last name: <asp:TextBox id="txtLastName" runat="server" /></p>
<p>Street: <asp:TextBox id="txtStreet" runat="server" /></p>
<p>City: <asp:TextBox id="txtCity" runat="server" /></p>
<p>State: <asp:DropDownList id="drpState" runat="server">
<asp:ListItem>CA</asp:ListItem>
<asp:ListItem>NY</asp:ListItem>
<asp:ListItem>TX</asp:ListItem>
<asp:ListItem>WA</asp:ListItem>
</asp:DropDownList></p>
<p>ZIP: <asp:TextBox id="txtZIP" runat="server" /></p>
<asp:Button id="butOK" runat="server" Text="OK" />
<asp:Button id="butRemoveCookie" runat="server" Text="Remove cookie" />
</form>
</body>
</html>
