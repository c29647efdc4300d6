' Stand-in for Telerik's ASP.NET controls, which no package registry serves: only the types and members
' that the page uses. The combo box renders a plain drop-down and does the real posting and selection.
Namespace Telerik.Web.UI

    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    Public Class RadCodeBlock
        Inherits Control
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    ' An option of the drop-down. Items are child controls of their combo box, so what the page sets on
    ' them, such as Enabled, is kept in view state across postbacks.
    Public Class RadComboBoxItem
        Inherits WebControl

        Public Property Text As String = ""
        Public Property Value As String = ""
        Public Property ImageUrl As String
        Public Property IsSeparator As Boolean

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Option
            End Get
        End Property

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Value, Value)
            If CType(Parent, RadComboBox).SelectedItem Is Me Then writer.AddAttribute(HtmlTextWriterAttribute.Selected, "selected")
            If IsSeparator Then writer.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled")
            MyBase.AddAttributesToRender(writer)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            writer.WriteEncodedText(Text)
        End Sub
    End Class

    Public Class RadComboBoxItemCollection
        Private ReadOnly owner As RadComboBox

        Public Sub New(owner As RadComboBox)
            Me.owner = owner
        End Sub

        Public Sub Add(item As RadComboBoxItem)
            owner.Controls.Add(item)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As RadComboBoxItem
            Get
                Return CType(owner.Controls(index), RadComboBoxItem)
            End Get
        End Property
    End Class

    Public Class RadComboBoxSelectedIndexChangedEventArgs
        Inherits EventArgs
    End Class

    ' A drop-down whose choice is posted under its UniqueID. The separator and disabled items cannot be
    ' chosen; a posted choice that differs from the one kept in view state raises SelectedIndexChanged.
    Public Class RadComboBox
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Event SelectedIndexChanged(sender As Object, e As RadComboBoxSelectedIndexChangedEventArgs)

        Public Property Skin As String
        Public Property AutoPostBack As Boolean
        Public Property EnableScreenBoundaryDetection As Boolean
        Public ReadOnly Property Items As New RadComboBoxItemCollection(Me)

        Private Property SelectedIndex As Integer
            Get
                Return If(ViewState("SelectedIndex"), 0)
            End Get
            Set(value As Integer)
                ViewState("SelectedIndex") = value
            End Set
        End Property

        Friend ReadOnly Property SelectedItem As RadComboBoxItem
            Get
                Return Items(SelectedIndex)
            End Get
        End Property

        Public ReadOnly Property SelectedValue As String
            Get
                Return SelectedItem.Value
            End Get
        End Property

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Select
            End Get
        End Property

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            If AutoPostBack Then writer.AddAttribute(HtmlTextWriterAttribute.Onchange, Page.ClientScript.GetPostBackEventReference(Me, ""))
            MyBase.AddAttributesToRender(writer)
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As Specialized.NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            For index As Integer = 0 To Controls.Count - 1
                If Items(index).Value = postCollection(postDataKey) AndAlso Items(index).Enabled AndAlso Not Items(index).IsSeparator Then
                    Dim changed As Boolean = index <> SelectedIndex
                    SelectedIndex = index
                    Return changed
                End If
            Next
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
            RaiseEvent SelectedIndexChanged(Me, New RadComboBoxSelectedIndexChangedEventArgs())
        End Sub
    End Class

End Namespace
