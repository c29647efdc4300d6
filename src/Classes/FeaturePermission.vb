Namespace Passwordstate
    Public Class FeaturePermission
        ' Whether the user with this ID holds the feature, as App_Data/Data.xml grants it.
        Public Shared Function QueryFeaturesAccess(feature As String, userID As Object) As Boolean
            For Each user As XElement In XDocument.Load(HostingEnvironment.MapPath("~/App_Data/Data.xml")).Root.Elements("User")
                If user.@ID = CStr(userID) Then Return user.Elements("Feature").Any(Function(granted) granted.Value = feature)
            Next
            Return False
        End Function
    End Class
End Namespace
