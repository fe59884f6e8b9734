<%@ Application Inherits="vbWebSrvSnippet.Global" %>
