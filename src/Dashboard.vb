' Downloads recent Amazon orders into tab-separated import files and sends stock and price updates
' from a text file, all from one Windows Forms dashboard. A fetch, started by a button or the
' timer, first reloads the order ids seen in the last week from history.txt. It then requests
' orders of one chosen status from the past three days and expands each order into one row per
' item. saveTheResults writes only the rows whose order id is not yet in history, then rewrites
' history.txt. The inventory run reads outbound\inventory.txt, picks a layout from its header,
' submits feeds and archives the file.
Imports System.IO
Imports System.Xml

Imports FikaAmazonAPI
Imports FikaAmazonAPI.ConstructFeed
Imports FikaAmazonAPI.ConstructFeed.Messages

''' <summary>
''' The form keeps all of its state in fields and list boxes. lstHistory, lstAddToHistory,
''' lstOrderIDs and lstAmazonOrders act as in-memory tables: the fetch fills them and saveTheResults
''' reads them.
''' </summary>
Public Class Dashboard
    ''' <summary>
    ''' Parts of the start date used by the expiry check in Button2_Click_1. yrr, dlm and mnt are
    ''' set in Dashboard_Load and daa in LoadDataFromXml, so a fetch needs the form to have loaded
    ''' first.
    ''' </summary>
    Dim yrr As String = ""
    Dim dlm As String = ""
    ''' <summary>
    ''' Column positions of the 46 named fields in each tab-separated order row. They must match the
    ''' order of the header built in Button2_Click_1, because summary rows are split and read back
    ''' through these same indexes. dt_diff is not a column; it holds the day count from the expiry
    ''' check.
    ''' </summary>
    Dim dt_diff As Integer = 0, order_id As Integer = 0, order_item_id As Integer = 1, purchase_date As Integer = 2, payments_date As Integer = 3, buyer_email As Integer = 4, buyer_name As Integer = 5, buyer_phone_number As Integer = 6, sku As Integer = 7, product_name As Integer = 8, quantity_purchased As Integer = 9, currency As Integer = 10, item_price As Integer = 11, item_tax As Integer = 12, shipping_price As Integer = 13, shipping_tax As Integer = 14, gift_wrap_price As Integer = 15, gift_wrap_tax As Integer = 16, ship_service_level As Integer = 17, ship_service_name As Integer = 18, recipient_name As Integer = 19, ship_address_1 As Integer = 20, ship_address_2 As Integer = 21, ship_address_3 As Integer = 22, ship_city As Integer = 23, ship_state As Integer = 24, ship_postal_code As Integer = 25, ship_country As Integer = 26, ship_phone_number As Integer = 27, gift_wrap_type As Integer = 28, gift_message_text As Integer = 29, item_promotion_discount As Integer = 30, item_promotion_id As Integer = 31, ship_promotion_discount As Integer = 32, ship_promotion_id As Integer = 33, delivery_start_date As Integer = 34, delivery_end_date As Integer = 35, delivery_time_zone As Integer = 36, delivery_Instructions As Integer = 37, sales_channel As Integer = 38, order_channel As Integer = 39, order_channel_instance As Integer = 40, external_order_id As Integer = 41, is_business_order As Integer = 42, purchase_order_number As Integer = 43, price_designation As Integer = 44, is_prime As Integer = 45
    Dim mnt As String = ""
    ''' <summary>
    ''' Folder the program runs from; every file and folder name is appended to it directly, with no
    ''' separator added.
    ''' </summary>
    Dim mypath As String = System.AppDomain.CurrentDomain.BaseDirectory
    Dim daa As String = ""
    ''' <summary>
    ''' Number of Timer1 ticks between automatic runs. tmrCount counts ticks since the last run, and
    ''' nxtFire is the number left, which is shown in lblNextFiring.
    ''' </summary>
    Private tmrMinutes As Integer = 10
    Private tmrCount As Integer = 0
    Private nxtFire As Integer = 0
    ''' <summary>
    ''' Set when a file named _debug exists beside the program; it makes most steps of a fetch show
    ''' a message box first.
    ''' </summary>
    Private debugg As Boolean = False
    ''' <summary>
    ''' Only the length of this string is used, as the day limit of the expiry check.
    ''' </summary>
    Dim durrate As String = "adifelleiniu76-oje-876yt-09iht"
    Dim perDt As String = ""
    ''' <summary>
    ''' The single order status to request. Values 1 to 7 match the radio buttons and the Select
    ''' Case in Button2_Click_1; any other value adds no status to the request.
    ''' </summary>
    Private OrderStatusToRequest As Integer = 1

    ''' <summary>
    ''' Writes the rows of lstAmazonOrders that are not duplicates to a timestamped file in inbound.
    ''' It then rewrites history.txt from the kept history plus this run's new order ids, and
    ''' reports the count. It runs only after a fetch pass succeeds.
    ''' </summary>
    Sub saveTheResults()
        Dim row As Integer = 0, s1 As String = ""
        Dim ordersFileID As Integer = FreeFile()
        ' The | is a placeholder that is replaced by the current time. Colons, slashes, spaces and
        ' backslashes become underscores so the timestamp can stand in a file name.
        Dim outFileName As String = mypath + "inbound\ORDERS_|.txt"
        Dim datestr As String = Now().ToString
        datestr = Replace(datestr, ":", "_")
        datestr = Replace(datestr, "/", "_")
        datestr = Replace(datestr, " ", "_")
        datestr = Replace(datestr, "\", "_")
        outFileName = Replace(outFileName, "|", datestr)
        Dim lineCount As Integer = 0

        ' Row 0 is the header, so more than one item means at least one item row exists. With only
        ' the header, no file is opened and lineCount stays 0.
        If lstAmazonOrders.Items.Count > 1 Then
            FileOpen(ordersFileID, outFileName, OpenMode.Output)
            row = 0
            While row <= lstAmazonOrders.Items.Count - 1
                ' Items are read by selecting each one in turn, which also moves the visible
                ' selection in the list.
                lstAmazonOrders.SelectedIndex = row
                s1 = lstAmazonOrders.SelectedItem
                ' The header passes this test too, because its first field is not in history, so
                ' it is always the first line written and counted.
                If WriteThisOne(s1) = True Then
                    Print(ordersFileID, s1 + vbCrLf)
                    lineCount += 1
                End If
                row += 1
            End While
            FileClose(ordersFileID)
        End If
        ' A count of 1 means only the header was written, because every item belonged to an order
        ' already in history, so the header-only file is deleted.
        If lineCount = 1 Then Kill(outFileName)
        ' Write the History list
        Dim historyFileID As Integer = FreeFile()
        Dim historyFileName As String = mypath + "history.txt"
        Dim x As Integer = 0
        ' OpenMode.Output replaces the file. Because lstHistory holds only the lines
        ' LoadHistoricalData kept, entries a week old or older disappear here.
        FileOpen(historyFileID, historyFileName, OpenMode.Output)
        'each time, truncate the historical file of records older than 7?? days
        'to limit its size and lines to search
        Dim lineWrite As String = ""
        x = 0
        While x <= lstHistory.Items.Count - 1
            lstHistory.SelectedIndex = x
            lineWrite = lstHistory.SelectedItem
            ' WriteThisOne also records the header's first field as a new id; lines containing
            ' order-id are skipped so that entry never reaches the file.
            If InStr(lineWrite, "order-id") < 1 Then
                Print(historyFileID, lineWrite & vbCrLf)
            End If
            x += 1
        End While
        x = 0
        While x <= lstAddToHistory.Items.Count - 1
            lstAddToHistory.SelectedIndex = x
            lineWrite = lstAddToHistory.SelectedItem
            If InStr(lineWrite, "order-id") < 1 Then
                Print(historyFileID, lineWrite & vbCrLf)
            End If
            x += 1
        End While
        FileClose(historyFileID)
        ' lineCount - 1 leaves out the header, and a run with no orders counts 0. It counts item
        ' rows, not orders.
        txtProcessed.Text = "Order import complete > " & Now().ToString & " Number of New Orders Found > " & Math.Max(lineCount - 1, 0)
    End Sub

    ''' <summary>
    ''' Returns True when the row's first field, the order id, is found in no lstHistory line, and
    ''' in that case records the id with today's date in lstAddToHistory. Only lstHistory is
    ''' searched, not lstAddToHistory, so every item row of a new order passes and each adds its own
    ''' history line.
    ''' </summary>
    Function WriteThisOne(ByVal myLineToWrite As String) As Boolean
        Dim result As Boolean = True
        Dim s() = Split(myLineToWrite, vbTab)
        ' this seemingly simple thing can print a million records out of 
        ' history to the extent it keeps growing. We will enstitute a 7 day
        ' rolling window to purge old records out and improve performance.
        Dim x As Integer = 0
        While x <= lstHistory.Items.Count - 1
            lstHistory.SelectedIndex = x
            ' InStr matches the id anywhere in the history line, so any line that contains the id
            ' as a substring marks the row as a duplicate.
            If InStr(lstHistory.SelectedItem, s(0)) > 0 Then
                ' duplicate order
                result = False
                ' Jumping past the Add keeps a duplicate from being recorded a second time.
                GoTo breaker
            End If
            x += 1
        End While
        If result = True Then
            lstAddToHistory.Items.Add(Now.ToShortDateString + vbTab + s(0))
        End If
breaker:
        Return result
    End Function

    ''' <summary>
    ''' Runs at startup and again after credentials are saved, so each step here must cope with
    ''' running twice.
    ''' </summary>
    Private Sub Dashboard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim str() As String

        ' A saved status choice replaces the default of 1. Val keeps only a leading number, so
        ' unreadable text gives 0 and no radio button is checked below.
        If Dir(mypath & "OrderType.txt") > "" Then
            Dim F As Integer = FreeFile()
            FileOpen(F, mypath & "OrderType.txt", OpenMode.Input)
            Dim statusLine = LineInput(F).Replace("ï»¿", "")
            OrderStatusToRequest = Val(statusLine)
            FileClose(F)
        End If

        If Dir(mypath & "_debug") > "" Then
            debugg = True
        End If

        ' Checking a button raises its CheckedChanged handler, which sets OrderStatusToRequest to
        ' the same number.
        Select Case OrderStatusToRequest
            Case 1
                RadioButton3.Checked = True
            Case 2
                RadioButton4.Checked = True
            Case 3
                RadioButton5.Checked = True
            Case 4
                RadioButton6.Checked = True
            Case 5
                RadioButton7.Checked = True
            Case 6
                RadioButton8.Checked = True
            Case 7
                RadioButton9.Checked = True
        End Select

        ' Together with mnt, daa and dlm, this sets the parts of the start date used by the expiry
        ' check.
        yrr = "25"

        ' The archive and failed subfolders are created only together with their parent; if
        ' inbound or outbound already exists, its subfolders are not checked.
        If Not IO.Directory.Exists(mypath & "inbound") Then
            Try
                MkDir(mypath & "inbound")
                MkDir(mypath & "inbound\archive")
                MkDir(mypath & "inbound\failed")
            Catch ex As Exception
                MsgBox("Problem creating path, check permissions")
            End Try
        End If

        dlm = "/"

        If Not IO.Directory.Exists(mypath & "outbound") Then
            Try
                MkDir(mypath & "outbound")
                MkDir(mypath & "outbound\archive")
                MkDir(mypath & "outbound\failed")
            Catch ex As Exception
                MsgBox("Problem creating path, check permissions")
            End Try
        End If

        ' Fills the credential boxes and txtMarketplaceID from data.xml, and also sets daa.
        LoadDataFromXml() ' Call the method to load data

        mnt = "10"
        str = GetSettings.GetMarketplaces
        ' Dashboard_Load runs again after Save Credentials, and the list is only filled once.
        If cmMarketplaceID.Items.Count = 0 Then cmMarketplaceID.Items.AddRange(str)
        ' Selects the list entry whose text equals the saved marketplace id. When the index
        ' changes, SelectedIndexChanged copies the entry back to txtMarketplaceID.
        cmMarketplaceID.SelectedItem = txtMarketplaceID.Text
        Me.cmMarketplaceID.Text = cmMarketplaceID.SelectedItem
        ' Shows the full tick count until the first automatic run.
        lblNextFiring.Text = tmrMinutes.ToString

        Try
            Dim dt2 As Date = Date.Parse("8/30/2023")
        Catch ex As Exception
            Dim dt2 As Date = Date.Parse("30/8/2023")
        End Try
    End Sub

    ''' <summary>
    ''' Reads data.xml from the startup folder. Only elements directly under a Data root are read
    ''' and unknown names are ignored. A missing file changes nothing, and any other root name shows
    ''' a message.
    ''' </summary>
    Private Sub LoadDataFromXml()
        Dim filePath As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "data.xml")

        daa = "14"

        If File.Exists(filePath) Then
            Dim xmlDoc As New XmlDocument()
            Dim xmlRoot As XmlElement

            ' With no resolver, Load does not fetch external DTDs or entities the file refers to.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(filePath) ' Load the XML file
            xmlRoot = xmlDoc.DocumentElement ' Get the root element

            If xmlRoot.Name = "Data" Then
                For Each node As XmlNode In xmlRoot.ChildNodes
                    If TypeOf node Is XmlElement Then
                        Dim element As XmlElement = CType(node, XmlElement)
                        ' Retrieve the values of specific child elements
                        Select Case element.Name
                            Case "LWA_Access"
                                TxtLWA_Access.Text = element.InnerText
                            Case "LWA_Secret"
                                Txt_LWA_Secret.Text = element.InnerText
                            Case "AWS_Access"
                                TxtAWS_Access.Text = element.InnerText
                            Case "AWS_Secret"
                                TxtAWS_Secret.Text = element.InnerText
                            Case "RoleARN"
                                TxtRoleARN.Text = element.InnerText
                            Case "AppID"
                                TxtAppID.Text = element.InnerText
                            Case "RegionID"
                                TxtRegionID.Text = element.InnerText
                            Case "RefreshToken"
                                RefreshToken.Text = element.InnerText
                            Case "SellerID"
                                TxtSellerID.Text = element.InnerText
                            Case "MarketplaceID"
                                ' The id goes both to the combo box text and to txtMarketplaceID;
                                ' Dashboard_Load later selects the matching list entry from
                                ' txtMarketplaceID.
                                cmMarketplaceID.SelectedText = element.InnerText
                                txtMarketplaceID.Text = element.InnerText

                        End Select


                    End If
                Next
            Else
                MessageBox.Show("Invalid XML format.")
            End If


        End If
    End Sub

    ''' <summary>
    ''' Fills lstHistory from history.txt with the lines still inside the seven-day window. Each
    ''' line is a date, a tab and an order id, as written by WriteThisOne. A missing file leaves
    ''' lstHistory empty, so every fetched order counts as new.
    ''' </summary>
    Sub LoadHistoricalData()
        If debugg = True Then MsgBox("LoadHistoricalData")
        Dim historyFileID As Integer = FreeFile()
        Dim historyFileName As String = mypath & "history.txt"
        If IO.File.Exists(historyFileName) Then
            Dim oldestDate As DateTime = Now().Date()
            Dim loadDate As DateTime = Now().Date()
            Dim a As String = ""
            FileOpen(historyFileID, historyFileName, OpenMode.Input)
            ' A read error shows the exception, and the lines read so far stay in lstHistory; the
            ' file is closed either way.
            Try
                Do Until EOF(historyFileID)
                    a = LineInput(historyFileID)
                    If a <> "" Then
                        ' The date is parsed with the current culture, matching the
                        ' ToShortDateString used when it was written. A line whose date fails to
                        ' parse is kept, so its order is not downloaded again.
                        ' Keeps lines less than 7 days old. Orders are fetched from the last 3
                        ' days only, so any order that can come back is still in history.
                        If Not Date.TryParse(Split(a, vbTab)(0), loadDate) OrElse DateDiff(DateInterval.Day, loadDate, oldestDate) < 7 Then
                            lstHistory.Items.Add(a)
                        End If
                    End If
                Loop
            Catch Ex As Exception
                MsgBox(Ex.ToString)
            End Try
            FileClose(historyFileID)
        End If
    End Sub

    ''' <summary>
    ''' Runs one fetch. It checks the expiry window and requests orders of one status created in the
    ''' last three days. It builds a summary row per order in lstOrderIDs, expands each into one row
    ''' per item in lstAmazonOrders, and hands the rows to saveTheResults. Timer1_Tick also calls
    ''' it, with Nothing arguments.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        ' Reads the latest order status downloaded
        If Dir(mypath & "OrderType.txt") > "" Then
            Dim F As Integer = FreeFile()
            FileOpen(F, mypath & "OrderType.txt", OpenMode.Input)
            Dim statusLine = LineInput(F).Replace("ï»¿", "")
            ' When OrderType.txt exists, its value replaces the radio button choice for this run,
            ' so a new choice lasts only once Button5 has saved it.
            OrderStatusToRequest = Val(statusLine)
            FileClose(F)
        End If

        ' Any exception in the fetch is logged and followed by a 3 second wait. The whole block
        ' then restarts: both lists are cleared and history is reloaded. After the third failed
        ' pass the run ends without saving, so the form and the timer carry on.
        Dim failedPasses As Integer = 0
        While True
            Try
                If debugg = True Then MsgBox("lstAddToHistory")
                lstAddToHistory.Items.Clear()

                If debugg = True Then MsgBox("Clear History")
                lstHistory.Items.Clear()

                If debugg = True Then MsgBox("Load History")
                ' History is reloaded on every pass, so the ids saved by the previous run are
                ' known before duplicates are checked.
                LoadHistoricalData()

                If debugg = True Then MsgBox("Create Amazon Connection")
                Dim td2 As Date = Now
                If debugg = True Then MsgBox(td2)
                Dim sd2 As Date
                Try
                    ' The start date is built from the date fields in one order. If the current
                    ' culture cannot convert that text, the day and month are swapped and it is
                    ' tried again.
                    sd2 = Convert.ToDateTime(mnt & dlm & daa & dlm & "20" & yrr)
                Catch ex As Exception
                    sd2 = Convert.ToDateTime(daa & dlm & mnt & dlm & "20" & yrr)
                End Try

                If debugg = True Then MsgBox(sd2)
                ' Whole days from the start date to now.
                dt_diff = CType(DateDiff("d", sd2, td2), Integer)
                If debugg = True Then MsgBox("DateDiff = " & dt_diff)
                ' Past the day limit, a message is shown and End stops the whole program. Within
                ' the last 7 days before the limit, a warning is shown and the fetch continues.
                If dt_diff > Len(durrate) Then
                    MsgBox("This app has expired, contact DorreRia to renew. support@vendor.example")
                    End
                ElseIf dt_diff > (Len(durrate) - 7) Then
                    MsgBox("This app expires soon, contact DorreRia to renew. support@vendor.example")
                End If
                ' A new connection is built on every pass from the stored credential values.
                Dim amazonConn As New AmazonConnection(New AmazonCredential() With {.AccessKey = GetSettings.AWS_Access, .SecretKey = GetSettings.AWS_Secret, .RoleArn = GetSettings.RoleARN, .ClientId = GetSettings.LWA_Access, .ClientSecret = GetSettings.LWA_Secret, .RefreshToken = GetSettings.RefreshToken, .MarketPlace = GetSettings.MarketplaceID}, Nothing)


                If debugg = True Then MsgBox("serachOrderList")

                ' Example to fetch the orders within 3 days
                Dim searchOrderList As New FikaAmazonAPI.Parameter.Order.ParameterOrderList
                If debugg = True Then MsgBox("serachOrderList created")

                ' The window is measured from UTC now, not from local time.
                searchOrderList.CreatedAfter = DateTime.UtcNow.AddDays(-3)
                If debugg = True Then MsgBox("create after finished")

                searchOrderList.OrderStatuses = New List(Of Utils.Constants.OrderStatuses)
                If debugg = True Then MsgBox("order statuses list created")

                ' Exactly one status is added; a value outside 1 to 7 leaves the status list
                ' empty.
                Select Case OrderStatusToRequest
                    Case 1
                        searchOrderList.OrderStatuses.Add(Utils.Constants.OrderStatuses.Shipped)
                    Case 2
                        searchOrderList.OrderStatuses.Add(Utils.Constants.OrderStatuses.Unshipped)
                    Case 3
                        searchOrderList.OrderStatuses.Add(Utils.Constants.OrderStatuses.Pending)
                    Case 4
                        searchOrderList.OrderStatuses.Add(Utils.Constants.OrderStatuses.PendingAvailability)
                    Case 5
                        searchOrderList.OrderStatuses.Add(Utils.Constants.OrderStatuses.PartiallyShipped)
                    Case 6
                        searchOrderList.OrderStatuses.Add(Utils.Constants.OrderStatuses.Canceled)
                    Case 7
                        searchOrderList.OrderStatuses.Add(Utils.Constants.OrderStatuses.InvoiceUnconfirmed)
                End Select
                If debugg = True Then MsgBox("orders using connectin next")

                Dim orders As AmazonSpApiSDK.Models.Orders.OrderList = amazonConn.Orders.GetOrders(searchOrderList)
                If debugg = True Then MsgBox("Show Orders Count")
                txtProcessed.Text = "Orders to check or import > " & orders.Count.ToString
                lstOrderIDs.Items.Clear()
                ' Both output lists are cleared only after GetOrders returns, so a failure there
                ' leaves the previous run's rows on screen.
                lstAmazonOrders.Items.Clear()
                Dim headerLine As String = ""
                ' Column names in the same order as the index fields declared at the top of the
                ' class.
                headerLine = "order-id" + vbTab +
"order-item-id" + vbTab +
"purchase-date" + vbTab +
"payments-date" + vbTab +
"buyer-email" + vbTab +
"buyer-name" + vbTab +
"buyer-phone-number" + vbTab +
"sku" + vbTab +
"product-name" + vbTab +
"quantity-purchased" + vbTab +
"currency" + vbTab +
"item-price" + vbTab +
"item-tax" + vbTab +
"shipping-price" + vbTab +
"shipping-tax" + vbTab +
"gift-wrap-price" + vbTab +
"gift-wrap-tax" + vbTab +
"ship-service-level" + vbTab +
"ship-service-name" + vbTab +
"recipient-name" + vbTab +
"ship-address-1" + vbTab +
"ship-address-2" + vbTab +
"ship-address-3" + vbTab +
"ship-city" + vbTab +
"ship-state" + vbTab +
"ship-postal-code" + vbTab +
"ship-country" + vbTab +
"ship-phone-number" + vbTab +
"gift-wrap-type" + vbTab +
"gift-message-text" + vbTab +
"item-promotion-discount" + vbTab +
"item-promotion-id" + vbTab +
"ship-promotion-discount" + vbTab +
"ship-promotion-id" + vbTab +
"delivery-start-date" + vbTab +
"delivery-end-date" + vbTab +
"delivery-time-zone" + vbTab +
"delivery-Instructions" + vbTab +
"sales-channel" + vbTab +
"order-channel" + vbTab +
"order-channel-instance" + vbTab +
"external-order-id" + vbTab +
"is-business-order" + vbTab +
"purchase-order-number" + vbTab +
"price-designation" + vbTab +
"is-prime"
                ' The header is row 0 of lstAmazonOrders; saveTheResults relies on it when it
                ' counts rows and when it deletes a header-only file.
                lstAmazonOrders.Items.Add(headerLine)
                Dim i As Integer = 0
                While i <= orders.Count - 1
                    ' Create a blank record to hold all this information
                    Dim line_i = 0
                    ' Indices run from 0 to 46, and index 46 is never filled, so each summary row
                    ' ends with a tab and an empty field. These rows are split again below and
                    ' read through orderFields(x) with the same index constants. Order-level fields
                    ' must therefore keep their positions.
                    Dim lline_i(46) As String
                    While line_i <= 45
                        lline_i(line_i) = ""
                        line_i += 1
                    End While

                    ' The fields left empty here do not come from the order list; the item-level
                    ' fields are filled in the second pass.
                    lline_i(order_id) = orders(i).AmazonOrderId
                    lline_i(purchase_date) = orders(i).PurchaseDate
                    lline_i(payments_date) = ""
                    lline_i(buyer_email) = orders(i).BuyerInfo.BuyerEmail
                    lline_i(buyer_name) = ""
                    lline_i(buyer_phone_number) = ""
                    lline_i(shipping_price) = ""
                    lline_i(shipping_tax) = ""
                    lline_i(gift_wrap_price) = ""
                    lline_i(gift_wrap_tax) = ""

                    lline_i(ship_service_level) = orders(i).ShipServiceLevel

                    lline_i(ship_service_name) = ""
                    lline_i(recipient_name) = ""
                    lline_i(ship_address_1) = ""
                    lline_i(ship_address_2) = ""
                    lline_i(ship_address_3) = ""
                    ' ShippingAddress can be Nothing, and reading a member of Nothing throws. Each
                    ' empty Catch leaves that field blank and lets the order through.
                    Try
                        lline_i(ship_city) = orders(i).ShippingAddress.City
                    Catch ex As Exception
                    End Try
                    Try
                        lline_i(ship_state) = orders(i).ShippingAddress.StateOrRegion
                    Catch ex As Exception
                    End Try
                    Try
                        lline_i(ship_postal_code) = orders(i).ShippingAddress.PostalCode
                    Catch ex As Exception

                    End Try
                    Try
                        lline_i(ship_country) = orders(i).ShippingAddress.CountryCode
                    Catch ex As Exception
                    End Try
                    lline_i(ship_phone_number) = ""
                    lline_i(gift_wrap_type) = ""
                    lline_i(gift_message_text) = ""
                    lline_i(item_promotion_id) = ""
                    lline_i(ship_promotion_discount) = ""
                    lline_i(ship_promotion_id) = ""
                    lline_i(delivery_start_date) = ""
                    lline_i(delivery_end_date) = ""
                    lline_i(delivery_time_zone) = ""
                    lline_i(delivery_Instructions) = ""
                    lline_i(sales_channel) = orders(i).SalesChannel
                    lline_i(order_channel) = orders(i).FulfillmentChannel
                    lline_i(order_channel_instance) = ""
                    lline_i(external_order_id) = ""
                    lline_i(is_business_order) = ""
                    lline_i(purchase_order_number) = ""
                    lline_i(price_designation) = ""
                    ' The is-prime column carries the order total amount, or the text Null when
                    ' the total cannot be read; the item rows copy it unchanged.
                    Try
                        lline_i(is_prime) = orders(i).OrderTotal.Amount
                    Catch ex As Exception
                        lline_i(is_prime) = "Null"
                    End Try
                    Dim orderLine As String = ""
                    Dim ii As Integer = 0
                    While ii <= 45
                        orderLine = orderLine & lline_i(ii) & vbTab
                        ii += 1
                    End While
                    ' Appending index 46 last gives 47 fields joined by 46 tabs, so Split returns
                    ' an array long enough for every index constant.
                    orderLine = orderLine & lline_i(46)
                    lstOrderIDs.Items.Add(orderLine)
                    i += 1
                End While

                Dim orderIndex As Integer = 0
                Dim itemIndex As Integer = 0
                Dim s1 As String
                ' Second pass: each summary row is split back into fields, and its order id drives
                ' one GetOrderItems call.
                While orderIndex <= lstOrderIDs.Items.Count - 1
                    lstOrderIDs.SelectedIndex = orderIndex
                    s1 = lstOrderIDs.SelectedItem
                    Dim orderFields() As String = Split(s1, vbTab)

                    ' Get order items
                    Dim orderItems As AmazonSpApiSDK.Models.Orders.OrderItemList = amazonConn.Orders.GetOrderItems(orderFields(0))
                    itemIndex = 0
                    While itemIndex <= orderItems.Count - 1
                        Dim line_i = 0
                        Dim lline_i(46) As String
                        While line_i <= 45
                            lline_i(line_i) = ""
                            line_i += 1
                        End While
                        ' Order-level values come from the split summary row; item-level values
                        ' come from the item itself.
                        lline_i(order_id) = orderFields(order_id)
                        lline_i(order_item_id) = orderItems(itemIndex).OrderItemId
                        lline_i(purchase_date) = orderFields(purchase_date)
                        lline_i(payments_date) = ""
                        lline_i(buyer_email) = orderFields(buyer_email)
                        lline_i(buyer_name) = ""
                        lline_i(buyer_phone_number) = ""
                        lline_i(sku) = orderItems(itemIndex).SellerSKU
                        lline_i(product_name) = orderItems(itemIndex).Title
                        lline_i(shipping_price) = ""
                        lline_i(shipping_tax) = ""
                        lline_i(quantity_purchased) = orderItems(itemIndex).QuantityOrdered.Value
                        ' The price, tax, shipping and promotion objects can be Nothing for an
                        ' item; the empty Catch blocks leave those columns blank.
                        Try
                            lline_i(currency) = orderItems(itemIndex).ItemPrice.CurrencyCode
                        Catch ex As Exception
                        End Try

                        Try
                            lline_i(item_price) = orderItems(itemIndex).ItemPrice.Amount
                        Catch ex As Exception
                        End Try


                        Try
                            lline_i(item_tax) = orderItems(itemIndex).ItemTax.Amount
                        Catch ex As Exception
                        End Try


                        Try
                            lline_i(shipping_price) = orderItems(itemIndex).ShippingPrice.Amount
                        Catch ex As Exception
                        End Try

                        Try
                            lline_i(shipping_tax) = orderItems(itemIndex).ShippingTax.Amount

                        Catch ex As Exception
                        End Try


                        If debugg = True Then
                            If lline_i(shipping_price) > "" Then
                                MsgBox("Order Has Shipping")
                            End If
                        End If
                        lline_i(gift_wrap_price) = ""
                        lline_i(gift_wrap_tax) = ""

                        lline_i(ship_service_level) = orderFields(ship_service_level)

                        lline_i(ship_service_name) = ""
                        lline_i(recipient_name) = ""
                        lline_i(ship_address_1) = ""
                        lline_i(ship_address_2) = ""
                        lline_i(ship_address_3) = ""
                        lline_i(ship_city) = orderFields(ship_city)
                        lline_i(ship_state) = orderFields(ship_state)
                        lline_i(ship_postal_code) = orderFields(ship_postal_code)
                        lline_i(ship_country) = orderFields(ship_country)
                        lline_i(ship_phone_number) = ""
                        lline_i(gift_wrap_type) = ""
                        lline_i(gift_message_text) = ""
                        Try
                            lline_i(item_promotion_discount) = orderItems(itemIndex).PromotionDiscount.Amount
                        Catch ex As Exception
                        End Try
                        lline_i(item_promotion_id) = ""
                        lline_i(ship_promotion_discount) = ""
                        lline_i(ship_promotion_id) = ""
                        lline_i(delivery_start_date) = ""
                        lline_i(delivery_end_date) = ""
                        lline_i(delivery_time_zone) = ""
                        lline_i(delivery_Instructions) = ""
                        lline_i(sales_channel) = orderFields(sales_channel)
                        lline_i(order_channel) = orderFields(order_channel)
                        lline_i(order_channel_instance) = ""
                        lline_i(external_order_id) = ""
                        lline_i(is_business_order) = ""
                        lline_i(purchase_order_number) = ""
                        lline_i(price_designation) = ""
                        lline_i(is_prime) = orderFields(is_prime)

                        Dim itemLine As String = ""
                        Dim ii As Integer = 0
                        ' Item rows join indices 0 to 45 only, which gives 46 fields, matching the
                        ' 46 header columns, with no trailing tab.
                        While ii <= 44
                            itemLine = itemLine & lline_i(ii) & vbTab
                            ii += 1
                        End While

                        itemLine = itemLine & lline_i(45)

                        lstAmazonOrders.Items.Add(itemLine)
                        ' Repaints the form, since this loop runs on the UI thread and the form
                        ' would otherwise not update until the loop ends.
                        Me.Refresh()

                        itemIndex += 1
                    End While

                    ' Pauses for a quarter second between orders, spacing out the item requests.
                    Threading.Thread.Sleep(250)
                    orderIndex += 1
                End While


            Catch ex As Exception
                ' The message goes to LogMessages.txt through logMessage, the file the status text
                ' points the user to.
                logMessage(ex.Message)
                failedPasses += 1
                If failedPasses >= 3 Then
                    txtProcessed.Text = "Error Retrieving Orders, gave up after 3 tries. See LogMessages.txt."
                    Exit Sub
                End If
                txtProcessed.Text = "Error Retrieving Orders, Amazon Timed Out.  Waiting 3000ms and Retry."
                Threading.Thread.Sleep(3000)
                Continue While
            End Try
            ' Reached only after a pass completes without an exception.
            Exit While
        End While
        ' Runs once per successful fetch, after all item rows are in lstAmazonOrders.
        saveTheResults()
    End Sub

    ''' <summary>
    ''' Appends one line to LogMessages.txt: the current time, a tab and the message. Append mode
    ''' creates the file when it does not exist.
    ''' </summary>
    Sub logMessage(ByVal messg As String)
        Dim fn As String = mypath & "LogMessages.txt"
        Dim lineWrite As String = ""
        Dim fid As Integer = FreeFile()
        lineWrite = Now.ToString & vbTab & messg
        FileOpen(fid, fn, OpenMode.Append)
        Print(fid, lineWrite & vbCrLf)
        FileClose(fid)
    End Sub

    ''' <summary>
    ''' Sends stock and price updates from outbound\inventory.txt, then archives the file under a
    ''' timestamped name. With no file it returns silently, so the timer can call it on every run.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        Dim invenFN As String = mypath & "outbound\inventory.txt"

        Dim case_id As Integer = 0

        Try
            Dim amazonConn As New AmazonConnection(New AmazonCredential() With {.AccessKey = GetSettings.AWS_Access, .SecretKey = GetSettings.AWS_Secret, .RoleArn = GetSettings.RoleARN, .ClientId = GetSettings.LWA_Access, .ClientSecret = GetSettings.LWA_Secret, .RefreshToken = GetSettings.RefreshToken, .MarketPlace = GetSettings.MarketplaceID}, Nothing)

            Dim inventoryFileID As Integer = FreeFile()
            Dim inventoryFileLine As String = ""
            Try
                If Dir(invenFN) > "" Then
                    FileOpen(inventoryFileID, invenFN, OpenMode.Input)
                    inventoryFileLine = LineInput(inventoryFileID)
                    ' The header must match one layout exactly, tabs included: sku, price and
                    ' quantity gives 3; sku and price gives 2; sku and quantity gives 1.
                    Select Case inventoryFileLine
                        Case "sku" + vbTab + "price" + vbTab + "quantity"
                            case_id = 3
                        Case "sku" + vbTab + "price"
                            case_id = 2
                        Case "sku" + vbTab + "quantity"
                            case_id = 1
                        Case Else
                            MsgBox("Inventory File Not accepted, Incorrect Format.")
                            FileClose(inventoryFileID)
                            Exit Sub
                    End Select
                    FileClose(inventoryFileID)
                Else
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Inventory File Rejected, Incorrect Format.")
                FileClose(inventoryFileID)
                Exit Sub
            End Try
            Dim util As New CodeBank()
            Dim feeds As New FeedSamples(amazonConn)

            ' Row 0 of this array is the header line already checked above, so the loop skips it.
            Dim fileContent As String(,) = util.TxtToArray(invenFN)
            Dim inventoryItems As New List(Of InventoryMessage)
            Dim priceItems As New List(Of PriceMessage)

            For ii As Integer = 0 To fileContent.GetLength(0) - 1 'each row of the inventory file
                If ii <> 0 Then 'not header, start with 0
                    'sku = 0, Price = 1, Quantity = 2
                    Dim Price = 1
                    Dim Quantity = 2
                    If case_id = 3 Then Price = 1 And Quantity = 2
                    If case_id = 2 Then Price = 1
                    ' Price is column 1 whenever prices are present. Quantity is column 2 in the
                    ' three-column layout and column 1 in the sku and quantity layout.
                    If case_id = 1 Then Quantity = 1

                    If case_id <> 1 Then
                        ' The price is converted with the current culture and formatted to two
                        ' decimals, so 12.5 becomes 12.50. The currency is the connected
                        ' marketplace's code. A price that cannot be converted throws and ends the
                        ' whole run in the outer Catch.
                        priceItems.Add(New Messages.PriceMessage() With {.SKU = fileContent(ii, 0), .StandardPrice = New Messages.StandardPrice() With {.currency = amazonConn.GetCurrentMarketplace.CurrencyCode.ToString, .Value = String.Format("{0:0.00}", CType(fileContent(ii, Price), Double))}})
                        ' The price-only layout stops here and adds no inventory message.
                        If case_id = 2 Then Continue For
                    End If
                    inventoryItems.Add(New Messages.InventoryMessage() With {.SKU = fileContent(ii, 0), .Quantity = CInt(fileContent(ii, Quantity))})
                End If
            Next

            ' Inventory is sent for layouts 3 and 1, and prices for layouts 3 and 2. With a
            ' header-only file the lists are empty, but the calls are still made.
            If case_id = 3 Or case_id = 1 Then feeds.SubmitFeedBulkInventory(inventoryItems)
            If case_id = 3 Or case_id = 2 Then feeds.SubmitFeedBulkPRICING(priceItems)


            ' The archive steps come after the feeds, so if anything above throws, inventory.txt
            ' stays in outbound and is sent again on the next run.
            Dim datestr As String = Now()
            datestr = Replace(datestr, ":", "_")
            datestr = Replace(datestr, "/", "_")
            datestr = Replace(datestr, " ", "_")

            ' inventory.txt is renamed inventory_ plus the timestamp in the same folder, and the
            ' Move then places it under outbound\archive.
            Dim datedFileName As String = Replace(invenFN, LCase("inventory"), LCase("inventory_" & datestr))
            FileCopy(invenFN, datedFileName)
            Kill(invenFN)
            Dim archivedFileName As String = Replace(datedFileName, "outbound", "outbound\archive")
            File.Move(datedFileName, archivedFileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    End Sub

    ''' <summary>
    ''' Counts ticks. On tick number tmrMinutes it resets the count and runs a fetch, then the
    ''' inventory upload, with the timer disabled so it cannot fire again during the run; then it
    ''' re-enables the timer. The label shows the ticks left: with tmrMinutes at 10, it shows 7
    ''' after 3 ticks and 10 right after a run.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' simplest version of a timer done in BASIC
        tmrCount += 1
        If tmrCount >= tmrMinutes Then
            tmrCount = 0
            Timer1.Enabled = False
            Button2_Click_1(Nothing, Nothing)
            Button3_Click_1(Nothing, Nothing)
            Timer1.Enabled = True
        End If
        nxtFire = tmrMinutes - tmrCount
        lblNextFiring.Text = nxtFire.ToString
    End Sub

    ''' <summary>
    ''' Only RadioButton2's change is handled, so turning the timer off relies on RadioButton2
    ''' losing its check when RadioButton1 is chosen.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        ' Switch to on and Off the timer
        If RadioButton2.Checked Then
            lblTimer.Text = "Timer On"
            Timer1.Enabled = True
        End If
        If RadioButton1.Checked Then
            lblTimer.Text = "Timer Off"
            Timer1.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Writes each credential box into data.xml as one element under Data, the layout
    ''' LoadDataFromXml reads. Whatever the answer, it returns to the first tab and reruns
    ''' Dashboard_Load, which reloads the boxes from data.xml, so answering No discards unsaved
    ''' edits.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        ' Saves all credential settings for APIs to a text based file for simplicity
        Dim result As MsgBoxResult
        result = MsgBox("Save Changes?", MsgBoxStyle.YesNo, "Save Credentials")
        Select Case result
            Case MsgBoxResult.Yes
                Dim myFile As String = mypath + "data.xml"
                Dim dataFileID As Integer = FreeFile()
                ' Output mode replaces the whole file.
                FileOpen(dataFileID, myFile, OpenMode.Output)
                Print(dataFileID, "<?xml version=""1.0"" encoding=""utf-8""?>" + vbCrLf)
                Print(dataFileID, "<Data>" + vbCrLf)
                Print(dataFileID, "  <LWA_Access>" + TxtLWA_Access.Text + "</LWA_Access>" + vbCrLf)
                Print(dataFileID, "  <LWA_Secret>" + Txt_LWA_Secret.Text + "</LWA_Secret>" + vbCrLf)
                Print(dataFileID, "  <AWS_Access>" + TxtAWS_Access.Text + "</AWS_Access>" + vbCrLf)
                Print(dataFileID, "  <AWS_Secret>" + TxtAWS_Secret.Text + "</AWS_Secret>" + vbCrLf)
                Print(dataFileID, "  <RoleARN>" + TxtRoleARN.Text + "</RoleARN>" + vbCrLf)
                Print(dataFileID, "  <AppID>" + TxtAppID.Text + "</AppID>" + vbCrLf)
                Print(dataFileID, "  <RegionID>" + TxtRegionID.Text + "</RegionID>" + vbCrLf)
                Print(dataFileID, "  <RefreshToken>" + RefreshToken.Text + "</RefreshToken>" + vbCrLf)
                Print(dataFileID, "  <SellerID>" + TxtSellerID.Text + "</SellerID>" + vbCrLf)
                Print(dataFileID, "  <MarketplaceID>" + cmMarketplaceID.Text + "</MarketplaceID>" + vbCrLf)
                Print(dataFileID, "</Data>" + vbCrLf)
                FileClose(dataFileID)
                MessageBox.Show("Saved")


            Case MsgBoxResult.No
                MessageBox.Show("Not Saved")
        End Select

        TabControl1.SelectedTab = TabPage1
        Dashboard_Load(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Each status radio button stores its number, 1 to 7, matching the Select Case in
    ''' Dashboard_Load and in Button2_Click_1.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        OrderStatusToRequest = 3
    End Sub


    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        OrderStatusToRequest = 1
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        OrderStatusToRequest = 2
    End Sub

    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        OrderStatusToRequest = 4
    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        OrderStatusToRequest = 5
    End Sub

    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        OrderStatusToRequest = 6
    End Sub

    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged
        OrderStatusToRequest = 7
    End Sub

    ''' <summary>
    ''' Saves the current status number to OrderType.txt. Dashboard_Load and each fetch read it back
    ''' with Val, so from then on it overrides the radio buttons.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim F As Integer = FreeFile()
        Dim fn As String = mypath & "OrderType.txt"
        FileOpen(F, fn, OpenMode.Output)
        Print(F, OrderStatusToRequest)
        FileClose(F)
    End Sub

    ''' <summary>
    ''' Keeps txtMarketplaceID equal to the chosen entry; that text is what Dashboard_Load selects
    ''' on reload.
    ''' </summary>
    Private Sub cmMarketplaceID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmMarketplaceID.SelectedIndexChanged
        txtMarketplaceID.Text = cmMarketplaceID.SelectedItem

    End Sub

End Class
