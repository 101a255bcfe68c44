' Stand-in for the order models and order search parameters of the Selling Partner API client
' library: the fields of an order and of its items that the program reads, in the shape that the
' store's orders.json is written in.
Namespace FikaAmazonAPI.AmazonSpApiSDK.Models.Orders
    Public Class OrderList
        Inherits List(Of Order)
    End Class

    Public Class Order
        Public Property AmazonOrderId As String
        ' ISO 8601 text, as the API sends it, e.g. 2026-12-13T10:00:00Z.
        Public Property PurchaseDate As String
        Public Property OrderStatus As String
        Public Property BuyerInfo As BuyerInfo
        Public Property ShipServiceLevel As String
        Public Property ShippingAddress As Address
        Public Property SalesChannel As String
        Public Property FulfillmentChannel As String
        Public Property OrderTotal As Money
    End Class

    Public Class BuyerInfo
        Public Property BuyerEmail As String
    End Class

    Public Class Address
        Public Property City As String
        Public Property StateOrRegion As String
        Public Property PostalCode As String
        Public Property CountryCode As String
    End Class

    Public Class OrderItemList
        Inherits List(Of OrderItem)
    End Class

    Public Class OrderItem
        Public Property OrderItemId As String
        Public Property SellerSKU As String
        Public Property Title As String
        Public Property QuantityOrdered As Integer?
        Public Property ItemPrice As Money
        Public Property ItemTax As Money
        Public Property ShippingPrice As Money
        Public Property ShippingTax As Money
        Public Property PromotionDiscount As Money
    End Class

    Public Class Money
        Public Property CurrencyCode As String
        Public Property Amount As String
    End Class
End Namespace

Namespace FikaAmazonAPI.Parameter.Order
    Public Class ParameterOrderList
        Public Property CreatedAfter As Date
        Public Property OrderStatuses As List(Of Utils.Constants.OrderStatuses)
    End Class
End Namespace
