Namespace Passwordstate
    Public Class PasswordList
        ' The name of the list with this ID in App_Data/Data.xml, or "" when the ID is missing or names no list.
        Public Shared Function ReturnPasswordListNameWithoutPermissionCheck(passwordListID As Object) As String
            For Each list As XElement In XDocument.Load(HostingEnvironment.MapPath("~/App_Data/Data.xml")).Root.Elements("PasswordList")
                If list.@ID = CStr(passwordListID) Then Return list.@Name
            Next
            Return ""
        End Function
    End Class
End Namespace
