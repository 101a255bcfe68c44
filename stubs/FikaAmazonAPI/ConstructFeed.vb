' Stand-in for the feed document builder of the Selling Partner API client library: it writes the
' AmazonEnvelope XML of one Inventory or Price feed for a seller.
Namespace FikaAmazonAPI.ConstructFeed
    Public Class ConstructFeedService
        Private ReadOnly sellerId As String
        Private ReadOnly documentVersion As String
        Private messageType As String
        Private ReadOnly messages As New List(Of XElement)

        Public Sub New(sellerId As String, documentVersion As String)
            Me.sellerId = sellerId
            Me.documentVersion = documentVersion
        End Sub

        Public Sub AddInventoryMessage(items As List(Of Messages.InventoryMessage))
            messageType = "Inventory"
            For Each item In items
                AddMessage(<Inventory><SKU><%= item.SKU %></SKU><Quantity><%= item.Quantity %></Quantity></Inventory>)
            Next
        End Sub

        Public Sub AddPriceMessage(items As List(Of Messages.PriceMessage))
            messageType = "Price"
            For Each item In items
                AddMessage(<Price><SKU><%= item.SKU %></SKU><StandardPrice currency=<%= item.StandardPrice.currency %>><%= item.StandardPrice.Value %></StandardPrice></Price>)
            Next
        End Sub

        Private Sub AddMessage(content As XElement)
            messages.Add(<Message><MessageID><%= messages.Count + 1 %></MessageID><%= content %></Message>)
        End Sub

        Public Function GetXML() As String
            Return <AmazonEnvelope>
                       <Header>
                           <DocumentVersion><%= documentVersion %></DocumentVersion>
                           <MerchantIdentifier><%= sellerId %></MerchantIdentifier>
                       </Header>
                       <MessageType><%= messageType %></MessageType>
                       <%= messages %>
                   </AmazonEnvelope>.ToString()
        End Function
    End Class
End Namespace

Namespace FikaAmazonAPI.ConstructFeed.Messages
    Public Class InventoryMessage
        Public Property SKU As String
        Public Property Quantity As Integer
    End Class

    Public Class PriceMessage
        Public Property SKU As String
        Public Property StandardPrice As StandardPrice
    End Class

    Public Class StandardPrice
        Public Property currency As String
        Public Property Value As String
    End Class
End Namespace
