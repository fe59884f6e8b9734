<%@ Application Inherits="vbSSLSnippet.Global" %>
