Imports System.Web

Public Class CookieXML
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only display old values during request and not postback
        If IsPostBack Then Exit Sub
        ' We want to set a persistent cookie with the user's preferences only if 
        ' the user's browser supports cookies.
        If Request.Browser.Cookies Then
            ' Check to see if the cookie exists.  If so, get it.
            Dim cookieUserID As HttpCookie = Request.Cookies("UserID")
            If cookieUserID Is Nothing Then
                litMessage.Text = _
                  "Please enter your name and address, then click " & _
                  "OK."
            Else
                ' If so, then display values from cookie.
                GetUserInfo(cookieUserID.Value)
                Response.Cookies("UserID").Value = Request.Cookies("UserID").Value
                ' and set the expiration date another 30 days in the future
                Response.Cookies("UserID").Expires = _
                   DateTime.Now.AddDays(30)
                litMessage.Text = _
                  "To change your address information, enter the " & _
                  "new information below and click OK."
            End If
        Else
            ' Inform user that cookie is not set.
            litMessage.Text = "Your browser does not accept cookies."
        End If
    End Sub

    Protected WithEvents litMessage As System.Web.UI.WebControls.Literal
    Protected WithEvents txtFirstName As System.Web.UI.WebControls.TextBox
    Protected WithEvents butRemoveCookie As System.Web.UI.WebControls.Button
    Protected WithEvents txtStreet As System.Web.UI.WebControls.TextBox
    Protected WithEvents butOK As System.Web.UI.WebControls.Button
    Protected WithEvents txtZIP As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtLastName As System.Web.UI.WebControls.TextBox
    Protected WithEvents drpState As System.Web.UI.WebControls.DropDownList
    Protected WithEvents txtCity As System.Web.UI.WebControls.TextBox

    Private Sub butRemoveCookie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveCookie.Click
        Response.Cookies("UserID").Expires = DateTime.Now
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        ' Save user information to a persistent cookie.
        Dim cookieUserID As HttpCookie = Request.Cookies("UserID")

        If cookieUserID Is Nothing Then
            cookieUserID = New HttpCookie("UserID", System.Guid.NewGuid.ToString)
        End If
        cookieUserID.Expires = DateTime.Now.AddDays(30)
        Response.Cookies.Add(cookieUserID)

        ' One visitor at a time reads, changes and rewrites the XML file.
        SyncLock GetType(CookieXML)
            SetUserInfo(cookieUserID.Value)
        End SyncLock

    End Sub


    Public Sub GetUserInfo(ByVal UserID As String)
        Dim ds As DataSet
        ' Get user data 
        ds = GetUserData()

        ' Fill data for specific user
        Dim dr As DataRow
        dr = ds.Tables("User").Rows.Find(UserID)

        ' No records ?
        If dr Is Nothing Then Exit Sub

        ' Display in page
        txtFirstName.Text = CStr(dr("FirstName"))
        txtLastName.Text = CStr(dr("LastName"))
        txtStreet.Text = CStr(dr("Street"))
        txtCity.Text = CStr(dr("City"))
        drpState.SelectedIndex = drpState.Items.IndexOf(drpState.Items.FindByText(CStr(dr("State"))))
        txtZIP.Text = CStr(dr("ZIP"))

    End Sub

    Public Sub SetUserInfo(ByVal UserID As String)
        Dim ds As DataSet
        Dim dr As DataRow
        ' Create path
        Dim DataPath As String = Server.MapPath(Request.ApplicationPath)

        ' Get user data 
        ds = GetUserData()

        ' Fill data for specific user
        dr = ds.Tables("User").Rows.Find(UserID)

        ' No records ?
        If dr Is Nothing Then
            ' Create a new row
            dr = ds.Tables("User").NewRow()
            dr("ID") = UserID
            ds.Tables("User").Rows.Add(dr)
        End If

        ' Fill basic data
        dr("FirstName") = txtFirstName.Text
        dr("LastName") = txtLastName.Text
        dr("Street") = txtStreet.Text
        dr("City") = txtCity.Text
        dr("State") = drpState.SelectedItem.Text
        dr("ZIP") = txtZIP.Text
        dr("ID") = UserID

        ' Save on disk
        ds.WriteXml(DataPath & "\UserInfo.xml")

    End Sub

    Public Function GetUserData() As DataSet
        Dim ds As DataSet
        Dim DataPath As String = Server.MapPath(Request.ApplicationPath)
        ds = New DataSet

        'read schema
        ds.ReadXmlSchema(DataPath & "\UserInfo.xsd")
        ds.ReadXml(DataPath & "\UserInfo.xml")

        ' return dataset
        Return ds

    End Function

End Class
