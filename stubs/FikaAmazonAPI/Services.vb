' Stand-in for the Orders and Feeds services of the Selling Partner API, which can't be reached
' from here. They work on the store, a folder of this machine named by the environment variable
' SPAPI_STUB_DIR: orders.json there holds the seller's orders, each with its OrderItems, and each
' submitted feed document is kept there as feeds/<feedId>_<feedType>.xml.
Imports FikaAmazonAPI.AmazonSpApiSDK.Models.Orders
Imports FikaAmazonAPI.Utils
Imports Newtonsoft.Json

Namespace FikaAmazonAPI.Services
    Public Class OrderService
        Private Class StoredOrder
            Inherits Order
            Public Property OrderItems As New OrderItemList
        End Class

        ' orders.json is read again on each call, so edits show up on the next request.
        Private Function ReadStore() As List(Of StoredOrder)
            Dim json = File.ReadAllText(Path.Combine(Environment.GetEnvironmentVariable("SPAPI_STUB_DIR"), "orders.json"))
            Return JsonConvert.DeserializeObject(Of List(Of StoredOrder))(json, New JsonSerializerSettings With {.DateParseHandling = DateParseHandling.None})
        End Function

        Public Function GetOrders(parameters As Parameter.Order.ParameterOrderList) As OrderList
            Dim result As New OrderList
            result.AddRange(ReadStore().Where(Function(o) Date.Parse(o.PurchaseDate, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AdjustToUniversal) >= parameters.CreatedAfter AndAlso parameters.OrderStatuses.Any(Function(s) s.ToString() = o.OrderStatus)))
            Return result
        End Function

        Public Function GetOrderItems(amazonOrderId As String) As OrderItemList
            Return ReadStore().First(Function(o) o.AmazonOrderId = amazonOrderId).OrderItems
        End Function
    End Class

    Public Class FeedService
        Public Function SubmitFeed(xml As String, feedType As Constants.FeedType) As String
            Dim folder = Path.Combine(Environment.GetEnvironmentVariable("SPAPI_STUB_DIR"), "feeds")
            Directory.CreateDirectory(folder)
            Dim feedId = (Directory.GetFiles(folder).Length + 1).ToString()
            File.WriteAllText(Path.Combine(folder, feedId & "_" & feedType.ToString() & ".xml"), xml)
            Return feedId
        End Function
    End Class
End Namespace
