Imports System.Reflection
Imports WeldeNex

''' <summary>
''' Sales and customer service: each job driven from the menu as a user runs it, then the
''' status rules of ModelSales.
''' </summary>
Public Class SalesTests
    Implements IDisposable

    ''' <summary>
    ''' Six hex characters of a new GUID. xUnit builds a new instance of the class for every test,
    ''' so each test gets its own suffix for names, SKUs, references and container numbers, and its
    ''' searches do not match rows left by other tests or runs.
    ''' </summary>
    Private ReadOnly tag As String = Guid.NewGuid().ToString("N").Substring(0, 6)
    Private ReadOnly productId As Integer
    Private ReadOnly userId As Integer
    Private ReadOnly main As MDIParent1

    Public Sub New()
        ' The product costs 116 with tax and 100 without.
        ' SaleOrderList_DoubleClickOpensTheLinesToEditAndSave expects 116 as unit_cost_tax_inc and
        ' 100 as the tax-exclusive price of a new line priced 116.
        productId = CInt(Db.Exec("INSERT INTO product (product_name, seller_sku, supplier_id, active, cost_tax_inc, cost_tax_exc) VALUES (@p0, @p1, 1, 1, 116, 100)", "Silla " & tag, "SKU-" & tag))
        ' The user's id is stored as user_id on the orders AddOrder creates, and tests compare it
        ' with the user_id written on comments and status-history rows.
        userId = Db.AddUser("ventas@test.local", "ventas", "menu_warehouse=1, sales_invoicing=1, cs_returnlabels=1, order_movements=1, alpha=1")
        Db.Exec("UPDATE `user` SET user_fullname = 'Vendedor' WHERE user_id = @p0", userId)
        ' The program starts once per test, here in the constructor, and Dispose closes it.
        main = StartProgram("ventas@test.local", "ventas")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>A sale order of one line of this test's product; returns its id (the line id is order id's line).</summary>
    Private Function AddOrder(reference As String, Optional customer As Integer = 27, Optional status As Integer = 1, Optional type As Integer = 1) As Integer
        ' One header with carrier 1, tracking number "TRK" and the recipient fields, then one
        ' detail line of 2 units at 250 that carries the header's status. type 2 is passed only by
        ' SaleOrderList_CancelSetsTheTickedLinesCancelled.
        Dim id = CInt(Db.Exec("INSERT INTO sale_order_header (customer_id, sale_order_type_id, sale_order_status_id, reference_order_number, shipping_recipient, shipping_id_number, carrier_id, tracking_number, date_add, user_id) " &
                              "VALUES (@p0, @p1, @p2, @p3, 'Juan Perez', '4455', 1, 'TRK' , NOW(), @p4)", customer, type, status, reference, userId))
        Db.Exec("INSERT INTO sale_order_detail (sale_order_id, product_id, quantity, unit_price_tax_inc, sale_order_status_id, date_created) VALUES (@p0, @p1, 2, 250, @p2, NOW())", id, productId, status)
        Return id
    End Function

    Private Function LineOf(orderId As Integer) As Integer
        ' AddOrder creates a single line per order, so the one sale_order_detail_id found here is
        ' that line's.
        Return CInt(Db.Scalar("SELECT sale_order_detail_id FROM sale_order_detail WHERE sale_order_id = @p0", orderId))
    End Function

    Private Function RowOf(grid As DataGridView, column As String, value As Object) As DataGridViewRow
        ' Both sides are compared as strings, so an Integer id matches whatever type the grid cell
        ' holds. First throws when no row matches, which fails the test at this call.
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(column).Value) = CStr(value))
    End Function

    ''' <summary>Clicks a button as the user does: first brings up the tab page it sits on.</summary>
    Private Sub Press(b As Button)
        ShowTab(b)
        b.PerformClick()
    End Sub

    Private Sub ShowTab(c As Control)
        Dim p = c.Parent
        ' Walks up the parents until a TabPage or the top of the tree. For a control not on any
        ' tab, the selection is left unchanged.
        While p IsNot Nothing AndAlso Not TypeOf p Is TabPage
            p = p.Parent
        End While
        If p IsNot Nothing Then DirectCast(p.Parent, TabControl).SelectedTab = DirectCast(p, TabPage)
    End Sub

    ''' <summary>The paths handed to the desktop's opener (it runs apart: waits up to 3 s for the count).</summary>
    Private Function OpenedPaths(log As String, count As Integer) As String()
        ' Polls the log every 50 ms until it has count lines or 3 seconds pass, then returns
        ' whatever lines exist. A short result therefore shows up in the caller's assertion, as
        ' with the 3 paths OtherSalesListsExportTheirTickedRows waits for.
        Dim until = DateTime.Now.AddSeconds(3)
        Do While IO.File.ReadAllLines(log).Length < count AndAlso DateTime.Now < until
            Threading.Thread.Sleep(50)
        Loop
        Return IO.File.ReadAllLines(log)
    End Function

    Private Sub Invoke(target As Object, method As String, ParamArray args() As Object)
        ' Same reflective lookup as ReturnsTests.Handler: the name must match exactly one instance
        ' method, public or not.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>Double-clicks the order's sale_order_id cell of a sales log; the detail form opened is handed to inDetail.</summary>
    Private Sub OpenDetail(log As Form, grid As DataGridView, orderId As Integer, inDetail As Action(Of SaleOrderDetailForm))
        ' The row is found by sale_order_id and made current. The event arguments pass column
        ' index 2 with that row's index.
        Dim row = RowOf(grid, "sale_order_id", orderId)
        grid.CurrentCell = row.Cells("sale_order_id")
        Dim err As Exception = Nothing
        ' Exceptions thrown inside inDetail are caught so the detail form can still be closed.
        ' They are then rethrown after the double click returns, with the original as
        ' InnerException, so a failed assertion inside the form fails the test.
        Ui.Dialogs.Enqueue(Sub(f)
                               Try
                                   inDetail(DirectCast(f, SaleOrderDetailForm))
                               Catch ex As Exception
                                   err = ex
                               End Try
                               ' The close is skipped when inDetail has already closed the form,
                               ' as BitacoraVentas_SearchListsTheOrderAndOpensItsDetail does
                               ' through BtnCloseForm.
                               If Not f.IsDisposed Then f.Close()
                           End Sub)
        Invoke(log, "DataGridView1_CellDoubleClick", grid, New DataGridViewCellEventArgs(2, row.Index))
        If err IsNot Nothing Then Throw New Exception("In the detail form: " & err.Message, err)
    End Sub

    ' ---------- Sales logs ----------

    <Fact>
    Public Sub BitacoraVentas_SearchListsTheOrderAndOpensItsDetail()
        Dim so = AddOrder("REF" & tag)
        ' A status-history row and a warranty of type 2 with no comments give the detail form a
        ' history and a warranty to load.
        Db.Exec("INSERT INTO sale_order_tracking (sale_order_id, sale_order_status_id, user_id, date_created) VALUES (@p0, 1, @p1, NOW())", so, userId)
        ' A warranty recorded without comments.
        Db.Exec("INSERT INTO sale_order_warranty (sale_order_id, warranty_type_id, user_id, date_created) VALUES (@p0, 2, @p1, NOW())", so, userId)
        Dim log = DirectCast(OpenMenu(main.BitacoraVentasMenuItem), BitacoraVentas)
        log.SearchTxt.Text = "REF" & tag
        log.Button3.PerformClick()
        Assert.Equal(1, log.DataGridView1.Rows.Count)
        Assert.Equal("", Unreadable(log.DataGridView1))
        Dim loaded As String = Nothing, cut As String = Nothing
        Dim closed = False
        OpenDetail(log, log.DataGridView1, so, Sub(d)
                                                   loaded = d.SaleOrderIdTxt.Text & "/" & d.ProductIdTXT.Text & "/" & d.CommentTypeCB.Text & "/" & d.WarrantyTypeNameTxt.Text
                                                   cut = Unreadable(d.DataGridView1)
                                                   Press(d.BtnCloseForm)
                                                   closed = d.IsDisposed
                                               End Sub)
        ' The joined string is order id, product id, the comment type "General" and the name shown
        ' for warranty type 2.
        Assert.Equal(so & "/" & productId & "/General/Reparacion", loaded)
        Assert.Equal("", cut)
        ' closed is read inside the handler right after BtnCloseForm is pressed. The log must also
        ' be enabled again once the detail form is gone.
        Assert.True(closed And log.Enabled)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub BitacoraVentasBalance_SearchListsTheOrderWithItsStatement()
        Dim so = AddOrder("REF" & tag)
        ' The statement row carries balance 400, and the listed row's balance cell must show that
        ' 400, not the movement's amount of 500.
        Db.Exec("INSERT INTO sale_order_statement (reference_order_number, balance, charges, comission, others, shipping_charge) VALUES (@p0, 400, 10, 30, 0, 60)", "REF" & tag)
        Db.Exec("INSERT INTO m_melimovements (reference_order_number, payment_date, type_operation, amount) VALUES (@p0, NOW(), 'Cobro', 500)", "REF" & tag)
        Dim log = DirectCast(OpenMenu(main.BitacoraVentasBalanceMenuItem), BitacoraVentasBalance)
        log.SearchTxt.Text = "REF" & tag
        log.Button3.PerformClick()
        Dim row = RowOf(log.DataGridView1, "sale_order_id", so)
        Assert.Equal("", Unreadable(log.DataGridView1))
        Assert.Equal(400D, CDec(row.Cells("balance").Value))
        Dim loaded As String = Nothing, cut As String = Nothing
        OpenDetail(log, log.DataGridView1, so, Sub(d)
                                                   loaded = d.SaleOrderIdTxt.Text
                                                   cut = Unreadable(d.MovementsDataGridView)
                                               End Sub)
        Assert.Equal(CStr(so), loaded)
        Assert.Equal("", cut)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub BitacoraVentasCS_SearchThenEnviarAFSendsTheTickedOrdersToAutoInvoicing()
        ' The reference is "7", nine random digits and "01", for example "712345678901". A fresh
        ' number per run keeps it one that has not been sent before.
        Dim ref = "7" & New Random().Next(100000000, 999999999) & "01"
        Dim so = AddOrder(ref)
        Dim log = DirectCast(OpenMenu(main.BitacoraVentasCSMenuItem), BitacoraVentasCS)
        log.SearchTxt.Text = ref
        log.Button3.PerformClick()
        RowOf(log.DataGridView1, "sale_order_id", so).Cells("chk").Value = True
        Assert.Equal("", Unreadable(log.DataGridView1))
        ' The first Button1 click, with one ticked row, must leave only the mass-change
        ' confirmation as its message.
        log.Button1.PerformClick()
        Assert.Equal({"¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?"}, Ui.Messages)
        ' The stand-in takes a reference once: sending it again is refused with its reason.
        log.Button1.PerformClick()
        Assert.StartsWith("Ocurrio un error al enviar este pedido: ", Ui.Messages.Last())
        Dim loaded As String = Nothing
        OpenDetail(log, log.DataGridView1, so, Sub(d) loaded = d.MediationStatusTxt.Text & "/" & d.ReferenceOrderTxt.Text)
        ' No mediation exists for this order, so the status part before the slash is expected
        ' empty.
        Assert.Equal("/" & ref, loaded)
    End Sub

    ' ---------- Sale order detail (opened from the sales log) ----------

    ''' <summary>Opens the order from BitacoraVentas as the user does and runs inDetail on the detail form.</summary>
    Private Function WithDetail(orderId As Integer, inDetail As Action(Of SaleOrderDetailForm), Optional fromCS As Boolean = False) As DataGridView
        ' The two log screens are different types, so DataGridView1, SearchTxt and Button3 are
        ' found by name among nested controls. Each name must resolve to exactly one control, or
        ' Single throws.
        Dim log = OpenMenu(If(fromCS, main.BitacoraVentasCSMenuItem, main.BitacoraVentasMenuItem))
        Dim grid = log.Controls.Find("DataGridView1", True).OfType(Of DataGridView).Single()
        ' The search text is the order's reference read back from sale_order_header, so callers
        ' only need the order id.
        log.Controls.Find("SearchTxt", True).Single().Text = CStr(Db.Scalar("SELECT reference_order_number FROM sale_order_header WHERE sale_order_id = @p0", orderId))
        log.Controls.Find("Button3", True).OfType(Of Button).Single().PerformClick()
        OpenDetail(log, grid, orderId, inDetail)
        ' The grid is returned so Detail_ChangeSkuAttachLabelTrackingAndReturn can read the
        ' refreshed row after the detail form closes.
        Return grid
    End Function

    <Fact>
    Public Sub Detail_CommentAndShippingAddressAreSaved()
        Dim so = AddOrder("REF" & tag)
        Dim comments = 0, cut As String = Nothing
        WithDetail(so, Sub(d)
                           d.TxtSaleOrderComments.Text = "Cliente pide factura"
                           ' Button15 saves the comment with type 2, and the comment grid must
                           ' then list exactly that one comment.
                           d.CommentTypeCB.SelectedValue = 2
                           Press(d.Button15)
                           comments = d.DataGridViewComments.Rows.Count
                           cut = Unreadable(d.DataGridViewComments)
                           ' Button10 saves the shipping fields to the header and the weight to
                           ' the product row. That single save is expected to produce the only
                           ' message of the test.
                           d.TxtShippingRecipient.Text = "Maria Lopez"
                           d.TxtShippingAddress1.Text = "Calle 5 de Mayo 10"
                           d.TxtShippingPostalcode.Text = "06000"
                           d.WeightTXT.Text = "2.5"
                           Press(d.Button10)
                       End Sub)
        Assert.Equal(1, comments)
        Assert.Equal("", cut)
        Dim c = Db.Table("SELECT comments, comment_type_id, user_id FROM sale_order_comments WHERE sale_order_id = @p0", so).Rows(0)
        Assert.Equal({"Cliente pide factura", "2", CStr(userId)}, {CStr(c(0)), CStr(c(1)), CStr(c(2))})
        Dim h = Db.Table("SELECT shipping_recipient, shipping_address1, shipping_zipcode FROM sale_order_header WHERE sale_order_id = @p0", so).Rows(0)
        Assert.Equal({"Maria Lopez", "Calle 5 de Mayo 10", "06000"}, {CStr(h(0)), CStr(h(1)), CStr(h(2))})
        Assert.Equal(2.5D, CDec(Db.Scalar("SELECT weight FROM product WHERE product_id = @p0", productId)))
        Assert.Equal({"Informacion actualizada"}, Ui.Messages)
    End Sub

    <Fact>
    Public Sub Detail_ChannelStatusCarrierAndMediationDialogsSave()
        Dim so = AddOrder("REF" & tag)
        ' The mediation tab (and its follow-up button) is there only for an order with a claim.
        Db.Exec("INSERT INTO m_melimediations (meli_oid, status, date_created) VALUES (@p0, 'claim_opened', NOW())", "REF" & tag)
        Db.Exec("INSERT INTO m_melimediations_shipping_details (meli_oid, type, tracking_number, tracking_method, status, sub_status) VALUES (@p0, 'return', 'TRK', 'Fedex', 'delivered', 'returned')", "REF" & tag)
        Dim shown As String = Nothing, cut As String = Nothing
        Dim again As New List(Of String)
        WithDetail(so, Sub(d)
                           cut = Unreadable(d.DataGridViewMediation)
                           ' Each dialog's answer is queued immediately before the button that
                           ' opens it, so the three answers are used in the order pressed:
                           ' mediation, channel status, carrier.
                           Ui.Dialogs.Enqueue(Sub(f)
                                                  Dim c = DirectCast(f, SaleOrderDetailChangeMediationCS)
                                                  c.StatusCSCB.SelectedItem = "Afecta"
                                                  c.AreaCB.SelectedItem = "Otro"
                                                  c.Button1.PerformClick()
                                              End Sub)
                           Press(d.BtnMediaciones)
                           Ui.Dialogs.Enqueue(Sub(f)
                                                  Dim c = DirectCast(f, SaleOrderDetailChangeChannelStatus)
                                                  c.NewChannelStatus.SelectedIndex = 0
                                                  c.Button1.PerformClick()
                                              End Sub)
                           Press(d.ChangeStatusChannelBtn)
                           Ui.Dialogs.Enqueue(Sub(f)
                                                  Dim c = DirectCast(f, SaleOrderDetailChangeShipmentProvider)
                                                  c.NewShipmentProvider.SelectedValue = "DHL"
                                                  c.Button1.PerformClick()
                                              End Sub)
                           Press(d.ChangeCarrierBtn)
                           ' shown is captured after the carrier change. It is later compared with
                           ' the shipping_status stored on the header and the new shipment
                           ' provider.
                           shown = d.ShippingStatus.Text & "/" & d.CarrierTxt.Text
                           ' Opened again, each dialog starts fresh, not on the last choice.
                           Ui.Dialogs.Enqueue(Sub(f)
                                                  Dim c = DirectCast(f, SaleOrderDetailChangeMediationCS)
                                                  again.Add(c.StatusCSCB.SelectedIndex & "/" & c.AreaCB.SelectedIndex)
                                                  c.Close()
                                              End Sub)
                           Press(d.BtnMediaciones)
                           Ui.Dialogs.Enqueue(Sub(f)
                                                  Dim c = DirectCast(f, SaleOrderDetailChangeChannelStatus)
                                                  again.Add(CStr(c.NewChannelStatus.SelectedIndex))
                                                  c.Close()
                                              End Sub)
                           Press(d.ChangeStatusChannelBtn)
                       End Sub)
        ' SelectedIndex -1 means nothing is selected, so each reopened dialog must start with no
        ' choice from the previous opening.
        Assert.Equal({"-1/-1", "-1"}, again)
        Assert.Equal("", cut)
        Dim h = Db.Table("SELECT shipping_status, shipment_provider FROM sale_order_header WHERE sale_order_id = @p0", so).Rows(0)
        Assert.Equal(CStr(h(0)) & "/DHL", shown)
        Assert.Equal("DHL", CStr(h(1)))
        ' Reopened from the customer-service log, filtered by the channel status and the mediation the order has.
        Dim log = DirectCast(OpenMenu(main.BitacoraVentasCSMenuItem), BitacoraVentasCS)
        log.SearchTxt.Text = "REF" & tag
        ' ClearSelected drops any preselected items before the single filter value is set on each
        ' list box.
        log.ChannelStatusLB.ClearSelected() : log.ChannelStatusLB.SelectedValue = "ready_to_ship"
        log.MediationStatusLB.ClearSelected() : log.MediationStatusLB.SelectedValue = "claim_opened"
        Assert.Equal({"ready_to_ship", "claim_opened"}, {CStr(log.ChannelStatusLB.SelectedValue), CStr(log.MediationStatusLB.SelectedValue)})
        log.Button3.PerformClick()
        OpenDetail(log, log.DataGridView1, so, Sub(d) shown = d.CarrierTxt.Text)
        Assert.Equal("DHL", shown)
        ' The mediation dialog's choice is stored as status_cs in
        ' sale_order_mediation_customer_service for the order.
        Assert.Equal("Afecta", CStr(Db.Scalar("SELECT status_cs FROM sale_order_mediation_customer_service WHERE sale_order_id = @p0", so)))
    End Sub

    Private Function StubLog() As String()
        ' If(a, b) yields b when a is Nothing, which GetEnvironmentVariable returns for an unset
        ' variable, so the default directory applies when STUB_LOG_DIR is unset.
        Return IO.File.ReadAllLines(IO.Path.Combine(If(Environment.GetEnvironmentVariable("STUB_LOG_DIR"), "/tmp/weldenex-stubs"), "requests.jsonl"))
    End Function

    <Fact>
    Public Sub Detail_SyncSendsTheTrackingToEK()
        ' INSERT IGNORE leaves an existing customer 96 as it is, so reruns do not fail on the
        ' duplicate key.
        Db.Exec("INSERT IGNORE INTO customer (customer_id, customer_name, enable, grouptype) VALUES (96, 'Elektra', 1, 1)")
        Dim so = AddOrder("EK-1001-01", customer:=96)
        ' Giving the tracking number the test's tag makes the request line this test looks for
        ' unique to this run.
        Db.Exec("UPDATE sale_order_header SET tracking_number = @p1 WHERE sale_order_id = @p0", so, "7946" & tag)
        WithDetail(so, Sub(d) Press(d.SyncBtn))
        Assert.Equal({"Sincronizacion con Marketplace completa"}, Ui.Messages)
        ' Assert.Contains with a predicate passes if any one logged request holds all three
        ' strings together.
        Assert.Contains(StubLog(), Function(l) l.Contains("""server"": ""ek""") AndAlso l.Contains("/orders/EK-1001-01/invoice") AndAlso l.Contains("7946" & tag))
    End Sub

    <Fact>
    Public Sub Detail_AutofacturaSendsTheOrderAndShowsTheAnswer()
        Dim so = AddOrder("REF" & tag, customer:=2)
        ' One autofactura request and one invoice row are recorded for the order, and
        ' DataGridView3 is then expected to show 2 rows.
        Db.Exec("INSERT INTO autofactura_request (sale_order_id, reference_order_number, request_str, response_str, response_id, date_created) VALUES (@p0, @p1, 'ref', 'ok', '0', NOW())", so, "REF" & tag)
        Db.Exec("INSERT INTO invoice_info (sale_order_id, reference_order_number, serie, folio, UUID, SAT_status, date_created) VALUES (@p0, @p1, 'A', '17', 'UUID-17', 'Vigente', NOW())", so, "REF" & tag)
        Dim cut As String = Nothing, rows = 0
        WithDetail(so, Sub(d)
                           cut = Unreadable(d.DataGridView3)
                           rows = d.DataGridView3.Rows.Count
                           Press(d.BtnAutofactura)
                       End Sub)
        Assert.Equal({"El pedido esta listo para ser facturado"}, Ui.Messages)
        Assert.Equal("", cut)
        Assert.Equal(2, rows)
    End Sub

    <Fact>
    Public Sub Detail_ShipmentListsShowTheOrdersLabelsByType()
        Dim so = AddOrder("REF" & tag)
        For t = 1 To 3
            ' One label per shipment type 1, 2 and 3, each with tracking "GUIA", the type number
            ' and the tag.
            Db.Exec("INSERT INTO shipping_label_info (sale_order_id, tracking_number, carrier_name, service_type, shipment_cost, shipment_type, user_id, date_created) VALUES (@p0, @p1, 'Fedex', 'Express', 100, @p2, @p3, NOW())", so, "GUIA" & t & tag, t, userId)
        Next
        Db.Exec("INSERT INTO sale_order_warranty (sale_order_id, warranty_type_id, comments, user_id, date_created) VALUES (@p0, 1, 'Cambio', @p1, NOW())", so, userId)
        Dim seen As New List(Of String), cut As String() = Nothing
        ' keep records the dialog's type name and the NoGuia values of its only grid, then closes
        ' the dialog. Single fails if the dialog has no grid or more than one.
        Dim keep = Sub(f As Form)
                       Dim g = f.Controls.OfType(Of DataGridView).Single()
                       seen.Add(f.GetType().Name & ":" & String.Join(",", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("NoGuia").Value))))
                       f.Close()
                   End Sub
        WithDetail(so, Sub(d)
                           cut = {Unreadable(d.ForwardLabelsGridView), Unreadable(d.WarrantyDataGridView), Unreadable(d.DataGridViewReturnLabel)}
                           Ui.Dialogs.Enqueue(keep) : Press(d.BtnShippmentList)
                           Ui.Dialogs.Enqueue(keep) : Press(d.BtnShippmentWarranty)
                           seen.Add("grid:" & d.DataGridViewReturnLabel.Rows.Count)
                       End Sub)
        ' Each label is expected in exactly one place: type 1 in ShippmentList, type 3 in
        ' ShipmentWarranty, and one row in the return-label grid.
        Assert.Equal({"ShippmentList:GUIA1" & tag, "ShipmentWarranty:GUIA3" & tag, "grid:1"}, seen)
        Assert.Equal({"", "", ""}, cut)
    End Sub

    <Fact>
    Public Sub Detail_ReturnLabelIsCreatedThenTheReturnListShows()
        Dim so = AddOrder("REF" & tag)
        ' Prepares the opener's log so the generated label can be opened during the test.
        ReturnsTests.Opened()
        Dim listed = -1
        WithDetail(so, Sub(d)
                           d.ShipperWeightTxt.Text = "2" : d.ShipperLengthTxt.Text = "30" : d.ShipperWidthTxt.Text = "20" : d.ShipperHeightTxt.Text = "10"
                           d.ShipperNameTxt.Text = "Juan Perez" : d.ShipperPhoneTxt.Text = "5512345678"
                           d.ShipperAddressLine1Txt.Text = "Av. Reforma" : d.ShipperAddressLine2Txt.Text = "100"
                           d.ShipperZipCodeTxt.Text = "06600"
                           ' ChrW(13) is Enter as a KeyPress delivers it, raised on the zip box
                           ' after all the shipper fields are filled.
                           Invoke(d, "ShipperZipCodeTxt_KeyPress", d.ShipperZipCodeTxt, New KeyPressEventArgs(ChrW(13)))
                           Ui.Dialogs.Enqueue(Sub(f)
                                                  listed = f.Controls.OfType(Of DataGridView).Single().Rows.Count
                                                  f.Close()
                                              End Sub)
                           Press(d.BtnShippmentReturnList)
                       End Sub)
        ' The generated tracking number is read from return_tracking_number, and the only message
        ' must name exactly that number.
        Dim tracking = CStr(Db.Scalar("SELECT return_tracking_number FROM return_tracking_number WHERE sale_order_id = @p0", so))
        ' The label is handed to the desktop's opener (the browser) without an error.
        Assert.Equal({"Se genero numero de guia : " & tracking}, Ui.Messages)
        Assert.Equal(0, listed)
    End Sub

    ''' <summary>Answers a file dialog with the given file, as the user picks it.</summary>
    Private Sub PickFile(f As Form, file As String)
        ' The dialog form's private owner field holds the FileDialog; its private fileNameComboBox
        ' receives the path and its openSaveButton is clicked. All three lookups depend on these
        ' private field names existing in the Windows Forms build in use, since GetField returns
        ' Nothing otherwise.
        Dim owner = CType(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), FileDialog)
        CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), ComboBox).Text = file
        CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub Detail_ChangeSkuAttachLabelTrackingAndReturn()
        Dim so = AddOrder("REF" & tag)
        Dim other = CInt(Db.Exec("INSERT INTO product (product_name, seller_sku, supplier_id, active) VALUES (@p0, @p1, 1, 1)", "Mesa " & tag, "SKU2-" & tag))
        ' A small file whose bytes are later compared, as Base64, with tracking_base64 stored for
        ' the order.
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), "guia" & tag & ".pdf")
        IO.File.WriteAllText(pdf, "%PDF-1.4 guia")
        Dim returnForm As String = Nothing
        Dim log = WithDetail(so, Sub(d)
                           ' Attach a PDF label: the tracking number is asked for, the label kept as Base64.
                           d.TrackingNumberTxt.Text = ""
                           ' Two answers are queued in the order the dialogs appear: the file pick
                           ' first, then the prompt whose first TextBox takes the new tracking
                           ' number.
                           Ui.Dialogs.Enqueue(Sub(f) PickFile(f, pdf))
                           Ui.Dialogs.Enqueue(Sub(f)
                                                  f.Controls.OfType(Of TextBox).First().Text = "7777" & tag
                                                  f.AcceptButton.PerformClick()
                                              End Sub)
                           Press(d.AddPdfLblBtn)
                           ' Create a return of the order: it opens in ReturnsForm.
                           Ui.Answers.Enqueue(DialogResult.Yes)
                           Press(d.BtnCrearDev)
                           returnForm = Global.WeldeNex.My.MyProject.Forms.ReturnsForm.ReturnIdTXT.Text
                           ' Change the SKU of the line: asked for, confirmed, logged; the form closes.
                           Ui.Dialogs.Enqueue(Sub(f)
                                                  ' The SKU prompt gets the other product's id, and
                                                  ' the accept button confirms it.
                                                  f.Controls.OfType(Of TextBox).First().Text = CStr(other)
                                                  f.AcceptButton.PerformClick()
                                              End Sub)
                           Press(d.BtnChangeSku)
                       End Sub, fromCS:=True)
        Assert.Equal("7777" & tag, CStr(Db.Scalar("SELECT tracking_number FROM sale_order_header WHERE sale_order_id = @p0", so)))
        Assert.Equal(Convert.ToBase64String(IO.File.ReadAllBytes(pdf)), CStr(Db.Scalar("SELECT tracking_base64 FROM sale_order_tracking_number WHERE sale_order_id = @p0", so)))
        Assert.Equal(CStr(Db.Scalar("SELECT MAX(id_return) FROM `return` WHERE reference_order_number = @p0", "REF" & tag)), returnForm)
        Assert.Equal(other, CInt(Db.Scalar("SELECT product_id FROM sale_order_detail WHERE sale_order_id = @p0", so)))
        ' Status 13 must be written to sale_order_tracking. The comment follows "Cambio de Sku:"
        ' old id " -> " new id, for example "Cambio de Sku:5 -> 6".
        Assert.Equal(13, CInt(Db.Scalar("SELECT sale_order_status_id FROM sale_order_tracking WHERE sale_order_id = @p0", so)))
        Assert.Equal("Cambio de Sku:" & productId & " -> " & other, CStr(Db.Scalar("SELECT comments FROM sale_order_comments WHERE sale_order_id = @p0", so)))
        Assert.Contains("El cambio se realizo correctamente", Ui.Messages)
        ' The customer-service log the order was opened from is searched again and shows the new SKU.
        Assert.Equal(CStr(other), CStr(RowOf(log, "sale_order_id", so).Cells("product_id").Value))
    End Sub

    ' ---------- Retail outbound orders (SaleOrderListfrm, SaleOrderFormFrm) ----------

    Private Function SearchOutbound(reference As String) As SaleOrderListfrm
        Dim list = DirectCast(OpenMenu(main.SaleOrderListfrmMenuItem), SaleOrderListfrm)
        list.SearchTxt.Text = reference
        ' CustomerIdCB is set to 0 before every search here and in
        ' OtherSalesListsExportTheirTickedRows.
        list.CustomerIdCB.SelectedValue = 0
        list.Button3.PerformClick()
        Return list
    End Function

    <Fact>
    Public Sub SaleOrderList_CancelSetsTheTickedLinesCancelled()
        ' A Venta directa order: the search keeps Tipo at "--Todos--".
        Dim so = AddOrder("REF" & tag, type:=2)
        Dim list = SearchOutbound("REF" & tag)
        Assert.Equal("", Unreadable(list.DataGridView1))
        ' Only the order's own row is ticked. After Cancelar, its line must hold status 5 and the
        ' refreshed grid must show "Cancelado".
        RowOf(list.DataGridView1, "sale_order_id", so).Cells("chk").Value = True
        list.ActionMerchantCB.SelectedItem = "Cancelar"
        list.Button2.PerformClick()
        Assert.Equal(5, CInt(Db.Scalar("SELECT sale_order_status_id FROM sale_order_detail WHERE sale_order_id = @p0", so)))
        Assert.Equal("Cancelado", CStr(RowOf(list.DataGridView1, "sale_order_id", so).Cells("status_name").Value))
    End Sub

    <Fact>
    Public Sub SaleOrderList_DoubleClickOpensTheLinesToEditAndSave()
        Dim so = AddOrder("REF" & tag)
        Dim list = SearchOutbound("REF" & tag)
        Dim row = RowOf(list.DataGridView1, "sale_order_id", so)
        list.DataGridView1.CurrentCell = row.Cells("sale_order_id")
        Dim lines = 0
        Ui.Dialogs.Enqueue(Sub(f)
                               Dim form = DirectCast(f, SaleOrderFormFrm)
                               lines = form.DataGridView1.Rows.Count
                               ' Row 0 is the order's only line, changed to 3 units at 348.
                               form.DataGridView1.Rows(0).Cells("quantity").Value = "3"
                               form.DataGridView1.Rows(0).Cells("suggested_price").Value = "348"
                               ' A new line through the SKU box (suggestion "product_id *seller_sku -> name").
                               form.TxtSearchSKU.Text = productId & " *SKU-" & tag & " -> Silla"
                               Invoke(form, "TxtSearchSKU_KeyDown", form.TxtSearchSKU, New KeyEventArgs(Keys.Enter))
                               ' The first line added through the SKU box is priced 116.
                               form.DataGridView1.Rows(1).Cells("suggested_price").Value = "116"
                               ' A second new line without a price stops the save; once priced, each new line is stored once.
                               form.TxtSearchSKU.Text = productId & " *SKU-" & tag & " -> Silla"
                               Invoke(form, "TxtSearchSKU_KeyDown", form.TxtSearchSKU, New KeyEventArgs(Keys.Enter))
                               ' The second added line gets no price. The first Button1 click must
                               ' not store anything, and the click after pricing it at 116 must
                               ' store each new line once.
                               form.DataGridView1.Rows(2).Cells("suggested_price").Value = Nothing
                               form.TxtReferenceOrderNumber.Text = "REF" & tag
                               form.Button1.PerformClick()
                               form.DataGridView1.Rows(2).Cells("suggested_price").Value = "116"
                               form.Button1.PerformClick()
                           End Sub)
        Invoke(list, "DataGridView1_CellDoubleClick", list.DataGridView1, New DataGridViewCellEventArgs(1, row.Index))
        ' The form must open with the order's single line before any line is added.
        Assert.Equal(1, lines)
        Assert.Equal("Orden de Venta creada: " & so, Ui.Messages.Last())
        Dim t = Db.Table("SELECT quantity, unit_price_tax_inc, unit_price_tax_exc, unit_cost_tax_inc, product_id FROM sale_order_detail WHERE sale_order_id = @p0 ORDER BY sale_order_detail_id", so)
        Dim d = t.Rows(0)
        ' 348 with tax is expected as 300 without, which is 348 / 1.16 rounded to 2 decimals: the
        ' same ratio as the product's costs of 116 and 100. The cost 116 comes from the product.
        Assert.Equal({3D, 348D, 300D, 116D}, {CDec(d(0)), CDec(d(1)), Math.Round(CDec(d(2)), 2), CDec(d(3))})
        ' Three rows: the original line and the two added lines, each stored once even though
        ' Button1 was clicked twice.
        Assert.Equal(3, t.Rows.Count)
        Dim n = t.Rows(1)
        ' An added line: this test's product, quantity 1, 116 with tax and 100 without.
        Assert.Equal({CDec(productId), 1D, 116D, 100D}, {CDec(n(4)), CDec(n(0)), CDec(n(1)), Math.Round(CDec(n(2)), 2)})
    End Sub

    ' ---------- Extractions, pending orders, shipping quote ----------

    <Fact>
    Public Sub SaleOrderExtraction_SavesOneOrderPerLineAndPostsItToZoho()
        Dim ex = DirectCast(OpenMenu(main.SaleOrderExtractionMenuItem), SaleOrderExtraction)
        ex.CustomerIDCB.SelectedValue = 1
        ex.NoContenedorTxt.Text = "CONT" & tag
        ex.PedimentoOrigenTxt.Text = "PED" & tag
        ' Values are positional in the grid's column order. The fifth value, "4", is the quantity
        ' that header and detail are expected to carry.
        ex.DataGridView1.Rows.Add(CStr(productId), "SKU-" & tag, "Silla", "10", "4", "0", "100", "110", "0.00", "CONT" & tag, "PED" & tag, "0.00", "R1", "QZ1", "PZ1")
        ' The receiving location is still the placeholder: nothing is saved.
        ex.Button1.PerformClick()
        ' After the refused first save, warehouse 398 is chosen and Button1 is clicked again. Both
        ' messages are expected, in that order.
        ex.CustomerWarehouseIDCB.SelectedValue = 398
        ex.Button1.PerformClick()
        Assert.Equal({"Debe de selecionar un almacen", "Se crearon las extracciones correctamente"}, Ui.Messages)
        Dim h = Db.Table("SELECT h.sale_order_type_id, h.num_contenedor, h.pedimento_original, h.warehouse_id, d.quantity, d.c2, d.zoho_quote_id, d.tasa_interco FROM sale_order_header AS h JOIN sale_order_detail AS d ON d.sale_order_id = h.sale_order_id WHERE d.product_id = @p0", productId).Rows(0)
        ' Every value is compared as a string, so the decimal formatting of c2 ("110.0000") and
        ' tasa_interco ("0.0500") is part of the expectation.
        Assert.Equal({"4", "CONT" & tag, "PED" & tag, "398", "4", "110.0000", "QZ1", "0.0500"}, h.ItemArray.Select(Function(v) CStr(v)).ToArray())
    End Sub

    <Fact>
    Public Sub SaleOrderExtraction_ANonNumericQuantitySavesNoLine()
        Dim ex = DirectCast(OpenMenu(main.SaleOrderExtractionMenuItem), SaleOrderExtraction)
        ex.CustomerIDCB.SelectedValue = 1
        ex.CustomerWarehouseIDCB.SelectedValue = 398
        ex.NoContenedorTxt.Text = "CONT" & tag
        For Each q In {"4", "dos"}
            ' One row with a valid quantity and one with "dos". No header may be saved for the
            ' container, not even for the valid row.
            ex.DataGridView1.Rows.Add(CStr(productId), "SKU-" & tag, "Silla", "10", q, "0", "100", "110", "0.00", "CONT" & tag, "PED" & tag, "0.00", "R1", "QZ1", "PZ1")
        Next
        ex.Button1.PerformClick()
        Assert.Equal({"Escriba una cantidad valida"}, Ui.Messages)
        Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM sale_order_header WHERE num_contenedor = @p0", "CONT" & tag))
    End Sub

    <Fact>
    Public Sub SaleOrderExtraction_SkuBoxAddsTheLineOfItsProduct()
        ' A location named after the container holds 5 units, and a purchase order with that
        ' container as reference has a line R1 for the product.
        Dim loc = CInt(Db.Exec("INSERT INTO location (location_name, warehouse_id, location_type_id, active) VALUES (@p0, 11, 1, 1)", "CONT" & tag))
        Db.Exec("INSERT INTO product_location (product_id, location_id, quantity) VALUES (@p0, @p1, 5)", productId, loc)
        Dim po = Db.Exec("INSERT INTO purchase_order_header (reference, date_created) VALUES (@p0, NOW())", "CONT" & tag)
        Db.Exec("INSERT INTO purchase_order_detail (purchase_order_id, product_id, quantity, num_ralvenor) VALUES (@p0, @p1, 5, 'R1')", po, productId)
        Dim ex = DirectCast(OpenMenu(main.SaleOrderExtractionMenuItem), SaleOrderExtraction)
        ' Enter before any container search, or on a SKU not picked from the suggestions, adds no line.
        ex.TxtSearchSKU.Text = CStr(productId)
        Invoke(ex, "TxtSearchSKU_KeyDown", ex.TxtSearchSKU, New KeyEventArgs(Keys.Enter))
        ' The container search uses the suggestion shape "container -> quantity".
        ex.NoContenedorSearchTxt.Text = "CONT" & tag & " -> 5"
        Invoke(ex, "NoContenedorSearchTxt_KeyDown", ex.NoContenedorSearchTxt, New KeyEventArgs(Keys.Enter))
        ex.TxtSearchSellerSku.Text = "SKU-" & tag
        Invoke(ex, "TxtSearchSellerSku_KeyDown", ex.TxtSearchSellerSku, New KeyEventArgs(Keys.Enter))
        ex.TxtSearchSKU.Text = "SKU-" & tag
        Invoke(ex, "TxtSearchSKU_KeyDown", ex.TxtSearchSKU, New KeyEventArgs(Keys.Enter))
        ' None of these four Enter presses may add a line: the first comes before any container
        ' search, and the others use SKU text not in the suggestion shape.
        Assert.Equal(0, ex.DataGridView1.Rows.Count)
        ' Only the SKU box is filled, with its suggestion "product_id *seller_sku -> reference".
        ex.TxtSearchSKU.Text = productId & " *SKU-" & tag & " -> "
        Invoke(ex, "TxtSearchSKU_KeyDown", ex.TxtSearchSKU, New KeyEventArgs(Keys.Enter))
        Dim row = ex.DataGridView1.Rows(0)
        ' The added line carries the product id and the 5 units held at the container's location.
        Assert.Equal({CStr(productId), "5"}, {CStr(row.Cells("product_id").Value), CStr(row.Cells("quantity_in_stock").Value)})
    End Sub

    <Fact>
    Public Sub SaleOrderExtractionBatch_LoadsTheCsvAndCreatesTheExtractions()
        Dim loc = CInt(Db.Exec("INSERT INTO location (location_name, warehouse_id, location_type_id, active) VALUES (@p0, 11, 1, 1)", "CONT" & tag))
        Db.Exec("INSERT INTO product_location (product_id, location_id, quantity) VALUES (@p0, @p1, 5)", productId, loc)
        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), "extracciones" & tag & ".csv")
        ' A header line and one data row asking for 3 units of this test's product from the
        ' container.
        IO.File.WriteAllLines(csv, {"SKU,SELLER,NOMBRE,ALMACEN,CONTENEDOR,PEDIMENTO,PROVEEDOR,CANTIDAD",
                                    productId & ",SKU-" & tag & ",Silla,ALMEX,CONT" & tag & ",PED" & tag & ",Prov,3"})
        Dim batch = DirectCast(OpenMenu(main.SaleOrderExtractionBatchMenuItem), SaleOrderExtractionBatch)
        ' The file dialog's answer is queued before Button1 opens it.
        Ui.Dialogs.Enqueue(Sub(f) PickFile(f, csv))
        batch.Button1.PerformClick()
        ' The loaded row must show the 5 units available and "OK" as its warning.
        Assert.Equal("5", CStr(batch.DataGridView1.Rows(0).Cells("inventario_disponible").Value))
        Assert.Equal("OK", CStr(batch.DataGridView1.Rows(0).Cells("advertencia").Value))
        batch.Button2.PerformClick()
        Assert.Equal({"Datos guardados en extracciones_csv correctamente."}, Ui.Messages)
        ' The sale order created is found through extracciones_csv by container, and its line must
        ' hold the 3 units from the CSV.
        Dim so = CInt(Db.Scalar("SELECT sale_order_id FROM extracciones_csv WHERE contenedor = @p0", "CONT" & tag))
        Assert.Equal(3, CInt(Db.Scalar("SELECT quantity FROM sale_order_detail WHERE sale_order_id = @p0", so)))
    End Sub

    <Fact>
    Public Sub CatPendingOrders_ListsTheImportResultsByStatus()
        Db.Exec("INSERT INTO tblResults (channel_name, meli_oid, sale_order_id, product, result, date_created) VALUES ('Mercado Libre', @p0, 0, @p1, 'ITEM NOT FOUND', NOW())", "OID" & tag, "SKU-" & tag)
        Dim cat = DirectCast(OpenMenu(main.CatPendingOrdersMenuItem), CatPendingOrders)
        cat.StatusCB.SelectedItem = "ITEM NOT FOUND"
        cat.Button3.PerformClick()
        Assert.Contains(cat.DataGridView1.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("meli_oid").Value) = "OID" & tag)
        cat.StatusCB.SelectedItem = "DUPLICATED"
        ' Every DUPLICATED result is deleted before the second search, so it must find nothing and
        ' show only the no-results message.
        Db.Exec("DELETE FROM tblResults WHERE result = 'DUPLICATED'")
        cat.Button3.PerformClick()
        Assert.Equal({"Sin resultados en la busqueda"}, Ui.Messages)
    End Sub

    <Fact>
    Public Sub ShippmentQuote_PostalCodeThenQuoteListsFedexAndSrEnviosPrices()
        Dim q = DirectCast(OpenMenu(main.ShippmentQuoteMenuItem), ShippmentQuote)
        q.TxtShippingPostalcode.Text = "44100"
        ' Enter on the postal code must fill the city before the quote is asked for.
        Invoke(q, "TxtShippingPostalcode_KeyPress", q.TxtShippingPostalcode, New KeyPressEventArgs(ChrW(13)))
        Assert.NotEqual("", q.TxtShippingCity.Text)
        q.WeightTXT.Text = "3" : q.LenghtTXT.Text = "30" : q.WidthTXT.Text = "20" : q.HeightTXT.Text = "10"
        q.BtnShippmentQuote.PerformClick()
        ' The grid's new-row placeholder is skipped, so only real quote rows are checked for the
        ' two expected provider names.
        Dim apis = q.ShippmentQuoteDataGridView.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToList()
        Assert.Contains("Lormelix", apis)
        Assert.Contains("SrEnvios", apis)
        Assert.Empty(Ui.Messages)
    End Sub

    ' ---------- ModelSales: the status rules ----------

    <Fact>
    Public Sub ModelSales_StatusChangeSetsLineAndHeaderAndLogsTheUser()
        Dim so = AddOrder("REF" & tag)
        Dim line = LineOf(so)
        ' Called twice with the same status, once with the id as Integer and once as String; both
        ' calls must update the line and the header.
        ModelSales._updSaleOrderStatus(so, line, 11)
        ModelSales._updSaleOrderStatus(CStr(so), line, 11)
        Assert.Equal(11, CInt(Db.Scalar("SELECT sale_order_status_id FROM sale_order_detail WHERE sale_order_detail_id = @p0", line)))
        Assert.Equal(11, CInt(Db.Scalar("SELECT sale_order_status_id FROM sale_order_header WHERE sale_order_id = @p0", so)))
        ' One history row per call, with the signed-in user, even when the status does not change.
        Assert.Equal(2L, CLng(Db.Scalar("SELECT COUNT(*) FROM sale_order_tracking WHERE sale_order_id = @p0 AND sale_order_status_id = 11 AND user_id = @p1", so, userId)))
        ' _updSaleOrderDropshipping must set the header's warehouse_id to the value passed, here
        ' 60.
        ModelSales._updSaleOrderDropshipping(so, 60)
        Assert.Equal(60, CInt(Db.Scalar("SELECT warehouse_id FROM sale_order_header WHERE sale_order_id = @p0", so)))
    End Sub

    <Fact>
    Public Sub BitacoraVentas_SelectAllThenExportWritesTheTickedRows()
        Dim so = AddOrder("REF" & tag)
        Dim log = DirectCast(OpenMenu(main.BitacoraVentasMenuItem), BitacoraVentas)
        log.SearchTxt.Text = "REF" & tag
        log.Button3.PerformClick()
        ' LinkSelectAll ticks every listed row before the export.
        Invoke(log, "LinkSelectAll_LinkClicked", log.LinkSelectAll, Nothing)
        ' The opener's log is prepared before Button5, so OpenedPaths can wait for the one folder
        ' path the export opens.
        Dim opened = ReturnsTests.Opened()
        log.Button5.PerformClick()
        Assert.Equal({"Se exporto correctamente"}, Ui.Messages)
        Assert.EndsWith("/MerchantExportRALVENOR", OpenedPaths(opened, 1).Single())
        ' The newest bitacora_ventas_*.txt is taken as this export's file, and one of its lines
        ' must hold the reference between semicolons.
        Dim file = IO.Directory.GetFiles("/MerchantExportRALVENOR", "bitacora_ventas_*.txt").OrderBy(Function(x) IO.File.GetLastWriteTime(x)).Last()
        Assert.Contains(IO.File.ReadAllLines(file), Function(l) l.Contains(";REF" & tag & ";"))
    End Sub

    <Fact>
    Public Sub Detail_PostalCodeFillsTheAddressAndTrackingNumberChanges()
        Dim so = AddOrder("REF" & tag)
        Dim place As String = Nothing
        WithDetail(so, Sub(d)
                           ShowTab(d.TxtShippingPostalcode)
                           d.TxtShippingPostalcode.Text = "44100"
                           ' Enter on the postal code is expected to fill the city and the state
                           ' code shown in StateCodeLBL.
                           Invoke(d, "TxtShippingPostalcode_KeyPress", d.TxtShippingPostalcode, New KeyPressEventArgs(ChrW(13)))
                           place = d.TxtShippingCity.Text & "/" & d.StateCodeLBL.Text
                           d.TrackingNumberTxt.Text = "NEW" & tag
                           ' BtnChangeTrackingNumber must store the typed tracking number on the
                           ' header.
                           Press(d.BtnChangeTrackingNumber)
                       End Sub)
        Assert.Equal("Guadalajara/JA", place)
        Assert.Equal("NEW" & tag, CStr(Db.Scalar("SELECT tracking_number FROM sale_order_header WHERE sale_order_id = @p0", so)))
    End Sub

    <Fact>
    Public Sub OtherSalesListsExportTheirTickedRows()
        AddOrder("REF" & tag)
        Dim opened = ReturnsTests.Opened()
        ' The three screens go through the same steps. Controls are found by name because each
        ' screen is a different type.
        For Each item In {main.BitacoraVentasBalanceMenuItem, main.BitacoraVentasCSMenuItem, main.SaleOrderListfrmMenuItem}
            Dim screen = OpenMenu(item)
            screen.Controls.Find("SearchTxt", True).Single().Text = "REF" & tag
            ' Only SaleOrderListfrm has CustomerIdCB, and it is set to 0 as SearchOutbound does.
            If TypeOf screen Is SaleOrderListfrm Then DirectCast(screen, SaleOrderListfrm).CustomerIdCB.SelectedValue = 0
            screen.Controls.Find("Button3", True).OfType(Of Button).Single().PerformClick()
            ' Both the sender and the event arguments are passed as Nothing to the select-all
            ' handler.
            Invoke(screen, "LinkSelectAll_LinkClicked", Nothing, Nothing)
            screen.Controls.Find("Button5", True).OfType(Of Button).Single().PerformClick()
        Next
        ' One message per screen and one opened path per export are expected, so three of each.
        Assert.Equal(3, Ui.Messages.Count)
        Assert.Equal(3, OpenedPaths(opened, 3).Length)
        ' Each entry is a folder and a file mask joined by "|". The newest matching file must hold
        ' a line with the reference.
        For Each pattern In {"/SeldaDor|bitacora_ventas_balance_*.txt", "/MerchantExportRALVENOR|*.txt", "/MerchantExportRALVENOR|SOlisting_*.txt"}
            Dim p = pattern.Split("|"c)
            Dim file = IO.Directory.GetFiles(p(0), p(1)).OrderBy(Function(x) IO.File.GetLastWriteTime(x)).Last()
            Assert.Contains(IO.File.ReadAllLines(file), Function(l) l.Contains("REF" & tag))
        Next
    End Sub

End Class
