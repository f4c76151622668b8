Imports System.Reflection
Imports WeldeNex

''' <summary>Seeds and handler calls the warehouse and catalogue tests share.</summary>
Public Module Wh
    ''' <summary>Differs on each run, for names that searches must find only once.</summary>
    Public ReadOnly Tag As String = (DateTime.Now.Ticks \ 10000000 Mod 10000000).ToString()
    ''' <summary>
    ''' Typed as Object so that member access such as Forms.WarehouseTransferForm is bound at run
    ''' time. The tests read a screen the program has just opened through this property, as
    ''' NewTransfer and the CSV test do after pressing the button that opens it.
    ''' </summary>
    Public ReadOnly Property Forms As Object
        Get
            ' The Global qualifier makes the name resolve from the root namespace, so it reaches
            ' the program's My project rather than one relative to the test project.
            Return Global.WeldeNex.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Starts the program as a warehouse user that may change stock and act on listings.</summary>
    Public Function Start() As MDIParent1
        ' The permission string grants the purchase and warehouse menus, stock changes and listing
        ' actions. The tests below open those menus and apply stock changes, so each test that
        ' calls Start can reach every screen it uses.
        Db.AddUser("almacen@test.local", "almacen", "menu_purchase=1, menu_warehouse=1, warehouse_changestock=1, product_publication_actions=1")
        ' Signs in as that user and returns the main MDI window. Tests open screens from it
        ' through OpenMenu and its menu items.
        Return StartProgram("almacen@test.local", "almacen")
    End Function

    ''' <summary>A product of supplier 1 with the given stock per location id; returns product_id.</summary>
    Public Function Product(sku As String, ParamArray stock() As Integer) As Integer
        ' Products of earlier runs keep the database; their SKU is set aside so searches find this one.
        Db.Exec("UPDATE product SET seller_sku = CONCAT(seller_sku, '~'), product_name = CONCAT(product_name, '~') WHERE seller_sku = @p0", sku)
        ' The SKU is written as seller_sku, reference and codebar alike, so scanning the SKU as a
        ' barcode finds the product, as the picking tests do. Costs are fixed at 10 before tax and
        ' 11.6 after, and inventory_qty and qty_onhand start at 0 whatever stock is passed. The
        ' value Db.Exec returns is taken as the new product_id.
        Dim id = CInt(Db.Exec("INSERT INTO product (product_name, seller_sku, reference, codebar, supplier_id, active, cost_tax_exc, cost_tax_inc, product_type_id, category_id, inventory_qty, qty_onhand, is_kit, upc, partnumber, default_price, discount, full_cost_tax_inc, full_cost_tax_exc, weight, height, width, length, v_weight) " &
                              "VALUES (@p0, @p1, @p1, @p1, 1, 1, 10, 11.6, 1, 0, 0, 0, 0, '', '', 20, 0, 11.6, 10, 1, 2, 3, 4, 5)", "Producto " & sku, sku))
        ' stock holds (location id, quantity) pairs. Product("INV-1", 398, 5, 433, 2) puts 5 at
        ' 398 and 2 at 433. With no pairs the loop does not run and the product has no location
        ' rows. An odd count fails when reading stock(i + 1).
        For i = 0 To stock.Length - 1 Step 2
            ' Each pair becomes its own product_location row, and Stock sums these rows.
            Db.Exec("INSERT INTO product_location (location_id, product_id, quantity, date_creation) VALUES (@p0, @p1, @p2, NOW())", stock(i), id, stock(i + 1))
        Next
        ' Callers use this id in searches and in the "sku *id -> name" entries typed into search
        ' boxes.
        Return id
    End Function

    ''' <summary>
    ''' Sums every row of the product at that location. IFNULL turns "no row" into 0, so a location
    ''' never stocked, such as 463 or 398 in StockMovesFollowTheirTypeRules, reads as 0 instead of
    ''' failing on a null.
    ''' </summary>
    Public Function Stock(productId As Integer, locationId As Integer) As Integer
        Return CInt(Db.Scalar("SELECT IFNULL(SUM(quantity), 0) FROM product_location WHERE product_id = @p0 AND location_id = @p1", productId, locationId))
    End Function

    ''' <summary>Runs a form's private event handler as the control would.</summary>
    Public Sub Fire(target As Object, handler As String, Optional e As EventArgs = Nothing, Optional pump As Boolean = True)
        ' Instance methods of any visibility are searched, because form event handlers are usually
        ' Private. A misspelled handler name leaves m as Nothing, and the Invoke then fails.
        Dim m = target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Try
            ' The handler must take (sender, e). The form itself is passed as sender, and e
            ' defaults to EventArgs.Empty when the caller gives none.
            m.Invoke(target, {target, If(e, EventArgs.Empty)})
        Catch ex As TargetInvocationException
            ' Rethrowing the inner exception lets a test see the handler's own exception instead
            ' of the reflection wrapper.
            Throw ex.InnerException
        End Try
        ' Runs queued UI work for 50 ms so that messages and dialogs raised by the handler are
        ' handled before the next step. Callers already inside a dialog callback pass False.
        If pump Then Ui.Pump(50)
    End Sub

    ''' <summary>
    ''' KeyCode is Enter, which is what the KeyDown search handlers react to.
    ''' </summary>
    Public Sub PressEnter(target As Object, handler As String, Optional pump As Boolean = True)
        Fire(target, handler, New KeyEventArgs(Keys.Enter), pump)
    End Sub

    ''' <summary>
    ''' CurrentCell is set first so that a handler reading the current row or cell sees the clicked
    ''' one, as after a real double-click. DataGridViewCellEventArgs takes the column index first
    ''' and the row second.
    ''' </summary>
    Public Sub DoubleClickCell(target As Object, grid As DataGridView, handler As String, row As Integer, col As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        Fire(target, handler, New DataGridViewCellEventArgs(col, row))
    End Sub

    ''' <summary>Types a file name into Mono's open-file dialog and presses its Open button.</summary>
    Public Sub ChooseFile(dialog As FileDialog, path As String)
        ' Reads a private field of FileDialog by name. GetType(FileDialog) is used rather than
        ' dialog.GetType(), because reflection on a derived type does not return private fields
        ' declared on its base class. If the field is absent, GetValue fails on Nothing.
        Dim field = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
        ' Writing the path into the file-name box stands for typing it.
        DirectCast(field("fileNameComboBox"), Control).Text = path
        ' Clicking the dialog's own Open button accepts the typed path. ChooseFile is queued
        ' through Ui.Dialogs, so it runs once the dialog is showing.
        DirectCast(field("openSaveButton"), Button).PerformClick()
    End Sub

    ''' <summary>A sale order (type 1, status 6 "por empacar", warehouse 28) with one line; returns sale_order_id.</summary>
    Public Function SaleOrder(productId As Integer, qty As Integer, Optional tracking As String = "") As Integer
        ' Ids of at least 4 digits: the scan stations refuse shorter order numbers.
        Db.Exec("INSERT INTO sale_order_header (sale_order_id, customer_id, sale_order_type_id, sale_order_status_id, warehouse_id, reference_order_number, tracking_number, date_add, user_id) " &
                "SELECT GREATEST(IFNULL(MAX(sale_order_id), 0) + 1, 1000), 1, 1, 6, 28, CONCAT('PED-', UNIX_TIMESTAMP()), @p0, NOW(), 1 FROM sale_order_header", tracking)
        ' The insert chose GREATEST(MAX + 1, 1000) as the id: 1000 on an empty table, or 1235
        ' after 1234. MAX reads that id back, since the insert does not take it from Db.Exec.
        Dim so = CInt(Db.Scalar("SELECT MAX(sale_order_id) FROM sale_order_header"))
        ' One line with the same status 6 as its header. 86.21 is 100 divided by 1.16, the same
        ' ratio as the product's costs of 10 and 11.6.
        Db.Exec("INSERT INTO sale_order_detail (sale_order_id, product_id, quantity, sale_order_status_id, unit_price_tax_inc, unit_price_tax_exc) VALUES (@p0, @p1, @p2, 6, 100, 86.21)", so, productId, qty)
        ' The picking and packing tests search for, scan and assert on this id.
        Return so
    End Function

    ''' <summary>
    ''' The text cells of a grid's first row, and their column headers, that cannot show their text, as
    ''' "column size" or "column header widthxheight"; empty when all can.
    ''' A cell shows it when its column is as wide as the cell's preferred width (a header: as its text)
    ''' and its row, less the 2-pixel margin Mono paints within, is taller than the cell's font (Mono
    ''' paints nothing otherwise).
    ''' </summary>
    Public Function Unreadable(grid As DataGridView) As String
        ' Only visible text-box cells of row 0 are checked, so check-box cells are skipped. The
        ' grid needs at least one row, or Rows(0) fails.
        Dim cells = grid.Rows(0).Cells.OfType(Of DataGridViewTextBoxCell).Where(Function(c) c.Visible)
        ' A cell fails if it is narrower than its preferred width, or if its height less 2 is not
        ' above its font height. With a font height of 20, a 22-pixel row fails (20 <= 20) and a
        ' 23-pixel row passes. Cells report as "name {Width=80, Height=22}" and headers as "name
        ' header 80x23". Everything is joined by spaces, so the tests assert "" for a readable
        ' grid.
        Return String.Join(" ", cells.Where(Function(c) c.Size.Width < c.PreferredSize.Width OrElse c.Size.Height - 2 <= c.InheritedStyle.Font.Height).
            Select(Function(c) c.OwningColumn.Name & " " & c.Size.ToString()).Concat(cells.Select(Function(c) c.OwningColumn.HeaderCell).
            Where(Function(h) h.OwningColumn.Width < TextRenderer.MeasureText(h.OwningColumn.HeaderText, h.InheritedStyle.Font).Width OrElse grid.ColumnHeadersHeight - 2 <= h.InheritedStyle.Font.Height).
            Select(Function(h) h.OwningColumn.Name & " header " & h.OwningColumn.Width & "x" & grid.ColumnHeadersHeight)))
    End Function

    ''' <summary>
    ''' The grid needs a "chk" column. Every row is ticked, so actions that work on ticked rows
    ''' cover the whole grid.
    ''' </summary>
    Public Sub TickAll(grid As DataGridView)
        For Each r As DataGridViewRow In grid.Rows
            r.Cells("chk").Value = True
        Next
    End Sub
End Module

''' <summary>
''' xUnit creates a new instance for each test and disposes it afterwards. Each test therefore
''' starts the program itself through Start and leaves it closed when it ends.
''' </summary>
Public Class WarehouseTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the program after each test keeps forms and queued dialogs from one test out of
        ' the next.
        CloseProgram()
    End Sub

    ''' <summary>
    ''' 10 units at 433, 3 of them moved to 434. Location 433 keeps 7 and 434 gets 3. The header
    ''' shows 1 item and a quantity of 3, and two type-2 moves are logged: -3 out and +3 in.
    ''' </summary>
    <Fact>
    Public Sub NewTransferMovesTheStockBetweenLocations()
        ' The product has 10 units at 433, the source NewTransfer selects.
        Dim p = Product("TR-1", 433, 10)
        Dim f = NewTransfer()
        ' The entry follows the "sku *id -> name" shape used by every search box in these tests.
        ' Pressing Enter adds a grid row for that product.
        f.TxtSearchSellerSku.Text = "TR-1 *" & p & " -> Producto TR-1"
        PressEnter(f, "TxtSearchSellerSku_KeyDown")
        ' The quantity is written straight into the grid cell, as a user typing it would.
        f.DataGridView1.Rows(0).Cells("quantity").Value = 3
        f.TransReferenceTxt.Text = "TR-0001"
        f.CommentsTXT.Text = "rack"
        f.Button1.PerformClick()
        ' Lets the confirmation and result messages raised by the save finish before the
        ' assertions.
        Pump()
        ' The reference is fixed and the database keeps earlier runs, so the newest transfer with
        ' this reference is taken.
        Dim h = Db.Table("SELECT * FROM mu_v_transferheaderinfo WHERE reference = 'TR-0001' ORDER BY transfer_id DESC").Rows(0)
        ' Ui.Messages holds the message-box texts in the order shown: the confirmation, the
        ' completion, then the save notice with the new transfer id.
        Assert.Equal({"¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?", "Se completo la transferencia", "Se guardo correctamente informacion: " & CStr(h("transfer_id"))}, Ui.Messages)
        Assert.Equal(7, Stock(p, 433))
        Assert.Equal(3, Stock(p, 434))
        ' Status 2 is what these tests see once stock has moved.
        ' TransferWhoseLinesTogetherExceedTheStockMovesNone sees 1 when nothing moved.
        Assert.Equal({"TR-0001", "2", "1", "3"}, {h("reference"), h("current_status"), h("total_items"), h("total_qty")}.Select(Function(v) CStr(v)))
        ' Ordered by id, so the outgoing move comes before the incoming one.
        Dim moves = Db.Table("SELECT quantity, source, comments FROM stock_move WHERE move_type_id = 2 AND product_id = @p0 ORDER BY id", p)
        Assert.Equal({-3D, 3D}, moves.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("quantity"))))
        ' The comment is built as "Ref:" plus the reference, " - ", and the form's comments.
        Assert.Equal("Ref:TR-0001 - rack", moves.Rows(0)("comments"))
    End Sub

    ''' <summary>
    ''' 2 units held and 5 requested. The transfer is refused with a message naming the SKU, no
    ''' header is saved, and the stock stays at 2.
    ''' </summary>
    <Fact>
    Public Sub TransferWithoutEnoughStockIsRefusedAndSavesNothing()
        Dim p = Product("TR-2", 433, 2)
        Dim f = NewTransfer()
        ' Searching by name uses the mirror shape "name *id -> sku".
        f.TxtSearchProductName.Text = "Producto TR-2 *" & p & " -> TR-2"
        PressEnter(f, "TxtSearchProductName_KeyDown")
        f.DataGridView1.Rows(0).Cells("quantity").Value = 5
        f.TransReferenceTxt.Text = "TR-0002"
        f.Button1.PerformClick()
        Pump()
        Assert.Equal({"No se puede realizar esta transferencia porque no hay suficiente inventario en el origen: TR-2"}, Ui.Messages)
        ' COUNT comes back from MySQL as a 64-bit integer. The expected value is written 0L so
        ' that both boxed values are Long and compare equal.
        Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM transfer_header WHERE reference = 'TR-0002'"))
        Assert.Equal(2, Stock(p, 433))
    End Sub

    ''' <summary>
    ''' Two lines of 3 against 5 held. Each line alone fits, but together they need 6, so the
    ''' transfer is refused, 433 keeps 5, and the newest header with this reference is left at
    ''' status 1.
    ''' </summary>
    <Fact>
    Public Sub TransferWhoseLinesTogetherExceedTheStockMovesNone()
        Dim p = Product("TR-4", 433, 5)
        Dim f = NewTransfer()
        ' The same product is added twice, so the grid gets rows 0 and 1 for it.
        For i = 0 To 1
            f.TxtSearchSellerSku.Text = "TR-4 *" & p & " -> Producto TR-4"
            PressEnter(f, "TxtSearchSellerSku_KeyDown")
            f.DataGridView1.Rows(i).Cells("quantity").Value = 3
        Next
        f.TransReferenceTxt.Text = "TR-0004"
        f.Button1.PerformClick()
        Pump()
        ' Only membership is checked, so the other messages on this path are not pinned.
        Assert.Contains("No se puede realizar esta transferencia porque no hay suficiente inventario en el origen: TR-4", Ui.Messages)
        Assert.Equal(5, Stock(p, 433))
        Assert.Equal(1, CInt(Db.Scalar("SELECT current_status FROM transfer_header WHERE reference = 'TR-0004' ORDER BY transfer_id DESC LIMIT 1")))
    End Sub

    ''' <summary>A new transfer opened from the transfer list, from location 433 to 434.</summary>
    Private Function NewTransfer() As WarehouseTransferForm
        ' Button1 on the transfer list opens a new transfer form. Pump lets it appear before Forms
        ' reads it.
        Dim list = DirectCast(OpenMenu(Start().WarehouseTransferListMenuItem), WarehouseTransferList)
        list.Button1.PerformClick()
        Pump()
        Dim f As WarehouseTransferForm = Forms.WarehouseTransferForm
        ' Source and destination are chosen by location id through the combo boxes' SelectedValue.
        f.SourceLocationCB.SelectedValue = 433
        f.DestinationLocationCB.SelectedValue = 434
        Return f
    End Function

    ''' <summary>
    ''' A transfer is seeded at status 1 with one 4-unit line and opened from the list. Saving it
    ''' again keeps a single detail row, moves 4 units to 434 and sets status 2.
    ''' </summary>
    <Fact>
    Public Sub TransferListOpensASavedTransferWithItsLines()
        Dim p = Product("TR-3", 433, 5)
        ' Tag makes the reference unique to this run, so the search returns only this transfer
        ' even though the database keeps older ones.
        Dim reference = "TR3-" & Tag
        ' Db.Exec returns the new transfer_id, which the detail row refers to.
        Dim t = Db.Exec("INSERT INTO transfer_header (reference, comments, source_location_id, destination_location_id, current_status, date_created) VALUES (@p0, 'abierta', 433, 434, 1, NOW())", reference)
        Db.Exec("INSERT INTO transfer_detail (transfer_id, product_id, quantity, source_location_id, destination_location_id) VALUES (@p0, @p1, 4, 433, 434)", t, p)
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.WarehouseTransferListMenuItem), WarehouseTransferList)
        list.SearchTxt.Text = reference
        list.Button3.PerformClick()
        ' Double-clicking a cell of row 0 opens the found transfer in the transfer form.
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", 0, 1)
        Dim f As WarehouseTransferForm = Forms.WarehouseTransferForm
        Assert.Equal(reference, f.TransReferenceTxt.Text)
        ' A status-1 transfer opens with saving still enabled.
        Assert.True(f.Button1.Enabled)
        Assert.Equal("4", CStr(f.DataGridView1.Rows(0).Cells("quantity").Value))
        ' Saving again rewrites the lines from the grid and applies the transfer.
        f.Button1.PerformClick()
        Pump()
        ' Exactly one detail row after the save shows the lines were replaced, not appended.
        Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM transfer_detail WHERE transfer_id = @p0", t))
        Assert.Equal(4, Stock(p, 434))
        Assert.Equal(2, CInt(Db.Scalar("SELECT current_status FROM transfer_header WHERE transfer_id = @p0", t)))
    End Sub
    ''' <summary>A purchase order of supplier 1 with one line (quantity, c1..c4); returns (po, line).</summary>
    Private Function PurchaseOrder(productId As Integer, qty As Integer, c1 As Decimal) As Integer()
        ' Header and line both start at status 8. Both ids come from Db.Exec and are returned as
        ' {po, line}, which callers read as po(0) and po(1).
        Dim po = CInt(Db.Exec("INSERT INTO purchase_order_header (supplier_id, purchase_order_status_id, purchase_type_id, reference, date_created, date_add, user_id) VALUES (1, 8, 1, 'OC-PRUEBA', NOW(), NOW(), 1)"))
        ' c1 (@p3) fills both c1 and unit_cost_tax_exc. c2 to c4 are fixed at 10, 5 and 1, and
        ' nothing is received yet.
        Dim line = CInt(Db.Exec("INSERT INTO purchase_order_detail (purchase_order_id, product_id, quantity, quantity_rec, c1, c2, c3, c4, dof, exchange_type, pedimento, purchase_order_status_id, unit_cost_tax_exc) VALUES (@p0, @p1, @p2, 0, @p3, 10, 5, 1, 17.5, 17.5, 'PED-1', 8, @p3)", po, productId, qty, c1))
        Return {po, line}
    End Function

    ''' <summary>
    ''' Finds the order by its id in the reception list and opens it. It sets the quantity to
    ''' receive on the single line, then receives it into the given location.
    ''' </summary>
    Private Sub Receive(main As MDIParent1, po As Integer, qty As Integer, locationId As Integer)
        Dim list = DirectCast(OpenMenu(main.WarehousePurchaseOrderListMenuItem), WarehousePurchaseOrderList)
        list.SearchTxt.Text = CStr(po)
        list.Button3.PerformClick()
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", 0, 1)
        Dim f As WarehousePurchaseOrderForm = Forms.WarehousePurchaseOrderForm
        Assert.Equal(CStr(po), f.PurchaseOrderIdTxt.Text)
        ' The screen shows supplier 1 by this name.
        Assert.Equal("Proveedor General", f.SupplierTxt.Text)
        f.DataGridView1.Rows(0).Cells("qty_to_rec").Value = qty
        ' Ui.Dialogs queues actions for the dialogs the program shows next. The one shown during
        ' the receive must be the location picker, where this action chooses the location and
        ' confirms.
        Ui.Dialogs.Enqueue(Sub(d)
                               Dim pick = DirectCast(d, WarehousePurchaseOrderRecLocationList)
                               pick.WarehouseIdCB.SelectedValue = locationId
                               pick.Button1.PerformClick()
                           End Sub)
        f.Button1.PerformClick()
        ' Lets the confirmation, the picker and the result message run to completion.
        Pump()
    End Sub

    ''' <summary>
    ''' 6 of 10 arrive at 36: stock is 6, and line and header go to status 3. The type-1 move
    ''' carries the order id as its source, plus c1 and the pedimento. The remaining 4 then bring
    ''' stock to 10 and both statuses to 2.
    ''' </summary>
    <Fact>
    Public Sub PurchaseOrderIsReceivedIntoTheChosenLocation()
        Dim p = Product("OC-1")
        Dim po = PurchaseOrder(p, 10, 100)
        Dim main = Start()
        Receive(main, po(0), 6, 36)
        Assert.Equal({"¿Desea recibir la orden de compra " & po(0) & "?", "Se recibieron correctamente los productos"}, Ui.Messages)
        Assert.Equal(6, Stock(p, 36))
        Dim line = Db.Table("SELECT quantity_rec, purchase_order_status_id FROM purchase_order_detail WHERE purchase_order_detail_id = @p0", po(1)).Rows(0)
        Assert.Equal({6, 3}, {CInt(line(0)), CInt(line(1))})
        Assert.Equal(3, CInt(Db.Scalar("SELECT purchase_order_status_id FROM purchase_order_header WHERE purchase_order_id = @p0", po(0))))
        Dim move = Db.Table("SELECT quantity, source, destination_location_id, c1, pedimento_org FROM stock_move WHERE product_id = @p0 AND move_type_id = 1", p).Rows(0)
        ' c1 is formatted with "0" so that 100.0000 and 100 compare equal.
        Assert.Equal({"6", CStr(po(0)), "36", "100", "PED-1"}, {CDec(move(0)).ToString("0"), CStr(move(1)), CStr(move(2)), CDec(move(3)).ToString("0"), CStr(move(4))})
        ' The rest arrives later: the line and the order become complete.
        CloseProgram()
        ' A fresh program opens the list and the order form again, so they show the quantity
        ' already received.
        main = Start()
        Receive(main, po(0), 4, 36)
        Assert.Equal(10, Stock(p, 36))
        Assert.Equal(2, CInt(Db.Scalar("SELECT purchase_order_status_id FROM purchase_order_detail WHERE purchase_order_detail_id = @p0", po(1))))
        Assert.Equal(2, CInt(Db.Scalar("SELECT purchase_order_status_id FROM purchase_order_header WHERE purchase_order_id = @p0", po(0))))
    End Sub

    <Fact>
    Public Sub ReceptionAveragesTheCostWithTheStockAlreadyHeld()
        ' 10 units held at an average c1 of 100; 10 more arrive at 200: the average becomes 150.
        Dim p = Product("OC-2", 433, 10)
        ' avg_cost here is cpp1 + cpp2 + cpp3 + cpp4 = 100 + 10 + 5 + 1 = 116. The row is dated a
        ' day back so the row the reception writes is the newest by date_created.
        Db.Exec("INSERT INTO product_avg_cost (product_id, cpp1, cpp2, cpp3, cpp4, avg_cost, date_created) VALUES (@p0, 100, 10, 5, 1, 116, NOW() - INTERVAL 1 DAY)", p)
        Dim po = PurchaseOrder(p, 10, 200)
        Dim main = Start()
        ' Calls the reception routine directly with product, quantity 10, the cost parts 200, 10,
        ' 5 and 1, and pedimento PED-2. The stock lands at location 4, as the last assertion
        ' checks.
        ModelPurchase._Call_SP_ProductStockUpdate_POReception(po(0), p, 10, 19, 4, 200, 10, 5, 1, 17.5, 0, 17.5, "PED-2", "0")
        Dim cpp = Db.Table("SELECT cpp1, cpp2, avg_cost FROM product_avg_cost WHERE product_id = @p0 ORDER BY date_created DESC LIMIT 1", p).Rows(0)
        ' cpp1 = (10 × 100 + 10 × 200) / 20 = 150. cpp2 stays (10 × 10 + 10 × 10) / 20 = 10.
        ' avg_cost = 150 + 10 + 5 + 1 = 166. The 10 units averaged in are held at 433, not at the
        ' receiving location.
        Assert.Equal({150D, 10D, 166D}, {CDec(cpp(0)), CDec(cpp(1)), CDec(cpp(2))})
        Assert.Equal(10, Stock(p, 4))
    End Sub

    ''' <summary>
    ''' A quantity of -1 is refused with its own message and no confirmation. A quantity of 5
    ''' answered No asks the confirmation and then moves nothing.
    ''' </summary>
    <Fact>
    Public Sub ReceptionRefusesNegativeQuantitiesAndStopsOnNo()
        Dim p = Product("OC-3")
        Dim po = PurchaseOrder(p, 5, 50)
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.WarehousePurchaseOrderListMenuItem), WarehousePurchaseOrderList)
        list.SearchTxt.Text = CStr(po(0))
        list.Button3.PerformClick()
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", 0, 1)
        Dim f As WarehousePurchaseOrderForm = Forms.WarehousePurchaseOrderForm
        f.DataGridView1.Rows(0).Cells("qty_to_rec").Value = -1
        ' Without a queued answer the negative quantity only produces its refusal message.
        f.Button1.PerformClick()
        f.DataGridView1.Rows(0).Cells("qty_to_rec").Value = 5
        ' Ui.Answers supplies the reply to the next question box, here declining the receive.
        Ui.Answers.Enqueue(DialogResult.No)
        f.Button1.PerformClick()
        Pump()
        Assert.Equal({"No puede recibir cantidades negativas", "¿Desea recibir la orden de compra " & po(0) & "?"}, Ui.Messages)
        ' Zero stock_move rows shows that neither press moved stock.
        Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM stock_move WHERE product_id = @p0", p))
    End Sub
    ''' <summary>
    ''' Button3 searches again before the row is found. Last takes the newest row with that name and
    ''' fails if there is none.
    ''' </summary>
    Private Function LocationRow(list As LocationListfrm, name As String) As DataGridViewRow
        list.Button3.PerformClick()
        Return list.DataGridView1.Rows.Cast(Of DataGridViewRow).Last(Function(r) CStr(r.Cells("location_name").Value) = name)
    End Function

    <Fact>
    Public Sub LocationsAreCreatedUpdatedDeactivatedAndLabelled()
        ' Ticks mod 100000000 keeps the name short while making it differ between runs. renamed is
        ' that name with "X" added.
        Dim name = "B-" & (DateTime.Now.Ticks Mod 100000000).ToString(), renamed = name & "X"
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.LocationListfrmMenuItem), LocationListfrm)
        ' The list is filtered to warehouse 53, where the new location is created.
        list.WarehouseIDCb.SelectedValue = 53
        ' The queued action fills in the location form that Button1 shows as a dialog, then saves
        ' it.
        Ui.Dialogs.Enqueue(Sub(d)
                               Dim f = DirectCast(d, LocationFormfrm)
                               f.WarehouseIdCB.SelectedValue = 53
                               f.LocationNameTxt.Text = name
                               f.Button1.PerformClick()
                           End Sub)
        list.Button1.PerformClick()
        Pump()
        ' The database row proves the save used warehouse 53, active 1 and location type 1.
        Dim id = CInt(Db.Scalar("SELECT location_id FROM location WHERE location_name = @p0 AND warehouse_id = 53 AND active = 1 AND location_type_id = 1", name))
        ' Ui.Seen records the names of the dialogs shown, and the location form is the last.
        Assert.Equal("LocationFormfrm", Ui.Seen.Last())
        Assert.Equal({"Se guardo correctamente la ubicacion: " & id}, Ui.Messages)

        Dim row = LocationRow(list, name)
        Assert.Equal("", Unreadable(list.DataGridView1))
        ' Cells are edited in the grid and the row is ticked. "Actualizar" on Button2 then writes
        ' the ticked rows.
        row.Cells("location_name").Value = renamed
        row.Cells("z").Value = "3"
        row.Cells("chk").Value = True
        list.ActionCB.SelectedItem = "Actualizar"
        list.Button2.PerformClick()
        Assert.Equal(renamed & "|3", CStr(Db.Scalar("SELECT CONCAT(location_name, '|', z) FROM location WHERE location_id = @p0", id)))

        ' LocationRow searches again before each action, so the row is found and ticked afresh
        ' each time.
        LocationRow(list, renamed).Cells("chk").Value = True
        list.ActionCB.SelectedItem = "Desactivar"
        list.Button2.PerformClick()
        Assert.Equal(0, CInt(Db.Scalar("SELECT active FROM location WHERE location_id = @p0", id)))

        ' Labels: the ZPL goes to the label printer's stand-in spool file.
        Dim spool = IO.Path.Combine(IO.Path.GetTempPath(), "weldenex-printer")
        ' Removing the spool folder leaves only this run's .zpl files to read.
        If IO.Directory.Exists(spool) Then IO.Directory.Delete(spool, True)
        LocationRow(list, renamed).Cells("chk").Value = True
        list.ActionCB.SelectedItem = "ImprimirEtiqueta"
        ' Cleared so that only the print summary is compared.
        Ui.Messages.Clear()
        ' Accepts, with OK, the dialog that printing shows.
        Ui.Dialogs.Enqueue(Sub(d) d.DialogResult = DialogResult.OK)
        list.Button2.PerformClick()
        Pump()
        Assert.Equal({"Proceso completado." & vbCrLf & "Impresiones exitosas: 1" & vbCrLf & "Errores de impresión: 0"}, Ui.Messages)
        ' Joins the text of every .zpl file in the spool.
        Dim zpl = String.Join("", IO.Directory.GetFiles(spool, "*.zpl").Select(Function(f) IO.File.ReadAllText(f)))
        ' ^FD ... ^FS carries the field data, here the location's new name.
        Assert.Contains("^FD" & renamed & "^FS", zpl)
        ' ^PQ1 asks for one copy and ^XZ ends the ZPL label.
        Assert.EndsWith("^PQ1,0,1,Y^XZ", zpl)
        ' With the printer offline (its spool cannot be written) the label counts as an error.
        IO.Directory.Delete(spool, True) : IO.File.WriteAllText(spool, "")
        ' The action is still "ImprimirEtiqueta", so only the tick is set again.
        LocationRow(list, renamed).Cells("chk").Value = True
        Ui.Messages.Clear()
        Ui.Dialogs.Enqueue(Sub(d) d.DialogResult = DialogResult.OK)
        list.Button2.PerformClick()
        Pump()
        ' Directory.Exists is false for a file, so a leftover file would survive the cleanup at
        ' the start of the next run.
        IO.File.Delete(spool)
        Assert.Equal({"Proceso completado." & vbCrLf & "Impresiones exitosas: 0" & vbCrLf & "Errores de impresión: 1"}, Ui.Messages)
    End Sub
    ''' <summary>
    ''' Opens the inventory list and searches it.
    ''' </summary>
    Private Function Inventory(main As MDIParent1, search As String) As WarehouseInventoryList
        Dim list = DirectCast(OpenMenu(main.WarehouseInventoryListMenuItem), WarehouseInventoryList)
        list.SearchTxt.Text = search
        list.Button3.PerformClick()
        Return list
    End Function

    ''' <summary>
    ''' 5 units at 398 and 2 at 433. The list shows one row with 5 under InvFiscal_ALMEX. Column 1
    ''' opens the product card with two location rows, and column 6 opens the stock-by-location
    ''' window.
    ''' </summary>
    <Fact>
    Public Sub InventoryListShowsStockAndOpensTheProductCardAndItsLocations()
        Dim p = Product("INV-1", 398, 5, 433, 2)
        Dim main = Start()
        Dim list = Inventory(main, CStr(p))
        Assert.Equal(1, list.DataGridView1.Rows.Count)
        Assert.Equal("5", CStr(list.DataGridView1.Rows(0).Cells("InvFiscal_ALMEX").Value))
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", 0, 1)
        ' The card is an MDI child. Single requires exactly one to be open.
        Dim card = main.MdiChildren.OfType(Of ProductFormfrm).Single()
        Assert.Equal("Producto INV-1", card.TXTProductName.Text)
        Assert.Equal(2, card.DataGridView1.Rows.Count)
        ' The same handler opens a different window for column 6 than for column 1.
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", 0, 6)
        ' This window is found among the open forms, not among the MDI children.
        Dim byLocation = Application.OpenForms.OfType(Of WarehouseInventoryListStockLocation).Single()
        Assert.Equal(2, byLocation.DataGridView1.Rows.Count)
        Assert.Empty(Ui.Messages)
        ' A product that never had stock is listed as out of stock.
        Dim none = Product("INV0-" & Tag)
        list.SearchTxt.Text = "INV0-" & Tag
        ' The out-of-stock filter lists products with no stock.
        list.Inventory0RB.Checked = True
        list.Button3.PerformClick()
        ' Tag makes the search match only this product, so it is in row 0.
        Assert.Equal(CStr(none), CStr(list.DataGridView1.Rows(0).Cells("product_id").Value))
    End Sub

    <Fact>
    Public Sub InventoryListSavesBarcodeAndMinimumAndClearsTheFreeColumn()
        Dim p = Product("INV-2", 398, 1)
        ' inv_new is set to 9 so that clearing it to 0 is visible.
        Db.Exec("UPDATE product SET inv_new = 9 WHERE product_id = @p0", p)
        Dim main = Start()
        Dim list = Inventory(main, CStr(p))
        ' The designer hides "Aplicar" (Button2); its handler is run as the button would.
        list.DataGridView1.Rows(0).Cells("codebar").Value = "7501234"
        list.DataGridView1.Rows(0).Cells("min_stock").Value = 4
        list.DataGridView1.Rows(0).Cells("chk").Value = True
        list.ActionMerchantCB.SelectedItem = "ActualizarOtros"
        ' PerformClick raises Click only when the button can be selected, which a hidden button
        ' cannot, so the handler is fired directly.
        Fire(list, "Button2_Click")
        Assert.Equal("7501234|4", CStr(Db.Scalar("SELECT CONCAT(codebar, '|', min_stock) FROM product WHERE product_id = @p0", p)))
        list.ActionMerchantCB.SelectedItem = "LimpiarCampoLibre"
        Fire(list, "Button2_Click")
        Assert.Equal(0, CInt(Db.Scalar("SELECT inv_new FROM product WHERE product_id = @p0", p)))
        ' One confirmation for each of the two actions.
        Assert.Equal(2, Ui.Messages.Where(Function(m) m = "Los cambios fueron registrados").Count())
    End Sub

    ''' <summary>
    ''' The CSV counts 7 units for the product and names an id that does not exist. The first row
    ''' resolves to 398 and is UPDATED, and the second is IGNORED. Stock becomes 7, the upload is
    ''' logged, and a type-4 move of +2 is written.
    ''' </summary>
    <Fact>
    Public Sub BulkStockUpdateFromACsvFileSetsTheCountedQuantity()
        Dim p = Product("INV-3", 398, 5)
        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), "inventario-prueba.csv")
        ' The sku column carries the product id p. 999999 stands for a product the database lacks.
        IO.File.WriteAllLines(csv, {"sku,nombre,cantidad,ubicacion", p & ",x,7,STOCK", "999999,x,1,STOCK"})
        Dim main = Start()
        Dim list = Inventory(main, CStr(p))
        ' Button1 opens the CSV form, and Pump lets it appear.
        list.Button1.PerformClick()
        Pump()
        Dim f As ProductStockUpdateCSV2 = Forms.ProductStockUpdateCSV2
        ' The warehouses of the first type are listed as the screen opens.
        f.LocationNameCB.SelectedValue = 11
        ' The separator must match the commas the file uses.
        f.SeparatorCB.SelectedItem = ","
        ' When Button3 shows the open-file dialog, the queued action types the path and presses
        ' Open.
        Ui.Dialogs.Enqueue(Sub(d) ChooseFile(f.OpenFileDialog1, csv))
        f.Button3.PerformClick()
        Pump()
        ' The known row resolves to location 398, where the seed put its stock. The unknown id
        ' resolves to 0.
        Assert.Equal({"398", "0"}, {CStr(f.DataGridView1.Rows(0).Cells("destination_id").Value), CStr(f.DataGridView1.Rows(1).Cells("destination_id").Value)})
        f.ReasonCB.SelectedValue = 1
        f.CommentsTXT.Text = "conteo anual"
        ' Answers Yes to the mass-change confirmation.
        Ui.Answers.Enqueue(DialogResult.Yes)
        f.Button1.PerformClick()
        Pump()
        Assert.Equal({"UPDATED", "IGNORED"}, {CStr(f.DataGridView1.Rows(0).Cells("response").Value), CStr(f.DataGridView1.Rows(1).Cells("response").Value)})
        Assert.Equal(7, Stock(p, 398))
        Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM stock_update_csv WHERE product_id = @p0 AND quantity = 7 AND location_id = 398", p))
        ' The move logs the difference: 7 counted minus the 5 held.
        Assert.Equal(2D, CDec(Db.Scalar("SELECT quantity FROM stock_move WHERE product_id = @p0 AND move_type_id = 4", p)))
        Assert.Equal({"¿Esta a punto de hacer un cambio masivo de Stock, desea continuar?", "Se aplicaron correctamente los cambios"}, Ui.Messages)
    End Sub
    ''' <summary>
    ''' 3 of 8 units move from 398 to 433. The list by location shows the 5 left, the moves list
    ''' shows two rows, and the kardex for type 2 today shows both.
    ''' </summary>
    <Fact>
    Public Sub StockListsByLocationAndTheMovesTraceShowAProductsStock()
        Dim p = Product("LOC-1", 398, 8)
        Dim main = Start()
        ' The arguments are product, quantity 3, type 2, source document 77, comment, from 398 and
        ' to 433.
        ModelStock._ProductStockUpdate(p, 3, 2, 77, "Ref:prueba", 398, 433)
        Dim byLocation = DirectCast(OpenMenu(main.WarehouseInventoryListByLocationMenuItem), WarehouseInventoryListByLocation)
        byLocation.WarehouseTypeIdCB.SelectedValue = 1
        byLocation.WarehouseIdCB.SelectedValue = 11
        byLocation.SearchTxt.Text = CStr(p)
        byLocation.Button3.PerformClick()
        Assert.Equal(1, byLocation.DataGridView1.Rows.Count)
        ' 8 - 3 = 5 remain at 398.
        Assert.Equal("5", CStr(byLocation.DataGridView1.Rows(0).Cells("quantity").Value))
        Dim moves = DirectCast(OpenMenu(main.WarehouseStockMovesMenuItem), WarehouseStockMoves)
        moves.SearchTxt.Text = CStr(p)
        moves.Button3.PerformClick()
        ' A type-2 move logs two rows, out of 398 and into 433.
        Assert.Equal(2, moves.DataGridView1.Rows.Count)
        Assert.Equal("", Unreadable(moves.DataGridView1))
        ' The kardex detail of one product and move type between two dates (its caller sets these).
        Dim kardex As New WarehouseKardexStockMoves With {.kardex_product_id = p, .kardex_move_type_id = 2,
            .kardex_fechaInicio = DateTime.Today.ToString("yyyy-MM-dd"), .kardex_fechaFinal = DateTime.Today.AddDays(1).ToString("yyyy-MM-dd")}
        ' The four kardex fields are set in the initializer before Show, as the form takes no
        ' other input. Pump lets it load.
        kardex.Show()
        Pump()
        ' The range from today to tomorrow holds both of today's moves.
        Assert.Equal(2, kardex.DataGridView1.Rows.Count)
        Assert.Empty(Ui.Messages)
    End Sub
    ''' <summary>
    ''' Two orders share the SKU prefix, and the first opens in the picking form. Location 434 is
    ''' refused and 433 accepted. Scanning the SKU fills in the product, and the picker chooses it
    ''' by SKU. The second order lists only its own line, and a product in no bin opens with
    ''' location 0.
    ''' </summary>
    <Fact>
    Public Sub PickingGuidesTheScanOfLocationAndProduct()
        Dim sku = "PICK-" & Tag
        Dim p = Product(sku, 433, 4)
        Dim so = SaleOrder(p, 2)
        Dim p2 = Product(sku & "B", 433, 1)
        SaleOrder(p2, 1)
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.WarehousePickingListMenuItem), WarehousePickingList)
        list.SearchTxt.Text = sku
        list.Button3.PerformClick()
        Assert.Equal(CStr(so), CStr(list.DataGridView1.Rows(0).Cells("sale_order_id").Value))
        Assert.Equal("", Unreadable(list.DataGridView1))
        ' The picking form is modal, so its values are captured inside the callback and asserted
        ' after it closes.
        Dim scanned As String = Nothing, selected As String = Nothing
        ' Runs when the double-click below opens the picking form.
        Ui.Dialogs.Enqueue(Sub(d)
                               Dim f = DirectCast(d, WarehousePickingForm)
                               f.SourceLocationBarCodeTxt.Text = "LOC0434"
                               ' A KeyPress with character 13 (Enter) is what ends each scan.
                               Fire(f, "SourceLocationBarCodeTxt_KeyPress", New KeyPressEventArgs(ChrW(13)))
                               ' Read before the next scan can change the error label.
                               Dim refused = f.ErrorLbl.Text
                               f.SourceLocationBarCodeTxt.Text = "LOC0433"
                               Fire(f, "SourceLocationBarCodeTxt_KeyPress", New KeyPressEventArgs(ChrW(13)))
                               f.ProductCodeBarTxt.Text = sku
                               Fire(f, "ProductCodeBarTxt_KeyPress", New KeyPressEventArgs(ChrW(13)))
                               scanned = refused & "|" & f.ScannedLocationIdLbl.Text & "|" & f.ProductNameTxt.Text & "|" & f.ScannedProductIdLbl.Text
                               ' Nested queue: Button3 opens the product picker as the next
                               ' dialog.
                               Ui.Dialogs.Enqueue(Sub(d2)
                                                      Dim pick = DirectCast(d2, WarehousePickingProductSelection)
                                                      pick.TxtSearchSellerSku.Text = sku & " *" & p & " -> x"
                                                      ' Passes False because this runs inside a dialog
                                                      ' callback.
                                                      PressEnter(pick, "TxtSearchSellerSku_KeyDown", False)
                                                  End Sub)
                               f.Button3.PerformClick()
                               selected = f.ScannedProductIdLbl.Text
                               ' Closing the modal form lets the double-click handler return.
                               f.Close()
                           End Sub)
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", 0, 1)
        ' The longer pump lets the modal form and its nested dialog finish.
        Pump(300)
        Assert.Equal("Ubicacion Invalida|433|Producto " & sku & "|" & p, scanned)
        Assert.Equal(CStr(p), selected)
        ' The next order opens with its own line only, and no bin scanned yet.
        Ui.Dialogs.Enqueue(Sub(d)
                               Dim f = DirectCast(d, WarehousePickingForm)
                               ' Product ids of the grid rows, then the location name shown before
                               ' any scan.
                               scanned = String.Join(",", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("product_id").Value))) & "|" & f.SourceLocationNameTxt.Text
                               f.Close()
                           End Sub)
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", 1, 1)
        Pump(300)
        ' Only p2's line, and "..." as the location name while nothing is scanned.
        Assert.Equal(p2 & "|...", scanned)
        ' An order whose product lies in no bin opens with no location to scan.
        Dim so3 = SaleOrder(Product(sku & "C"), 1)
        ' Searching again lists the order created above.
        list.Button3.PerformClick()
        Ui.Dialogs.Enqueue(Sub(d)
                               ' LocationIdLbl reads "0" when the product lies in no bin.
                               scanned = DirectCast(d, WarehousePickingForm).LocationIdLbl.Text
                               d.Close()
                           End Sub)
        ' The order is found by id, since its row position depends on the other orders listed.
        Dim row = list.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("sale_order_id").Value) = CStr(so3)).Index
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", row, 1)
        Pump(300)
        Assert.Equal("0", scanned)
    End Sub
    <Fact>
    Public Sub PickingAKitTicksEachComponentAtItsLocation()
        Dim sku = "KIT-" & Tag
        ' A new bin whose barcode and name are both the SKU, so the scan below can use sku.
        ' Db.Exec returns its location_id.
        Dim bin = CInt(Db.Exec("INSERT INTO location (active, barcode, location_name, location_type_id, warehouse_id) VALUES (1, @p0, @p0, 1, 28)", sku))
        ' A's larger stock at RECEPCION (type 3) is not a bin to pick from.
        Dim a = Product(sku & "A", bin, 5, 4, 50), b = Product(sku & "B", 433, 5), kit = Product(sku)
        ' Product always writes is_kit 0, so the flag is set afterwards.
        Db.Exec("UPDATE product SET is_kit = 1 WHERE product_id = @p0", kit)
        ' The kit holds one each of A and B.
        Db.Exec("INSERT INTO product_kit (product_id, kit_product_id, quantity) VALUES (@p0, @p1, 1), (@p0, @p2, 1)", kit, a, b)
        SaleOrder(kit, 1)
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.WarehousePickingListMenuItem), WarehousePickingList)
        list.SearchTxt.Text = sku
        list.Button3.PerformClick()
        Dim rows As String = Nothing
        Ui.Dialogs.Enqueue(Sub(d)
                               Dim f = DirectCast(d, WarehousePickingForm)
                               ' Records product@location for each grid row in order.
                               rows = String.Join(" ", f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("product_id").Value & "@" & r.Cells("location_id").Value))
                               ' One scan: location barcode, Enter, then product code, Enter.
                               Dim scan = Sub(location As String, code As String)
                                              f.SourceLocationBarCodeTxt.Text = location
                                              Fire(f, "SourceLocationBarCodeTxt_KeyPress", New KeyPressEventArgs(ChrW(13)))
                                              f.ProductCodeBarTxt.Text = code
                                              Fire(f, "ProductCodeBarTxt_KeyPress", New KeyPressEventArgs(ChrW(13)))
                                          End Sub
                               ' The bin's barcode is sku, and product A's codebar is its own SKU.
                               scan(sku, sku & "A")
                               ' The second component is chosen by its name in the product picker.
                               f.SourceLocationBarCodeTxt.Text = "LOC0433"
                               ' Scans location 433, where B is stocked, before picking B.
                               Fire(f, "SourceLocationBarCodeTxt_KeyPress", New KeyPressEventArgs(ChrW(13)))
                               Ui.Dialogs.Enqueue(Sub(d2)
                                                      Dim pick = DirectCast(d2, WarehousePickingProductSelection)
                                                      pick.TxtSearchProductName.Text = "Producto " & sku & "B *" & b & " -> " & sku & "B"
                                                      PressEnter(pick, "TxtSearchProductName_KeyDown", False)
                                                  End Sub)
                               ' Button3 shows the picker, which the queued action fills and
                               ' confirms.
                               f.Button3.PerformClick()
                               f.Close()
                           End Sub)
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", 0, 1)
        Pump(300)
        ' A is listed at the new bin and B at 433.
        Assert.Equal(a & "@" & bin & " " & b & "@433", rows)
        ' A single message once both components are picked.
        Assert.Equal({"Se han surtido todos los items del kit"}, Ui.Messages)
        ' A kit without components opens with no rows.
        Dim empty = Product(sku & "E")
        ' A kit flag with no product_kit rows.
        Db.Exec("UPDATE product SET is_kit = 1 WHERE product_id = @p0", empty)
        SaleOrder(empty, 1)
        list.SearchTxt.Text = sku & "E"
        list.Button3.PerformClick()
        Ui.Dialogs.Enqueue(Sub(d)
                               ' GroupBox3's caption shows the item count.
                               rows = DirectCast(d, WarehousePickingForm).GroupBox3.Text
                               d.Close()
                           End Sub)
        DoubleClickCell(list, list.DataGridView1, "DataGridView1_CellDoubleClick", 0, 1)
        Pump(300)
        Assert.Equal("0 Items", rows)
    End Sub
    ''' <summary>
    ''' Order "12" is refused. The real order shows one line and its tracking number. A wrong
    ''' 22-character label is refused and writes nothing. The right label records the shipment and
    ''' sets the line to status 2, and scanning it again is a duplicate. The warehouse log lists one
    ''' row for the order.
    ''' </summary>
    <Fact>
    Public Sub PackingScanOfOrderAndLabelMarksItShipped()
        Dim p = Product("EMP-" & Tag, 433, 1)
        ' Ticks mod 10000000000, padded to ten digits, gives a label unique to this run.
        Dim guide = (DateTime.Now.Ticks Mod 10000000000L).ToString("0000000000")
        Dim so = SaleOrder(p, 1, guide)
        Dim main = Start()
        Dim f = DirectCast(OpenMenu(main.WarehouseEmpaqueMenuItem), WarehouseEmpaque)
        ' SaleOrder ids start at 1000, so "12" exercises the refusal.
        f.txtbox_sale_order_1.Text = "12"
        Fire(f, "txtbox_sale_order_1_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.Equal("Pedido Invalido", f.ErrorLbl.Text)
        f.txtbox_sale_order_1.Text = CStr(so)
        Fire(f, "txtbox_sale_order_1_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.Equal({"1", guide}, {CStr(f.DataGridView1.Rows.Count), f.TrackingNumberLBL.Text})
        Assert.Equal("", Unreadable(f.DataGridView1))
        ' A 22-character label that is not the order's is refused.
        f.TrackingNumberTXT.Text = "E" & guide & "00000000000"
        ' The label is "E", 10 digits and 11 zeros: 22 characters that do not match the order.
        Fire(f, "TrackingNumberTXT_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.Equal("Guia Invalida", f.ErrorLbl.Text)
        Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM m_order_shipping WHERE sale_order_id = @p0", so))
        f.TrackingNumberTXT.Text = guide
        Fire(f, "TrackingNumberTXT_KeyPress", New KeyPressEventArgs(ChrW(13)))
        ' The shipment row holds the carrier name the program records for this label.
        Assert.Equal("DHL", CStr(Db.Scalar("SELECT carrier_name FROM m_order_shipping WHERE sale_order_id = @p0 AND tracking_number = @p1", so, guide)))
        ' The line moves from status 6 to 2.
        Assert.Equal(2, CInt(Db.Scalar("SELECT sale_order_status_id FROM sale_order_detail WHERE sale_order_id = @p0", so)))
        ' The same label again is a duplicate.
        f.txtbox_sale_order_1.Text = CStr(so)
        ' The order is scanned again before its label is repeated.
        Fire(f, "txtbox_sale_order_1_KeyPress", New KeyPressEventArgs(ChrW(13)))
        f.TrackingNumberTXT.Text = guide
        Fire(f, "TrackingNumberTXT_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.Equal("Guia Duplicada", f.ErrorLbl.Text)
        ' Counted by tracking number alone, so a second shipment row for this label on any order
        ' would fail this.
        Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM m_order_shipping WHERE tracking_number = @p0", guide))
        ' The warehouse log shows who changed the order's status.
        Dim log = DirectCast(OpenMenu(main.WarehouseBitacoraMenuItem), WarehouseBitacora)
        log.SearchTxt.Text = CStr(so)
        log.Button3.PerformClick()
        ' One row for this order: the single status change.
        Assert.Equal(1, log.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells("sale_order_id").Value) = CStr(so)))
        Assert.Equal("", Unreadable(log.DataGridView1))
    End Sub
    ''' <summary>
    ''' Scanning an order's label logs the parcel with carrier "Otro" and status 2, and creates one
    ''' return for the order's reference. A label seeded with order id 0 is logged and raises no
    ''' message.
    ''' </summary>
    <Fact>
    Public Sub ReturnedParcelIsLoggedAndOpensAReturnForItsOrder()
        Dim p = Product("DEV-" & Tag, 433, 1)
        ' "RET" plus 8 digits from the clock.
        Dim guide = "RET" & (DateTime.Now.Ticks Mod 100000000L).ToString("00000000")
        Dim so = SaleOrder(p, 1, guide)
        ' The return is looked up by the order's reference number.
        Dim reference = CStr(Db.Scalar("SELECT reference_order_number FROM sale_order_header WHERE sale_order_id = @p0", so))
        Dim main = Start()
        Dim f = DirectCast(OpenMenu(main.WarehousePackageReceptionMenuItem), WarehousePackageReception)
        f.TrackingNumberTXT.Text = guide
        Fire(f, "TrackingNumberTXT_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Dim reception = Db.Table("SELECT carrier_name, reception_status FROM return_package_reception WHERE tracking_number = @p0", guide).Rows(0)
        Assert.Equal({"Otro", "2"}, {CStr(reception(0)), CStr(reception(1))})
        Assert.Equal("", Unreadable(f.DataGridView1))
        Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM `return` WHERE reference_order_number = @p0", reference))
        ' A label whose order has no sale lines is logged and opens no return.
        Dim lone = "SLI" & (DateTime.Now.Ticks Mod 100000000L).ToString("00000000")
        ' Order id 0, which SaleOrder never produces, since its ids start at 1000.
        Db.Exec("INSERT INTO shipping_label_info (carrier_name, date_created, sale_order_id, tracking_number) VALUES ('DHL', NOW(), 0, @p0)", lone)
        f.TrackingNumberTXT.Text = lone
        Fire(f, "TrackingNumberTXT_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM return_package_reception WHERE tracking_number = @p0", lone))
        ' No message box at all on this path.
        Assert.Empty(Ui.Messages)
    End Sub
    Private Function Moves(productId As Integer) As String
        ' Each move is written as "type:source>destination=qty" with the quantity rounded by "0",
        ' joined by spaces in id order.
        Return String.Join(" ", Db.Table("SELECT move_type_id, source_location_id, destination_location_id, quantity FROM stock_move WHERE product_id = @p0 ORDER BY id", productId).Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1) & ">" & r(2) & "=" & CDec(r(3)).ToString("0")))
    End Function

    <Fact>
    Public Sub StockMovesFollowTheirTypeRules()
        Dim p = Product("MOV-" & Tag)
        Dim main = Start()
        ' 1 receives (a new row keeps the costs), 5 adds, 4 sets the counted quantity, 2 moves, 3 takes out.
        Assert.True(ModelStock._ProductStockUpdate(p, 10, 1, 500, "entrada", 19, 433, "7.50"))
        Assert.Equal(7.5D, CDec(Db.Scalar("SELECT c1 FROM product_location WHERE product_id = @p0 AND location_id = 433", p)))
        ' Type 5 adds 2 at 433, making 12.
        ModelStock._ProductStockUpdate(p, 2, 5, 501, "devolucion", 431, 433)
        ' Type 4 counts 9 at 433, so the move is 9 - 12 = -3.
        ModelStock._ProductStockUpdate(p, 9, 4, 0, "conteo", 433, 433)
        ' Type 2 moves 4 from 433 to 434, leaving 5 and 4. It logs a second row with source and
        ' destination swapped.
        ModelStock._ProductStockUpdate(p, 4, 2, 502, "transferencia", 433, 434)
        ' Type 3 takes 1 out of 434, leaving 3, and 463 does not gain it.
        ModelStock._ProductStockUpdate(p, 1, 3, 503, "venta", 434, 463)
        Assert.Equal({5, 3, 0}, {Stock(p, 433), Stock(p, 434), Stock(p, 463)})
        Assert.Equal("1:19>433=10 5:431>433=2 4:433>433=-3 2:433>434=-4 2:434>433=4 3:434>463=-1", Moves(p))
        ' Taking out of a location without a row leaves it at 0 and still logs the move.
        ModelStock._ProductStockUpdate(p, 2, 3, 504, "venta", 398, 463)
        Assert.Equal(0, Stock(p, 398))
        Assert.EndsWith("3:398>463=-2", Moves(p))
        ' The balance counts warehouses 1 and 3 only: 434 (warehouse 3) holds 3.
        Assert.Equal(3D, CDec(Db.Scalar("SELECT balance FROM stock_move WHERE product_id = @p0 ORDER BY id DESC LIMIT 1", p)))
        ' 3 held at 434: asking for 4 gives False, and asking for 3 gives True.
        Assert.False(ModelWarehouse._inStock(p, 434, 4))
        Assert.True(ModelWarehouse._inStock(p, 434, 3))
    End Sub

    <Fact>
    Public Sub StockAdjustSetsTheCountAndRefreshesTheOnHand()
        Dim p = Product("ADJ-" & Tag, 433, 6)
        Dim main = Start()
        ' Type 4 sets 433 from 6 to 8, a +2 move. 434 has no row and gets 3, a +3 move. qty_onhand
        ' becomes 8 + 3 = 11.
        Assert.True(ModelStock._ProductStockAdjust(p, 433, 433, 4, 8, "lote", "conteo"))
        Assert.True(ModelStock._ProductStockAdjust(p, 434, 434, 4, 3, "lote", "conteo"))
        Assert.Equal({8, 3}, {Stock(p, 433), Stock(p, 434)})
        Assert.Equal(11, CInt(Db.Scalar("SELECT qty_onhand FROM product WHERE product_id = @p0", p)))
        Assert.Equal("4:433>433=2 4:434>434=3", Moves(p))
    End Sub
    <Fact>
    Public Sub InventoryExportWritesTheTickedRows()
        ' The folder is opened with the desktop's opener: its stand-in (stubs/pdfviewer) goes first on PATH.
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the output folder until it reaches the folder holding stubs/pdfviewer.
        Do Until IO.Directory.Exists(IO.Path.Combine(root, "stubs", "pdfviewer"))
            ' The base directory ends with "/", and GetDirectoryName would return it unchanged.
            ' Trimming turns "/x/bin/Debug/" into "/x/bin/Debug", whose parent is "/x/bin".
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        ' Prepended with ":", the Unix PATH separator, so it is found before any other opener.
        Environment.SetEnvironmentVariable("PATH", IO.Path.Combine(root, "stubs", "pdfviewer") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim p = Product("EXP-" & Tag, 398, 4)
        Dim main = Start()
        Dim list = Inventory(main, CStr(p))
        ' Every row is ticked, so the export writes them all.
        TickAll(list.DataGridView1)
        ' The second of slack covers file-time granularity. The file written after this moment is
        ' the export.
        Dim before = DateTime.Now.AddSeconds(-1)
        list.Button5.PerformClick()
        Assert.Equal({"Se exporto correctamente"}, Ui.Messages)
        ' Single requires exactly one new file in the export folder.
        Dim file = IO.Directory.GetFiles("/MerchantExportRALVENOR/inv", "inv_*.txt").Single(Function(f) IO.File.GetLastWriteTime(f) >= before)
        Dim lines = IO.File.ReadAllLines(file)
        ' Semicolon-separated, with the grid's column names as the header.
        Assert.StartsWith("chk;product_id;seller_sku;", lines(0))
        ' The first data row starts with the tick and then the product's id and SKU.
        Assert.StartsWith("True;" & p & ";EXP-" & Tag & ";", lines(1))
    End Sub
End Class
