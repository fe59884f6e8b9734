<%@ Page AutoEventWireup="false" Inherits="vbWebSrvSnippet.WebForm2" %>
<html>
<body>
<form runat="server">
</form>
</body>
</html>
