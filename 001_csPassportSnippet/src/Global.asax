<%@ Application Inherits="csPassportSnippet.Global" %>
