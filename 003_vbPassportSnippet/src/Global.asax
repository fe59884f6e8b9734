<%@ Application Inherits="vbPassportSnippet.Global" %>
