' Stand-in for the Utils namespace of the Selling Partner API client library: the marketplaces
' with their currencies, and the order statuses and feed types that the program asks for.
Namespace FikaAmazonAPI.Utils
    Public Class MarketPlace
        Public ReadOnly Property CurrencyCode As String

        Private Sub New(currencyCode As String)
            Me.CurrencyCode = currencyCode
        End Sub

        Public Shared ReadOnly Property Belgium As New MarketPlace("EUR")
        Public Shared ReadOnly Property Singapore As New MarketPlace("SGD")
        Public Shared ReadOnly Property SaudiArabia As New MarketPlace("SAR")
        Public Shared ReadOnly Property India As New MarketPlace("INR")
        Public Shared ReadOnly Property UnitedArabEmirates As New MarketPlace("AED")
        Public Shared ReadOnly Property Turkey As New MarketPlace("TRY")
        Public Shared ReadOnly Property Poland As New MarketPlace("PLN")
        Public Shared ReadOnly Property Egypt As New MarketPlace("EGP")
        Public Shared ReadOnly Property Sweden As New MarketPlace("SEK")
        Public Shared ReadOnly Property Italy As New MarketPlace("EUR")
        Public Shared ReadOnly Property Germany As New MarketPlace("EUR")
        Public Shared ReadOnly Property Netherlands As New MarketPlace("EUR")
        Public Shared ReadOnly Property Australia As New MarketPlace("AUD")
        Public Shared ReadOnly Property Japan As New MarketPlace("JPY")
        Public Shared ReadOnly Property UnitedKingdom As New MarketPlace("GBP")
        Public Shared ReadOnly Property Spain As New MarketPlace("EUR")
        Public Shared ReadOnly Property Brazil As New MarketPlace("BRL")
        Public Shared ReadOnly Property Mexico As New MarketPlace("MXN")
        Public Shared ReadOnly Property Canada As New MarketPlace("CAD")
        Public Shared ReadOnly Property US As New MarketPlace("USD")
        Public Shared ReadOnly Property France As New MarketPlace("EUR")
    End Class

    Public Class Constants
        Public Enum OrderStatuses
            Pending
            Unshipped
            PartiallyShipped
            Shipped
            Canceled
            InvoiceUnconfirmed
            PendingAvailability
        End Enum

        ''' <summary>
        ''' The library's FeedType enum lists many more feed types; this stub declares only the two
        ''' that FeedSamples submits.
        ''' </summary>
        Public Enum FeedType
            POST_INVENTORY_AVAILABILITY_DATA
            POST_PRODUCT_PRICING_DATA
        End Enum
    End Class
End Namespace
