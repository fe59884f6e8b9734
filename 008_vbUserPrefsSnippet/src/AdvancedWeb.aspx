<%@ Page AutoEventWireup="false" Inherits="vbUserPrefsSnippet.UserPreferencesPage" %>
<html>
<body>
<form runat="server">
<p><asp:Literal id="ltMessage" runat="server" /></p>
<p>Signature: <asp:TextBox id="txtSignature" runat="server" /></p>
<p>Other header: <asp:TextBox id="txtOtherHeader" runat="server" /></p>
<p>Other footer: <asp:TextBox id="txtOtherFooter" runat="server" /></p>
<p>User confirmation: <asp:TextBox id="txtUserConfirm" runat="server" /></p>
<p>Administrator confirmation: <asp:TextBox id="txtAdminConfirm" runat="server" /></p>
<p>Directory: <asp:DropDownList id="ddlDirectory" runat="server" /></p>
<asp:Button id="btnSubmit" runat="server" Text="Submit" />
<asp:Button id="btnCancel" runat="server" Text="Cancel" />
</form>
</body>
</html>
