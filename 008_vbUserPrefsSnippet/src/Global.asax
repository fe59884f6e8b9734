<%@ Application Inherits="vbUserPrefsSnippet.Global" %>
