<%@ Page AutoEventWireup="false" Inherits="vbWinAuthSnippet.Denied" %>
<html>
<body>
<h1>Access denied</h1>
<p>You are not allowed to see this page. Sign in with a Windows account that has access.</p>
</body>
</html>
