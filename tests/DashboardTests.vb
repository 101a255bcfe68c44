<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test starts from CleanFolder, which resets the single program folder and the process-wide
''' SPAPI_STUB_DIR. Tests running at once would overwrite each other's files, which is why the
''' assembly attribute above turns off parallel runs.
''' </summary>
Public Class DashboardTests
    <Fact>
    Sub StartCreatesFoldersAndLoadsCredentialsAndStatus()
        CleanFolder("<Data><LWA_Access>L1</LWA_Access><RefreshToken>R1</RefreshToken><SellerID>S1</SellerID><MarketplaceID>Germany</MarketplaceID></Data>")
        ' The saved status 4 is expected to check RadioButton6 on load. RadioButton4 is saved as 2
        ' in the next-start test, so the number is not the button's suffix.
        File.WriteAllText(AppFolder & "OrderType.txt", "4")
        Using form = ShowDashboard()
            Assert.True(form.Visible)
            For Each folder In {"inbound/archive", "inbound/failed", "outbound/archive", "outbound/failed"}
                Assert.True(Directory.Exists(AppFolder & folder), folder)
            Next
            Assert.Equal({"L1", "R1", "S1", "Germany", "Germany"}, {form.TxtLWA_Access.Text, form.RefreshToken.Text, form.TxtSellerID.Text, form.cmMarketplaceID.Text, form.txtMarketplaceID.Text})
            Assert.True(form.RadioButton6.Checked)
        End Using

        ' This data.xml differs from the accepted files in its root element (Settings instead of
        ' Data). Loading it is expected to show exactly one message box.
        File.WriteAllText(AppFolder & "data.xml", "<Settings><SellerID>S1</SellerID></Settings>")
        Dim shown = Answering(Sub() ShowDashboard().Dispose(), "OK")
        Assert.Equal({"Invalid XML format."}, shown)
    End Sub

    <Fact>
    Sub SaveCredentialsWritesDataXmlOnYesOnly()
        CleanFolder()
        Using form = ShowDashboard()
            form.TabControl1.SelectedTab = form.TabPage2
            form.TxtSellerID.Text = "S2"
            form.TxtAWS_Access.Text = "A2"
            ' Button4 asks before saving. Yes writes data.xml and then shows a second box, so two
            ' replies are given.
            Assert.Equal({"Save Changes?", "Saved"}, Answering(AddressOf form.Button4.PerformClick, "Yes", "OK"))
            ' GetSettings reads data.xml back, so these values show the file was written; the
            ' marketplace stays US, the CleanFolder default.
            Assert.Equal({"S2", "A2", "US"}, {GetSettings.SellerID, GetSettings.AWS_Access, form.cmMarketplaceID.Text})
            ' The saved name maps to the shared MarketPlace.US instance, not to a new object with
            ' the same currency.
            Assert.Same(FikaAmazonAPI.Utils.MarketPlace.US, GetSettings.MarketplaceID)
            Assert.Equal("USD", GetSettings.MarketplaceID.CurrencyCode)

            form.TabControl1.SelectedTab = form.TabPage2
            form.cmMarketplaceID.SelectedItem = "Germany"
            ' Choosing a marketplace in the combo box copies its name into txtMarketplaceID at
            ' once, before any save.
            Assert.Equal("Germany", form.txtMarketplaceID.Text)
            form.TxtSellerID.Text = "S3"
            ' The file is read before answering No, so the next assert can show that the refused
            ' save left it unchanged.
            Dim saved = File.ReadAllText(AppFolder & "data.xml")
            Assert.Equal({"Save Changes?", "Not Saved"}, Answering(AddressOf form.Button4.PerformClick, "No", "OK"))
            Assert.Equal(saved, File.ReadAllText(AppFolder & "data.xml"))
        End Using
    End Sub

    <Fact>
    Sub SaveSettingsKeepsTheStatusForTheNextStart()
        CleanFolder()
        Using form = ShowDashboard()
            form.TabControl1.SelectedTab = form.TabPage3
            form.RadioButton4.Checked = True
            form.Button5.PerformClick()
        End Using
        ' Trim allows for a line break after the number. The second form then loads the value back
        ' and checks RadioButton4.
        Assert.Equal("2", File.ReadAllText(AppFolder & "OrderType.txt").Trim())
        Using form = ShowDashboard()
            Assert.True(form.RadioButton4.Checked)
        End Using
    End Sub

    <Fact>
    Sub GetSettingsReadsMissingElementsAsEmptyAndRejectsUnknownMarketplaces()
        CleanFolder("<Data><SellerID>S1</SellerID><MarketplaceID>Atlantis</MarketplaceID></Data>")
        ' A missing element, here RoleARN, reads as an empty string. An unknown marketplace name
        ' throws only when MarketplaceID is read, of whatever exception type.
        Assert.Equal("", GetSettings.RoleARN)
        Assert.ThrowsAny(Of Exception)(Function() GetSettings.MarketplaceID)
    End Sub

    ''' <summary>
    ''' Two Unshipped orders of the last 3 days (one with two items, one with no shipping address
    ''' and no total), a Shipped one, and an Unshipped one from 5 days ago.
    ''' </summary>
    Const OrdersJson = "[
 {'AmazonOrderId': 'O1', 'PurchaseDate': '-1', 'OrderStatus': 'Unshipped', 'BuyerInfo': {'BuyerEmail': 'b1@example.com'},
  'SalesChannel': 'Amazon.com', 'ShippingAddress': {'City': 'Seattle', 'CountryCode': 'US'}, 'OrderTotal': {'Amount': '30.00'},
  'OrderItems': [{'OrderItemId': 'I1', 'SellerSKU': 'A-1', 'QuantityOrdered': 1, 'ItemPrice': {'CurrencyCode': 'USD', 'Amount': '10.00'}},
                 {'OrderItemId': 'I2', 'SellerSKU': 'B-2', 'QuantityOrdered': 2}]},
 {'AmazonOrderId': 'O2', 'PurchaseDate': '-2', 'OrderStatus': 'Unshipped', 'BuyerInfo': {}, 'SalesChannel': 'Amazon.com',
  'OrderItems': [{'OrderItemId': 'I3', 'SellerSKU': 'C-3', 'QuantityOrdered': 1}]},
 {'AmazonOrderId': 'O3', 'PurchaseDate': '-1', 'OrderStatus': 'Shipped', 'BuyerInfo': {}, 'OrderItems': [{'OrderItemId': 'I4', 'QuantityOrdered': 1}]},
 {'AmazonOrderId': 'O4', 'PurchaseDate': '-5', 'OrderStatus': 'Unshipped', 'BuyerInfo': {}, 'OrderItems': [{'OrderItemId': 'I5', 'QuantityOrdered': 1}]}]"

    ''' <summary>
    ''' Each quoted placeholder such as '-2' becomes a UTC time that many days back, as
    ''' yyyy-MM-ddTHH:mm:ssZ. The quotes are part of the match, so the unquoted QuantityOrdered
    ''' numbers are left alone.
    ''' </summary>
    Sub WriteOrders(store As String)
        Dim json = OrdersJson
        For Each daysAgo In {"-1", "-2", "-5"}
            json = json.Replace("'" & daysAgo & "'", "'" & Date.UtcNow.AddDays(CInt(daysAgo)).ToString("s") & "Z'")
        Next
        File.WriteAllText(Path.Combine(store, "orders.json"), json)
    End Sub

    Function OrderFiles() As String()
        ' Only the top level of inbound is searched, so files in its archive or failed folders are
        ' not counted.
        Return Directory.GetFiles(AppFolder & "inbound", "ORDERS_*.txt")
    End Function

    <Fact>
    Sub GetOrdersWritesNewOrdersOfTheChosenStatusOnce()
        WriteOrders(CleanFolder())
        ' O9 was recorded eight days ago; after the run, history.txt holds only today's lines, so
        ' this old line is not kept.
        File.WriteAllText(AppFolder & "history.txt", Now.AddDays(-8).ToShortDateString() & vbTab & "O9" & vbCrLf)
        Using form = ShowDashboard()
            form.TabControl1.SelectedTab = form.TabPage3
            ' The expected rows show that RadioButton4 selects Unshipped. O3 (Shipped) is left
            ' out, and O4 (Unshipped but five days old) falls outside the search.
            form.RadioButton4.Checked = True
            form.TabControl1.SelectedTab = form.TabPage1
            StartLicenceToday(form)
            form.Button2.PerformClick()

            Dim rows = File.ReadAllLines(OrderFiles().Single()).Select(Function(l) l.Split(CChar(vbTab))).ToArray()
            ' The header comes first, then one row per order item, so O1 with its two items gives
            ' two rows.
            Assert.Equal({"order-id", "O1", "O1", "O2"}, rows.Select(Function(r) r(0)))
            Assert.All(rows, Sub(r) Assert.Equal(46, r.Length))
            ' Columns of O1's first item: 1 item ID, 7 SKU, 9 quantity, 10 and 11 price currency
            ' and amount, 23 city, 26 country, 38 sales channel, 45 order total.
            Assert.Equal({"I1", "A-1", "1", "USD", "10.00", "Seattle", "US", "Amazon.com", "30.00"}, rows(1).Where(Function(f, i) {1, 7, 9, 10, 11, 23, 26, 38, 45}.Contains(i)))
            Assert.Equal({"ship-city", "B-2", "2", ""}, {rows(0)(23), rows(2)(7), rows(2)(9), rows(2)(11)})
            ' O2 has no address and no total. The city is empty, but the missing total is written
            ' as the text Null, unlike B-2's missing price, which is empty.
            Assert.Equal({"", "Amazon.com", "Null"}, {rows(3)(23), rows(3)(38), rows(3)(45)})
            Dim today = Now.ToShortDateString() & vbTab
            ' One history line per written row: today's short date and the order ID joined by a
            ' tab, so O1 appears twice.
            Assert.Equal({today & "O1", today & "O1", today & "O2"}, File.ReadAllLines(AppFolder & "history.txt"))

            File.Delete(OrderFiles().Single())
            ' A line whose date does not parse, as after a change of the regional format, keeps its
            ' place, and so do the lines after it.
            File.WriteAllLines(AppFolder & "history.txt", {"31.12.2026" & vbTab & "O9"}.Concat(File.ReadAllLines(AppFolder & "history.txt")))
            ' O1 and O2 are already in history.txt, so the second run writes no file and opens no
            ' message box.
            Assert.Empty(Answering(AddressOf form.Button2.PerformClick, "OK"))
            Assert.Empty(OrderFiles())
            Assert.EndsWith("Number of New Orders Found > 0", form.txtProcessed.Text)
            ' The unparsable line and the first run's three lines all remain; none is added or
            ' dropped.
            Assert.Equal(4, File.ReadAllLines(AppFolder & "history.txt").Length)
        End Using
    End Sub

    <Fact>
    Sub GetOrdersLogsAFailingStoreGivesUpAfterThreeTriesAndRetriesUntilItAnswers()
        Dim store = CleanFolder()
        Directory.Delete(store)
        Using form = ShowDashboard()
            StartLicenceToday(form)
            ' The store comes back after the first run gave up (three tries, 3 s apart), before the
            ' second run tries again.
            Dim storeComesBack = Threading.Tasks.Task.Delay(8000).ContinueWith(Sub()
                                                                                   Directory.CreateDirectory(store)
                                                                                   WriteOrders(store)
                                                                               End Sub)
            form.Button2.PerformClick()
            Assert.Empty(OrderFiles())
            Assert.StartsWith("Error Retrieving Orders, gave up", form.txtProcessed.Text)
            ' One log line per failed try: three tries, at about 0, 3 and 6 seconds.
            Assert.Equal(3, File.ReadAllLines(AppFolder & "LogMessages.txt").Length)

            ' This run starts about 6 s in, before the store returns at 8 s. It fails once (the
            ' fourth log line), and its retry about 3 s later succeeds.
            form.Button2.PerformClick()
            ' The header and the item of O3, of the status checked by default, Shipped.
            Assert.Equal(2, File.ReadAllLines(OrderFiles().Single()).Length)
            Assert.Equal(4, File.ReadAllLines(AppFolder & "LogMessages.txt").Length)
        End Using
    End Sub

    ''' <summary>
    ''' Writes outbound\inventory.txt, clicks Update Inventory, and returns the feeds that reached the
    ''' store by feed type, then empties the store's feeds and the archive.
    ''' </summary>
    Function UpdateInventory(form As Dashboard, store As String, ParamArray lines() As String) As Dictionary(Of String, XElement)
        File.WriteAllLines(AppFolder & "outbound/inventory.txt", lines)
        form.Button3.PerformClick()
        Dim feeds = Path.Combine(store, "feeds")
        ' A missing feeds folder means nothing was submitted, and the archive checks are skipped,
        ' because a rejected file stays in outbound.
        If Not Directory.Exists(feeds) Then Return New Dictionary(Of String, XElement)
        ' Names are <feedId>_<feedType>, split at the first underscore only, so
        ' 1_POST_PRODUCT_PRICING_DATA gives the key POST_PRODUCT_PRICING_DATA. Two feeds of one
        ' type would throw here.
        Dim result = Directory.GetFiles(feeds).ToDictionary(Function(f) Path.GetFileNameWithoutExtension(f).Split({"_"c}, 2)(1), Function(f) XElement.Load(f))
        Assert.False(File.Exists(AppFolder & "outbound/inventory.txt"))
        ' The sent file is moved to outbound/archive under a name starting with inventory_, and it
        ' must be the only file there.
        Assert.Matches("^inventory_.+\.txt$", Path.GetFileName(Directory.GetFiles(AppFolder & "outbound/archive").Single()))
        Directory.Delete(feeds, True)
        Directory.Delete(AppFolder & "outbound/archive", True)
        Directory.CreateDirectory(AppFolder & "outbound/archive")
        Return result
    End Function

    <Fact>
    Sub UpdateInventorySendsTheFeedsOfEachLayoutAndArchivesTheFile()
        Dim store = CleanFolder()
        Using form = ShowDashboard()
            ' A header of sku, price and quantity yields both an inventory feed and a price feed
            ' from the same rows.
            Dim feeds = UpdateInventory(form, store, "sku" & vbTab & "price" & vbTab & "quantity", "A-1" & vbTab & "12.5" & vbTab & "3", "B-2" & vbTab & "7" & vbTab & "10")
            Dim inventory = feeds("POST_INVENTORY_AVAILABILITY_DATA")
            Assert.Equal({"S1", "Inventory"}, {inventory.<Header>.<MerchantIdentifier>.Value, inventory.<MessageType>.Value})
            ' MessageID counts from 1 within each feed, in file order.
            Assert.Equal({"1", "A-1", "3", "2", "B-2", "10"}, inventory.<Message>.SelectMany(Function(m) {m.<MessageID>.Value, m...<SKU>.Value, m...<Quantity>.Value}))
            Dim price = feeds("POST_PRODUCT_PRICING_DATA")
            Assert.Equal("Price", price.<MessageType>.Value)
            ' Prices get two decimals (12.5 becomes 12.50, 7 becomes 7.00) in the currency of the
            ' US marketplace from data.xml.
            Assert.Equal({"A-1", "12.50", "USD", "B-2", "7.00", "USD"}, price.<Message>.SelectMany(Function(m) {m...<SKU>.Value, m...<StandardPrice>.Value, m...<StandardPrice>.@currency}))

            feeds = UpdateInventory(form, store, "sku" & vbTab & "price", "A-1" & vbTab & "12.5")
            Assert.Equal({"POST_PRODUCT_PRICING_DATA"}, feeds.Keys)
            Assert.Equal("12.50", feeds.Values.Single()...<StandardPrice>.Value)

            feeds = UpdateInventory(form, store, "sku" & vbTab & "quantity", "A-1" & vbTab & "4")
            Assert.Equal({"POST_INVENTORY_AVAILABILITY_DATA"}, feeds.Keys)
            Assert.Equal("4", feeds.Values.Single()...<Quantity>.Value)
        End Using
    End Sub

    <Fact>
    Sub UpdateInventoryRejectsAWrongHeaderOrEmptyFileThenReadsTheCorrectedFileAndSendsNothingWithoutAFile()
        Dim store = CleanFolder()
        Using form = ShowDashboard()
            Dim shown = Answering(Sub()
                                      ' A stock column instead of price or quantity, and then an
                                      ' empty file, are each refused with a box and send no feed.
                                      Assert.Empty(UpdateInventory(form, store, "sku" & vbTab & "stock", "A-1" & vbTab & "4"))
                                      Assert.Empty(UpdateInventory(form, store))
                                  End Sub, "OK")
            Assert.Equal({"Inventory File Not accepted, Incorrect Format.", "Inventory File Rejected, Incorrect Format."}, shown)
            Assert.True(File.Exists(AppFolder & "outbound/inventory.txt"))
            ' The rejected files were closed, so the corrected one is read and sent.
            Assert.Empty(Answering(Sub() Assert.Single(UpdateInventory(form, store, "sku" & vbTab & "quantity", "A-1" & vbTab & "4")), "OK"))

            ' The corrected file was archived, so with no inventory.txt the button opens no box
            ' and creates no feeds folder.
            Assert.Empty(Answering(AddressOf form.Button3.PerformClick, "OK"))
            Assert.False(Directory.Exists(Path.Combine(store, "feeds")))
        End Using
    End Sub

    <Fact>
    Sub TimerCountsDownAndRunsBothJobsEveryTenthTick()
        Dim store = CleanFolder()
        WriteOrders(store)
        Using form = ShowDashboard()
            File.WriteAllLines(AppFolder & "outbound/inventory.txt", {"sku" & vbTab & "quantity", "A-1" & vbTab & "4"})
            form.RadioButton2.Checked = True
            Assert.Equal({"Timer On", "True"}, {form.lblTimer.Text, form.Timer1.Enabled.ToString()})
            StartLicenceToday(form)
            ' Timer1_Tick is private, so the test calls it by reflection to step the timer without
            ' waiting.
            Dim tick = GetType(Dashboard).GetMethod("Timer1_Tick", BindingFlags.NonPublic Or BindingFlags.Instance)
            ' Nine ticks count lblNextFiring down from 9 to 1 and run no job; the tenth resets it
            ' to 10 and runs both jobs.
            For count = 9 To 1 Step -1
                tick.Invoke(form, {form.Timer1, EventArgs.Empty})
                Assert.Equal(count.ToString(), form.lblNextFiring.Text)
            Next
            Assert.Empty(OrderFiles())
            tick.Invoke(form, {form.Timer1, EventArgs.Empty})
            Assert.Equal("10", form.lblNextFiring.Text)
            Assert.Single(OrderFiles())
            ' The feed gets ID 1 because the store was new; it carries the inventory file written
            ' before the ticks.
            Assert.True(File.Exists(Path.Combine(store, "feeds", "1_POST_INVENTORY_AVAILABILITY_DATA.xml")))

            form.RadioButton1.Checked = True
            Assert.Equal({"Timer Off", "False"}, {form.lblTimer.Text, form.Timer1.Enabled.ToString()})
        End Using
    End Sub
End Class
