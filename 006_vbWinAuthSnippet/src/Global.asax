<%@ Application Inherits="vbWinAuthSnippet.Global" %>
