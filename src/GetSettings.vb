' Exposes shared read-only settings by reading a data.xml file in the application's startup folder
' and returning the text of one child element under the root Data element. Each property access
' loads and parses the file again, so edits to the file show up on the next read. A missing
' element gives an empty string. The marketplace setting turns the stored name into a value of the
' MarketPlace type by looking up a static property of that name.
Imports System.IO

Public Class GetSettings
    Public Shared ReadOnly Property LWA_Access As String
        Get
            Return GetDataFromXml("LWA_Access")
        End Get
    End Property
    Public Shared ReadOnly Property LWA_Secret As String
        Get
            Return GetDataFromXml("LWA_Secret")
        End Get
    End Property
    Public Shared ReadOnly Property AWS_Access As String
        Get
            Return GetDataFromXml("AWS_Access")
        End Get
    End Property
    Public Shared ReadOnly Property AWS_Secret As String
        Get
            Return GetDataFromXml("AWS_Secret")
        End Get
    End Property
    Public Shared ReadOnly Property RoleARN As String
        Get
            Return GetDataFromXml("RoleARN")
        End Get
    End Property
    Public Shared ReadOnly Property AppID As String
        Get
            Return GetDataFromXml("AppID")
        End Get
    End Property
    Public Shared ReadOnly Property RegionID As String
        Get
            Return GetDataFromXml("RegionID")
        End Get
    End Property
    Public Shared ReadOnly Property RefreshToken As String
        Get
            Return GetDataFromXml("RefreshToken")
        End Get
    End Property
    Public Shared ReadOnly Property SellerID As String
        Get
            Return GetDataFromXml("SellerID")
        End Get
    End Property
    Public Shared ReadOnly Property MarketplaceID As FikaAmazonAPI.Utils.MarketPlace
        Get
            Dim marketplaceName = GetDataFromXml("MarketplaceID")
            ' An empty or unmatched name makes GetProperty return Nothing, so the GetValue call
            ' then throws instead of returning a default.
            Return DirectCast(GetType(FikaAmazonAPI.Utils.MarketPlace).GetProperty(marketplaceName).GetValue(Nothing), FikaAmazonAPI.Utils.MarketPlace)
        End Get
    End Property
    ''' <summary>
    ''' The key is joined straight into the XPath, so "RegionID" selects /Data/RegionID and must be
    ''' a valid element name. Load throws if the file is missing or not well-formed XML.
    ''' </summary>
    Private Shared Function GetDataFromXml(key As String) As String
        Dim value As String
        Dim xmlFilePath As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "data.xml")
        Dim xmlDoc As New System.Xml.XmlDocument()
        xmlDoc.Load(xmlFilePath)
        ' Only the first matching element is used, so any later duplicates are ignored.
        Dim node As System.Xml.XmlNode = xmlDoc.SelectSingleNode("/Data/" & key)
        If node IsNot Nothing Then
            value = node.InnerText
        Else
            value = ""
        End If
        Return value
    End Function

    Public Shared ReadOnly Property GetMarketplaces As String()
        Get
            ' A new array is built on every access, so a caller that changes it does not affect
            ' later reads.
            Return New String() {
            "Belgium", "Singapore", "SaudiArabia", "India", "UnitedArabEmirates",
            "Turkey", "Poland", "Egypt", "Sweden", "Italy", "Germany", "Netherlands",
            "Australia", "Japan", "UnitedKingdom", "Spain", "Brazil", "Mexico",
            "Canada", "US", "France"
        }
        End Get
    End Property
End Class
