Namespace Passwordstate
    Public Class Common
        ' The site's CSS styling for the page head: the base colour from the BaseColor setting in web.config.
        Public Shared Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">" & Environment.NewLine &
                "    .BaseColor { background-color: " & WebConfigurationManager.AppSettings("BaseColor") & " !important; }" & Environment.NewLine &
                "</style>"
        End Function
    End Class
End Namespace
