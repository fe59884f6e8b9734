<%@ Application Inherits="vbUserInfoSnippet.Global" %>
