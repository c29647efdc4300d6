' Lets a user ask for view, modify or admin access to the password list whose ID is in
' Session("PasswordListID"). First load resolves the list name or redirects away, and picks a
' request panel by feature access; choosing an access level fills the RA_ session keys, then opens
' the request screen in the browser.
Imports System.Web
Imports System.Web.UI
Partial Class error_insufficientpermissions3
    Inherits System.Web.UI.Page

    ' Mono's System.Web has no Control.ValidateRequestMode, so the generated page's FrameworkInitialize sets
    ' this one.
    Public Shadows Property ValidateRequestMode As ValidateRequestMode

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Setup runs only on the first request, so postbacks from the access combo skip it.
        If Page.IsPostBack = False Then
            litHead.Text = Environment.NewLine & Passwordstate.Common.ReturnCSSStyling()
            Session("PasswordList") = Passwordstate.PasswordList.ReturnPasswordListNameWithoutPermissionCheck(Session("PasswordListID"))
            ' A missing list name also redirects, because VB treats Nothing as equal to an empty
            ' string here.
            If Session("PasswordList") = "" Then
                Response.Redirect("/passwords/shared/default.aspx")
            End If
            ' Panel 1 shows when the user holds the request-access feature and panel 2 otherwise,
            ' so exactly one is visible.
            If Passwordstate.FeaturePermission.QueryFeaturesAccess("Request Access to Passwords", Session("UserID")) = True Then
                RequestListAccessDiv1.Visible = True
                RequestListAccessDiv2.Visible = False
            Else
                RequestListAccessDiv1.Visible = False
                RequestListAccessDiv2.Visible = True
            End If


            ' On a passive node the entries at indexes 2 to 4 are disabled; an unset flag compares
            ' as False.
            If Session("PassiveNode") = True Then
                MainNavActions.Items(2).Enabled = False
                MainNavActions.Items(3).Enabled = False
                MainNavActions.Items(4).Enabled = False
            End If
        End If
    End Sub
    Protected Sub MainNavActions_SelectedIndexChanged(sender As Object, e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs) Handles MainNavActions.SelectedIndexChanged
        Session("RA_PasswordListID") = Session("PasswordListID")
        Session("RA_PasswordID") = "0"
        Session("RA_Title") = ""
        Session("RA_Description") = ""

        If MainNavActions.SelectedValue = "ViewAccess" Then
            Session("RA_Permissions") = "V"
            ' All three branches reuse the key "MyJavaScript", and at most one matches, so
            ' openRequestScreen runs once when the postback response loads.
            ScriptManager.RegisterStartupScript(Page, Page.GetType(), "MyJavaScript", "openRequestScreen();", True)
        End If

        If MainNavActions.SelectedValue = "ModifyAccess" Then
            Session("RA_Permissions") = "M"
            ScriptManager.RegisterStartupScript(Page, Page.GetType(), "MyJavaScript", "openRequestScreen();", True)
        End If

        If MainNavActions.SelectedValue = "AdminAccess" Then
            Session("RA_Permissions") = "A"
            ScriptManager.RegisterStartupScript(Page, Page.GetType(), "MyJavaScript", "openRequestScreen();", True)
        End If
    End Sub
End Class
