<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class DashboardTests
    <Fact>
    Sub StartCreatesFoldersAndLoadsCredentialsAndStatus()
        CleanFolder("<Data><LWA_Access>L1</LWA_Access><RefreshToken>R1</RefreshToken><SellerID>S1</SellerID><MarketplaceID>Germany</MarketplaceID></Data>")
        File.WriteAllText(AppFolder & "OrderType.txt", "4")
        Using form = ShowDashboard()
            Assert.True(form.Visible)
            For Each folder In {"inbound/archive", "inbound/failed", "outbound/archive", "outbound/failed"}
                Assert.True(Directory.Exists(AppFolder & folder), folder)
            Next
            Assert.Equal({"L1", "R1", "S1", "Germany", "Germany"}, {form.TxtLWA_Access.Text, form.RefreshToken.Text, form.TxtSellerID.Text, form.cmMarketplaceID.Text, form.txtMarketplaceID.Text})
            Assert.True(form.RadioButton6.Checked)
        End Using

        File.WriteAllText(AppFolder & "data.xml", "<Settings><SellerID>S1</SellerID></Settings>")
        Dim shown = Answering(Sub() ShowDashboard().Dispose(), "OK")
        Assert.Equal({"Invalid XML format."}, shown)
    End Sub
End Class
