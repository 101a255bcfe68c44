' Stand-in for the connection and credential classes of the Selling Partner API client library
' (NuGet CSharpAmazonSpAPI), which is not served here. Sign-in (the LWA and AWS keys) is not
' rebuilt: whatever credentials are given are taken. Orders and Feed work on the local store.
Namespace FikaAmazonAPI
    Public Class AmazonCredential
        Public Property AccessKey As String
        Public Property SecretKey As String
        Public Property RoleArn As String
        Public Property ClientId As String
        Public Property ClientSecret As String
        Public Property RefreshToken As String
        Public Property MarketPlace As Utils.MarketPlace
    End Class

    Public Class AmazonConnection
        Private ReadOnly credential As AmazonCredential

        Public Sub New(credential As AmazonCredential, options As Object)
            Me.credential = credential
        End Sub

        Public ReadOnly Property Orders As New Services.OrderService
        Public ReadOnly Property Feed As New Services.FeedService

        Public ReadOnly Property GetCurrentMarketplace As Utils.MarketPlace
            Get
                Return credential.MarketPlace
            End Get
        End Property
    End Class
End Namespace
