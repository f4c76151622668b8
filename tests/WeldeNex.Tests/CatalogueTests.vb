Imports WeldeNex

''' <summary>
''' Drives the catalogue screens through their own controls and menu items, then reads the database
''' to check what each action stored and what it left alone.
''' </summary>
Public Class CatalogueTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each fact and disposes it afterwards, so CloseProgram runs
    ''' once after every test, whether it passed or failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>Opens the product card as the inventory list does (double-click on the SKU).</summary>
    Private Function Card(main As MDIParent1, productId As Integer) As ProductFormfrm
        ' The search box takes the product id as text and Button3 runs the search; the
        ' double-click on row 0, column 1 opens the card for the first row found.
        Dim list = DirectCast(OpenMenu(main.WarehouseInventoryListMenuItem), WarehouseInventoryList)
        list.SearchTxt.Text = CStr(productId)
        list.Button3.PerformClick()
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", 0, 1)
        ' Single fails the test if the double-click opened no card or more than one, so a card
        ' left open by an earlier step would show up here.
        Return main.MdiChildren.OfType(Of ProductFormfrm).Single()
    End Function

    <Fact>
    Public Sub ProductCardSavesItsFieldsAndKeepsTheOthers()
        Dim p = Product("CAT-" & Tag, 433, 1)
        Dim main = Start()
        Dim f = Card(main, p)
        ' Each box is parsed with CDec and formatted "0", so a shown "1.00" and "1" both compare
        ' as "1"; these are the values the card loads for the product just made.
        Assert.Equal({"1", "2", "3", "4", "10"}, {f.WeightTXT.Text, f.HeightTXT.Text, f.WidthTXT.Text, f.LenghtTXT.Text, f.TXTCostTaxExc.Text}.Select(Function(t) CDec(t).ToString("0")))
        f.TXTProductName.Text = "Cable USB 2m"
        f.TXTBarCode.Text = "7500000000017"
        ' The cost is typed before tax; the cost with tax is worked out on save: 12.5 x 1.16 =
        ' 14.50, as read back below.
        f.TXTCostTaxExc.Text = "12.5"
        f.WeightTXT.Text = "0.3"
        f.BtnUpdProductInfo.PerformClick()
        ' The message carries the product id and the same UPDATED word that the change log row
        ' stores.
        Assert.Equal({"Se guardo correctamente la información: " & p & " (UPDATED)"}, Ui.Messages)
        Dim row = Db.Table("SELECT * FROM product WHERE product_id = @p0", p).Rows(0)
        ' supplier_id, default_price and active were never typed into the card, so their values
        ' show that saving the edited fields leaves the other columns as they were.
        Assert.Equal({"Cable USB 2m", "7500000000017", "12.50", "14.50", "0.30", "1", "20.00", "1"},
                     {CStr(row("product_name")), CStr(row("codebar")), CDec(row("cost_tax_exc")).ToString("0.00"), CDec(row("cost_tax_inc")).ToString("0.00"),
                      CDec(row("weight")).ToString("0.00"), CStr(row("supplier_id")), CDec(row("default_price")).ToString("0.00"), CStr(row("active"))})
        Assert.Equal("UPDATED", CStr(Db.Scalar("SELECT response_str FROM product_change_log WHERE product_id = @p0", p)))
    End Sub

    <Fact>
    Public Sub ProductCardWithoutIdCreatesTheProduct()
        Dim sku = "NEW-" & Tag
        Dim main = Start()
        ' The form is made directly rather than from the list, so TXTProductID stays empty and the
        ' save inserts a new product instead of updating one.
        Dim f As New ProductFormfrm
        f.MdiParent = main
        f.Show()
        f.TXTProductName.Text = "Producto nuevo"
        f.TXTSellerSku.Text = sku
        f.TXTCostTaxExc.Text = "100"
        f.BtnUpdProductInfo.PerformClick()
        Dim id = CInt(Db.Scalar("SELECT product_id FROM product WHERE seller_sku = @p0", sku))
        ' After the insert, the card shows the id the database gave the SKU.
        Assert.Equal(CStr(id), f.TXTProductID.Text)
        ' 100 typed before tax gives 100 x 1.16 = 116.00 with tax, the same factor as in the
        ' update test.
        Assert.Equal("116.00", CDec(Db.Scalar("SELECT cost_tax_inc FROM product WHERE product_id = @p0", id)).ToString("0.00"))
        Assert.Equal("INSERTED", CStr(Db.Scalar("SELECT response_str FROM product_change_log WHERE product_id = @p0", id)))
    End Sub

    <Fact>
    Public Sub ProductCardAdjustsTheStockOfALocation()
        Dim p = Product("UPD-" & Tag, 433, 5)
        Dim main = Start()
        Dim f = Card(main, p)
        ' A bare stock form, not opened from the card, is enough for the empty-input check; it is
        ' disposed before the real adjustment, so only the card's form is open then.
        Dim empty As New ProductStockUpdatefrm
        empty.Show()
        empty.Button1.PerformClick()   ' no quantity typed: a message, nothing stored
        empty.Dispose()
        ' Queued before BtnOnHandUpd is clicked, so the handler is waiting when the card opens its
        ' ProductStockUpdatefrm; it picks location 433, count 9, reason 1 and a comment, then
        ' saves.
        Ui.Dialogs.Enqueue(Sub(d)
                               Dim upd = DirectCast(d, ProductStockUpdatefrm)
                               upd.LocationNameCB.SelectedValue = 433
                               upd.NewStockOnHandTXT.Text = "9"
                               upd.ReasonCB.SelectedValue = 1
                               upd.CommentsTXT.Text = "conteo ciclico"
                               upd.Button1.PerformClick()
                           End Sub)
        ' The on-hand button sits on TabPage2, so that tab is selected before the click.
        f.TabControl1.SelectedTab = f.TabPage2
        f.BtnOnHandUpd.PerformClick()
        Pump()
        ' The product started with 5 at location 433; after the count it holds 9.
        Assert.Equal(9, Stock(p, 433))
        ' The move of type 4 records the difference, 9 - 5 = 4, not the new count.
        Assert.Equal(4D, CDec(Db.Scalar("SELECT quantity FROM stock_move WHERE product_id = @p0 AND move_type_id = 4", p)))
        ' The card's grid shows 9 on the row whose location_name is A-01-01, the location chosen
        ' as 433.
        Assert.Equal("9", CStr(f.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("location_name").Value) = "A-01-01").Cells("quantity").Value))
        ' Only the empty form produced a message; the successful adjustment added none.
        Assert.Equal({"Escriba una cantidad valida"}, Ui.Messages)
    End Sub

    <Fact>
    Public Sub VersionScreenShowsTheConfiguredVersionAndStartsTheUpdater()
        Dim main = Start()
        Dim f = DirectCast(OpenMenu(main.MerchantVersionMenuItem), MerchantVersion)
        Assert.Equal({"1.0.0.0", "1.0.0.0"}, {f.VersionLBL.Text, f.VersionTxt.Text})
        ' The build puts updater.exe beside the program; here the program's folder is the test runner's.
        Dim updater = IO.Path.Combine(Application.StartupPath, "updater.exe"), log = IO.Path.Combine(Application.StartupPath, "updater.log")
        ' updater.exe is taken from the folder of the assembly that holds MerchantVersion
        ' (CodeBase turned into a local path) and copied over any earlier copy, since overwrite is
        ' True.
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(MerchantVersion).Assembly.CodeBase).LocalPath), "updater.exe"), updater, True)
        If IO.File.Exists(log) Then IO.File.Delete(log)
        Try
            f.btnActualizar.PerformClick()
            ' The updater runs as its own process, so the log is polled every 100 ms for about 10
            ' seconds; if it never appears, ReadAllText throws and the test fails.
            For i = 1 To 100
                If IO.File.Exists(log) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Contains("updater started", IO.File.ReadAllText(log))
        Finally
            ' Removed in Finally, so a failed run leaves neither the copy nor its log in the
            ' runner's folder.
            IO.File.Delete(updater)
            If IO.File.Exists(log) Then IO.File.Delete(log)
        End Try
    End Sub
    <Fact>
    Public Sub KitComponentsAreAddedOnceUpdatedByTheirKeysAndDeletedTogether()
        Dim kit = Product("KIT-" & Tag), a = Product("KA-" & Tag, 433, 3), b = Product("KB-" & Tag)
        Dim main = Start()
        ' _existKit checks the pair (kit, component), so it is False before any row is added.
        Assert.False(ModelProduct._existKit(kit, a))
        ModelProduct._addKitProduct(kit, a, 2)
        ModelProduct._addKitProduct(kit, b, 1)
        Assert.True(ModelProduct._existKit(kit, a))
        Dim kitId = CInt(Db.Scalar("SELECT kit_id FROM product_kit WHERE product_id = @p0 AND kit_product_id = @p1", kit, a))
        ModelProduct._updKitProduct(kitId, kit, b, 5)   ' the kit_id is a's: nothing changes
        ' With a's key and a's pair the quantity goes from 2 to 4, while b keeps 1.
        ModelProduct._updKitProduct(kitId, kit, a, 4)
        Dim items = ModelWarehouse._getKitItems(kit).Tables(0)
        ' a was created before b and has the lower id, so ordering by kit_product_id gives a's 4
        ' and then b's 1.
        Assert.Equal({"4", "1"}, items.Rows.Cast(Of DataRow).OrderBy(Function(r) CInt(r("kit_product_id"))).Select(Function(r) CStr(r("quantity"))))
        ' Each kit row stores the id of the user shown in the main window.
        Assert.Equal(main.UserID_lbl.Text, CStr(items.Rows(0)("user_id")))
        ModelProduct._addKitProduct(kit, a, 1)          ' a duplicate row: deleting the pair removes both
        ' The delete matches on the pair, so both of a's rows go and b's row remains.
        ModelProduct._delKitProduct(kit, a)
        Assert.False(ModelProduct._existKit(kit, a))
        Assert.True(ModelProduct._existKit(kit, b))
    End Sub

    <Fact>
    Public Sub CostUpdatesWriteTheirOwnColumns()
        Dim p = Product("COST-" & Tag)
        Dim main = Start()
        ' The five values land in the columns in argument order: 116, 100, 127.6, 110 and 10 read
        ' back in the same order.
        ModelProduct._updProductCost(p, 116, 100, 127.6, 110, 10)
        Dim c = Db.Table("SELECT cost_tax_inc, cost_tax_exc, full_cost_tax_inc, full_cost_tax_exc, discount FROM product WHERE product_id = @p0", p).Rows(0)
        Assert.Equal({116D, 100D, 127.6D, 110D, 10D}, c.ItemArray.Select(Function(v) CDec(v)))
        ' The simple update changes the name and the cost with tax only; the cost before tax stays.
        Assert.Equal("UPDATED", ModelProduct._PrductSimpleUpdate(p, 150, "Renombrado"))
        c = Db.Table("SELECT cost_tax_inc, cost_tax_exc, product_name FROM product WHERE product_id = @p0", p).Rows(0)
        Assert.Equal({"150", "100", "Renombrado"}, {CDec(c(0)).ToString("0"), CDec(c(1)).ToString("0"), CStr(c(2))})
        Assert.True(ModelProduct._ProductExtist(p))
        Assert.Equal(p, ModelProduct._ProductSearchBySellerSku("COST-" & Tag))
        ' An unknown SKU gives 0, not an exception, so callers can test the result against 0.
        Assert.Equal(0, ModelProduct._ProductSearchBySellerSku("NO-EXISTE-" & Tag))
    End Sub
    <Fact>
    Public Sub MercadoLibreListingsOpenTheProductCardWhichAddsAPublication()
        Dim sku = "ML-" & Tag
        Dim p = Product(sku, 433, 3)
        ' The listing's seller_custom_field holds the SKU, which is what ties the listing to
        ' product p.
        Db.Exec("INSERT INTO m_meliitems (item_id, seller_custom_field, title, status, price, shipping_logistic_type, permalink) VALUES (@p0, @p1, 'Publicacion prueba', 'active', 199, 'drop_off', 'http://example.invalid/item')", "MLM" & Tag, sku)
        Dim main = Start()
        Dim f = DirectCast(OpenMenu(main.CatPublicacionesMLMenuItem), CatPublicacionesML)
        f.SearchTxt.Text = sku
        ' ClearSelected runs first, so "active" is the only status selected when the search runs.
        f.ChannelStatusLB.ClearSelected() : f.ChannelStatusLB.SelectedValue = "active"
        Assert.Equal("active", CStr(f.ChannelStatusLB.SelectedValue))
        f.Button3.PerformClick()
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        ' qty_available shows the product's stock at location 433, the 3 it was made with.
        Assert.Equal("3", CStr(f.DataGridView1.Rows(0).Cells("qty_available").Value))
        ' The link column hands the listing's address to the desktop's opener.
        Dim log = ReturnsTests.Opened()
        ' Column 7 is the link column; the file at log ends up with exactly the one listing
        ' address.
        DoubleClickCell(f, f.DataGridView1, "DataGridView1_CellDoubleClick_1", 0, 7)
        Pump(300)
        Assert.Equal({"http://example.invalid/item"}, IO.File.ReadAllLines(log))
        Dim cardName As String = Nothing
        ' Two handlers nest: the outer one gets the card that the double-click on column 1 opens,
        ' and queues the inner one for the publication form that Button3_Click opens from the
        ' card.
        Ui.Dialogs.Enqueue(Sub(d)
                               Dim card = DirectCast(d, ProductFormfrm)
                               cardName = card.TXTProductName.Text
                               ' "Nueva Publicacion" sits on a tab the card removes; its handler is run as the button would.
                               Ui.Dialogs.Enqueue(Sub(d2)
                                                      Dim pub = DirectCast(d2, ProductPublicationFormfrm)
                                                      pub.CBChannel_id.SelectedIndex = 0
                                                      pub.Reference1Txt.Text = "MLM" & Tag
                                                      pub.Button1.PerformClick()
                                                  End Sub)
                               Fire(card, "Button3_Click", pump:=False)
                               card.Button2.PerformClick()
                           End Sub)
        DoubleClickCell(f, f.DataGridView1, "DataGridView1_CellDoubleClick_1", 0, 1)
        Pump(200)
        ' The card opened on p: its name is "Producto " followed by the SKU.
        Assert.Equal("Producto " & sku, cardName)
        ' One publication row now links p to the listing id typed into Reference1Txt.
        Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM product_to_publication WHERE product_id = @p0 AND reference1 = @p1", p, "MLM" & Tag))
        Assert.Equal({"Se agrego publicacion correctamente"}, Ui.Messages)
        ' The marketplace listings of the SKU (its caller sets LBLProductId and LBLSellerSku).
        Dim listings As New ProductListPublications
        listings.LBLProductId.Text = CStr(p)
        listings.LBLSellerSku.Text = sku
        listings.Show()
        Pump()
        ' MLGridView lists the single listing inserted at the start.
        Assert.Equal(1, listings.MLGridView.Rows.Count)
    End Sub
    <Fact>
    Public Sub MercadoLibreBulkPauseGoesToTheApiAndIsLogged()
        Dim sku = "MLP-" & Tag
        Dim p = Product(sku, 433, 3)
        Db.Exec("INSERT INTO m_meliitems (item_id, seller_custom_field, title, status, price, shipping_logistic_type) VALUES ('MLM100000001', @p0, 'Lavabo', 'active', 899, 'drop_off')", sku)
        Dim main = Start()
        Dim f = DirectCast(OpenMenu(main.CatPublicacionesMLMenuItem), CatPublicacionesML)
        f.SearchTxt.Text = sku
        f.Button3.PerformClick()
        ' Every row is ticked and "Pausar" chosen, so Button2 sends the pause for each ticked
        ' listing.
        TickAll(f.DataGridView1)
        f.ActionMerchantCB.SelectedItem = "Pausar"
        Dim responses As String() = Nothing
        Ui.Dialogs.Enqueue(Sub(d)
                               ' Each response row joins cell 1 and cell 3 with a space; the
                               ' asserts below read the listing id at the start and "paused" in
                               ' the rest.
                               responses = DirectCast(d, ProductApiResponseList).DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value) & " " & CStr(r.Cells(3).Value)).ToArray()
                               d.Close()
                           End Sub)
        f.Button2.PerformClick()
        Pump()
        Assert.StartsWith("MLM100000001 ", responses.Single())
        Assert.Contains("""paused""", responses.Single())
        ' The change log row for channel 1 keeps the request that was sent, with its paused
        ' status.
        Assert.Contains("paused", CStr(Db.Scalar("SELECT request_str FROM product_change_log WHERE product_id = @p0 AND channel_id = 1", p)))
    End Sub
End Class
