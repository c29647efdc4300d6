' Builds the server control tree for a page telling a user they lack permission to view a password
' list; it shows the list name from session state and offers a combo box to request view, modify
' or admin access. The constructor fills the shared string resource and file dependency list once
' per process, and each later instance reuses them. FrameworkInitialize then points the page at
' that resource, builds the tree, and registers the dependencies. Each __BuildControl method
' creates one control, stores it in the matching base-class field, and appends children via
' IParserAccessor.AddParsedSubObject, interleaved with literal markup, so call order is render
' order.
Namespace ASP
Partial Public Class error_insufficientpermissions3_aspx
    Inherits Global.error_insufficientpermissions3
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Guards the one-time setup in the constructor and is set only after both shared fields below
    ''' have been filled.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the string resource that FrameworkInitialize registers. The RadCodeBlock1 literal in
    ''' the head is cut from it rather than from an inline string.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of the markup and code-behind paths. It is added to every instance in
    ''' FrameworkInitialize, so a change to either file invalidates the page.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' Set on every instance, before the one-time block, because ReadStringResource and the
        ' dependency paths relate to this virtual path.
        Me.AppRelativeVirtualPath = "~/error/insufficientpermissions3.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' The upper bound is 1, so the array holds exactly two entries: markup and
            ' code-behind.
            Dim dependencies(1) As String
            dependencies(0) = "~/error/insufficientpermissions3.aspx"
            dependencies(1) = "~/error/insufficientpermissions3.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False means Page_Load and similar methods are not wired up by name, so handlers
    ''' must be attached explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As New System.Web.UI.HtmlControls.HtmlLink()
        ' The app-relative "~" path is resolved when the link renders, so the stylesheet is found
        ' wherever the application is mounted.
        link.Href = "~/App_Themes/stylesheet-8000.css"
        ' rel and type have no typed properties on HtmlLink, so they are written as raw
        ' attributes.
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlTitle
        ' The title is added empty, so it renders blank unless something sets its text later in
        ' the lifecycle.
        Dim title As New System.Web.UI.HtmlControls.HtmlTitle()
        Return title
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllitHead() As System.Web.UI.WebControls.Literal
        Dim literal As New System.Web.UI.WebControls.Literal()
        ' The Literal is exposed through the base-class field so page logic can inject head
        ' content at runtime.
        MyBase.litHead = literal
        literal.ID = "litHead"
        Return literal
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
        Dim codeBlock As New Telerik.Web.UI.RadCodeBlock()
        RadCodeBlock1 = codeBlock
        codeBlock.ID = "RadCodeBlock1"
        Dim parser As System.Web.UI.IParserAccessor = codeBlock
        ' Reads offset 0, length 360 from the shared string resource with the ASCII-only flag.
        ' This works only because FrameworkInitialize calls SetStringResourcePointer before
        ' building the tree.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 360, True))
        Return codeBlock
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As System.Web.UI.HtmlControls.HtmlHead
        ' The tag name "head" is passed explicitly so the control renders as a head element.
        Dim head As New System.Web.UI.HtmlControls.HtmlHead("head")
        MyBase.Head1 = head
        head.ID = "Head1"
        Dim link As System.Web.UI.HtmlControls.HtmlLink = __BuildControl__control2()
        Dim title As System.Web.UI.HtmlControls.HtmlTitle
        Dim literal As System.Web.UI.WebControls.Literal
        Dim codeBlock As Telerik.Web.UI.RadCodeBlock
        ' Children are appended in this order: stylesheet link, title, literal, code block. The
        ' head emits them in the same order.
        Dim parser As System.Web.UI.IParserAccessor = head
        parser.AddParsedSubObject(link)
        title = __BuildControl__control3()
        parser.AddParsedSubObject(title)
        literal = __BuildControllitHead()
        parser.AddParsedSubObject(literal)
        codeBlock = __BuildControlRadCodeBlock1()
        parser.AddParsedSubObject(codeBlock)
        Return head
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
        Dim scriptManager As New Telerik.Web.UI.RadScriptManager()
        ' The script manager is added to the form before MainPanel, which places it ahead of the
        ' Ajax panel it serves.
        RadScriptManager1 = scriptManager
        scriptManager.ID = "RadScriptManager1"
        Return scriptManager
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlImage2() As System.Web.UI.WebControls.Image
        Dim image As New System.Web.UI.WebControls.Image()
        MyBase.Image2 = image
        ' The page's stylesheet theme is applied before the explicit properties, so the ID, URL
        ' and alignment set below take precedence over theme values.
        image.ApplyStyleSheetSkin(Me)
        image.ID = "Image2"
        image.ImageUrl = "~/images/black-error-16.png"
        image.ImageAlign = System.Web.UI.WebControls.ImageAlign.Baseline
        Return image
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadCodeBlock2() As Telerik.Web.UI.RadCodeBlock
        Dim codeBlock As New Telerik.Web.UI.RadCodeBlock()
        RadCodeBlock2 = codeBlock
        codeBlock.ID = "RadCodeBlock2"
        ' This block renders through a delegate instead of child controls. As a result, the
        ' session value is read at render time, on each request, not when the tree is built.
        codeBlock.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __RenderRadCodeBlock2))
        Return codeBlock
    End Function

    Private Sub __RenderRadCodeBlock2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        __w.Write(vbCrLf & "            It appears you do not have the correct permissions to view the Password List <strong>'")
        ' The list name is HTML-encoded before writing, so a name like A&B is emitted as A&amp;B
        ' and shows as text inside the strong element.
        __w.Write(System.Web.HttpUtility.HtmlEncode(Session("PasswordList")))
        __w.Write("'</strong>.<br /><br />" & vbCrLf & "            ")
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As Telerik.Web.UI.RadComboBoxItem
        Dim item As New Telerik.Web.UI.RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        ' The prompt item has no Value, which tells it apart from the three request choices.
        item.Text = "Select Preferred Access..."
        item.Font.Italic = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As Telerik.Web.UI.RadComboBoxItem
        Dim item As New Telerik.Web.UI.RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = ""
        ' The separator has blank text. Its 10px height is forced with !important so skin styles
        ' cannot override it.
        item.IsSeparator = True
        item.CssClass = "BaseColor"
        CType(item, System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 10px !important;")
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As Telerik.Web.UI.RadComboBoxItem
        Dim item As New Telerik.Web.UI.RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Request 'View' Access"
        ' The Value, not the display Text, identifies the chosen access level on postback. The
        ' three values are ViewAccess, ModifyAccess and AdminAccess.
        item.Value = "ViewAccess"
        item.ImageUrl = "/images/black-request-access-16.png"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As Telerik.Web.UI.RadComboBoxItem
        Dim item As New Telerik.Web.UI.RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Request 'Modify' Access"
        item.Value = "ModifyAccess"
        item.ImageUrl = "/images/black-request-access-16.png"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As Telerik.Web.UI.RadComboBoxItem
        Dim item As New Telerik.Web.UI.RadComboBoxItem()
        item.ApplyStyleSheetSkin(Me)
        item.Text = "Request 'Admin' Access"
        item.Value = "AdminAccess"
        item.ImageUrl = "/images/black-request-access-16.png"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As Telerik.Web.UI.RadComboBoxItemCollection)
        ' Items are added at fixed indexes: 0 prompt, 1 separator, 2 view, 3 modify, 4 admin.
        ' Reordering these calls changes the indexes.
        Dim promptItem As Telerik.Web.UI.RadComboBoxItem = __BuildControl__control5()
        __ctrl.Add(promptItem)
        Dim separatorItem As Telerik.Web.UI.RadComboBoxItem = __BuildControl__control6()
        __ctrl.Add(separatorItem)
        Dim viewItem As Telerik.Web.UI.RadComboBoxItem = __BuildControl__control7()
        __ctrl.Add(viewItem)
        Dim modifyItem As Telerik.Web.UI.RadComboBoxItem = __BuildControl__control8()
        __ctrl.Add(modifyItem)
        Dim adminItem As Telerik.Web.UI.RadComboBoxItem = __BuildControl__control9()
        __ctrl.Add(adminItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlMainNavActions() As Telerik.Web.UI.RadComboBox
        Dim combo As New Telerik.Web.UI.RadComboBox()
        MainNavActions = combo
        combo.ApplyStyleSheetSkin(Me)
        combo.ID = "MainNavActions"
        combo.Skin = "Metro"
        ' Fixed width of 220 pixels, whatever the container size.
        combo.Width = New System.Web.UI.WebControls.Unit(220.0R, System.Web.UI.WebControls.UnitType.Pixel)
        ' Choosing an item posts back at once. Because the combo sits inside MainPanel, that
        ' postback goes through the Ajax panel.
        combo.AutoPostBack = True
        combo.EnableScreenBoundaryDetection = True
        ' The items are filled directly into the combo's own Items collection rather than added as
        ' parsed children.
        __BuildControl__control4(combo.Items)
        Return combo
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequestListAccessDiv1() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim div As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ' Stored in the base-class field so page logic can address this block, which holds the
        ' request prompt and combo, separately from RequestListAccessDiv2.
        MyBase.RequestListAccessDiv1 = div
        div.ID = "RequestListAccessDiv1"
        Dim combo As Telerik.Web.UI.RadComboBox
        Dim parser As System.Web.UI.IParserAccessor = div
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                If you would like to request access to this Password List, please choose your preferred access level: " & vbCrLf & "                "))
        combo = __BuildControlMainNavActions()
        parser.AddParsedSubObject(combo)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " & vbCrLf & "            "))
        Return div
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequestListAccessDiv2() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim div As New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        ' Stored in the base-class field so this static advice block can be addressed apart from
        ' RequestListAccessDiv1.
        MyBase.RequestListAccessDiv2 = div
        div.ID = "RequestListAccessDiv2"
        Dim parser As System.Web.UI.IParserAccessor = div
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                If you believe should already have access to this Password List, please contact one of your Security Administrators of Passwordstate to investigate." & vbCrLf & "            "))
        Return div
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
        Dim panel As New Telerik.Web.UI.RadAjaxPanel()
        MainPanel = panel
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "MainPanel"
        Dim image As System.Web.UI.WebControls.Image
        Dim codeBlock As Telerik.Web.UI.RadCodeBlock
        Dim accessDiv1, accessDiv2 As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim parser As System.Web.UI.IParserAccessor
        ' Fills 100% of its container in both width and height.
        panel.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
        panel.Height = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
        panel.CssClass = "mainPanel"
        parser = panel
        ' Opens the innerPageContainer and paddingContainer divs. Only the final literal in this
        ' method closes them, so the literals must stay balanced as a pair.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "         <div class=""title"">"))
        image = __BuildControlImage2()
        parser.AddParsedSubObject(image)
        ' Closes the title div begun by the previous literal and opens the table cell that wraps
        ' the message and both access blocks.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;Insufficient Privileges</div> " & vbCrLf & "    <div class=""line"" style=""width: 200px;""></div>  " & vbCrLf & "        <br />" & vbCrLf & "        <table border=""0"" cellpadding=""0"" cellspacing=""0"">" & vbCrLf & "      <tr>" & vbCrLf & "        <td>" & vbCrLf & "            "))
        codeBlock = __BuildControlRadCodeBlock2()
        parser.AddParsedSubObject(codeBlock)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        accessDiv1 = __BuildControlRequestListAccessDiv1()
        parser.AddParsedSubObject(accessDiv1)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "            <br /><br />" & vbCrLf & vbCrLf & "            "))
        accessDiv2 = __BuildControlRequestListAccessDiv2()
        parser.AddParsedSubObject(accessDiv2)
        ' Closes the cell, adds two spacer rows, then closes the table and both container divs
        ' opened earlier.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </td>" & vbCrLf & "      </tr>" & vbCrLf & "      <tr>" & vbCrLf & "        <td>&nbsp;</td>" & vbCrLf & "      </tr>" & vbCrLf & "      <tr>" & vbCrLf & "        <td>&nbsp;</td>" & vbCrLf & "      </tr>" & vbCrLf & "    </table>" & vbCrLf & "       </div>" & vbCrLf & "            </div>" & vbCrLf & "    "))
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
        Dim form As New System.Web.UI.HtmlControls.HtmlForm()
        MyBase.form1 = form
        form.ID = "form1"
        Dim scriptManager As Telerik.Web.UI.RadScriptManager
        Dim panel As Telerik.Web.UI.RadAjaxPanel
        Dim parser As System.Web.UI.IParserAccessor = form
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        scriptManager = __BuildControlRadScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        ' Opens outerPageContainer, which the literal after MainPanel closes.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " & vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        "))
        panel = __BuildControlMainPanel()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
        Return form
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As error_insufficientpermissions3_aspx)
        ' Set before any child is added, so view state for the whole tree is encrypted regardless
        ' of what individual controls request.
        __ctrl.ViewStateEncryptionMode = System.Web.UI.ViewStateEncryptionMode.Always
        ' Culture is initialized before controls are built, so any culture-dependent values
        ' created during building use it.
        InitializeCulture()
        Dim head As System.Web.UI.HtmlControls.HtmlHead
        Dim form As System.Web.UI.HtmlControls.HtmlForm
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        ' Emits the doctype and opening html tag ahead of the head control. The closing tags come
        ' last, after the form.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = __BuildControlHead1()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        form = __BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base setup runs first. Then the resource pointer is set before the tree is built,
        ' because the head's code block reads from that resource during building.
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        ' Registers the two file paths collected once in the constructor for this instance.
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns off request validation for this page, so posted values reach the code without that
        ' check.
        Me.ValidateRequestMode = System.Web.UI.ValidateRequestMode.Disabled
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Fixed hash for this page type, which ASP.NET uses when checking view state posted back
        ' to this page.
        Return -2066060013
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Delegates straight to the base page lifecycle, which calls FrameworkInitialize and then
        ' renders the tree.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
