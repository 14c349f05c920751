Namespace __ASP

    Friend Class FastObjectFactory_app_web_theatresurgeryrequest_aspx_baf75564

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Builds a new page instance on every call; the private constructor leaves this as the
        ''' only entry.
        ''' </summary>
        Public Shared Function Create_ASP_theatre_theatresurgeryrequest_aspx() As Object
            Return New ASP.theatre_theatresurgeryrequest_aspx
        End Function

    End Class
End Namespace
