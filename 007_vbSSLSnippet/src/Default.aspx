<%@ Page AutoEventWireup="false" Inherits="vbSSLSnippet._Default" %>
<html>
<body>
<p>This part is served over HTTPS only. <a href="WebForm1.aspx">Send data</a> over the secure connection.</p>
</body>
</html>
