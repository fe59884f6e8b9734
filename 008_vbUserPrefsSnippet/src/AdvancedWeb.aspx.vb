''' <summary>
''' An ASP.NET Web Forms page that keeps private fields for its controls: two buttons, one literal,
''' five text boxes and one drop-down list, with no behaviour of its own.
''' </summary>
Public Class UserPreferencesPage
    Inherits System.Web.UI.Page

    Private btnSubmit As System.Web.UI.WebControls.Button
    Private btnCancel As System.Web.UI.WebControls.Button
    Private ltMessage As System.Web.UI.WebControls.Literal

    Private txtSignature As System.Web.UI.WebControls.TextBox
    Private txtOtherHeader As System.Web.UI.WebControls.TextBox
    Private txtOtherFooter As System.Web.UI.WebControls.TextBox
    Private txtUserConfirm As System.Web.UI.WebControls.TextBox
    Private txtAdminConfirm As System.Web.UI.WebControls.TextBox
    Private ddlDirectory As System.Web.UI.WebControls.DropDownList

End Class
