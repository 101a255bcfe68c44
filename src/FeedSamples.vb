Imports FikaAmazonAPI
Imports FikaAmazonAPI.ConstructFeed
Imports FikaAmazonAPI.ConstructFeed.Messages
Imports FikaAmazonAPI.Utils.Constants

''' <summary>
''' Sends stock and price updates to Amazon, each list as one feed document for the seller in
''' data.xml.
''' </summary>
Public Class FeedSamples
    ''' <summary>
    ''' The connection passed to the constructor; both methods submit through its Feed service.
    ''' </summary>
    Dim amazonConnection As AmazonConnection

    Public Sub New(ByVal amazonConn As AmazonConnection)
        amazonConnection = amazonConn
    End Sub

    Sub SubmitFeedBulkInventory(ByVal inventoryItems As List(Of InventoryMessage))
        ' Each call makes a new builder, so messages from an earlier feed never carry over. The
        ' seller ID is read from data.xml through GetSettings every time.
        Dim createDocument As New ConstructFeedService(GetSettings.SellerID, "1.02")
        createDocument.AddInventoryMessage(inventoryItems)
        ' The feed ID that SubmitFeed returns is not kept.
        amazonConnection.Feed.SubmitFeed(createDocument.GetXML(), FeedType.POST_INVENTORY_AVAILABILITY_DATA)
    End Sub

    Sub SubmitFeedBulkPRICING(ByVal priceItems As List(Of PriceMessage))
        Dim createDocument As New ConstructFeedService(GetSettings.SellerID, "1.02")
        createDocument.AddPriceMessage(priceItems)
        amazonConnection.Feed.SubmitFeed(createDocument.GetXML(), FeedType.POST_PRODUCT_PRICING_DATA)
    End Sub
End Class
