Imports System.Reflection
Imports WeldeNex

''' <summary>Returns: ReturnList, ReturnsForm, ReturnSearchbyTrackingNumber, ReturnsLocationList, package reception.</summary>
Public Class ReturnsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test here starts the program through Start or StartProgram, so disposal after every
    ''' test calls CloseProgram and the next test begins with no program left running from the one
    ''' before.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>Runs a screen's own (private) event handler.</summary>
    Friend Shared Sub Handler(form As Object, name As String, ParamArray args() As Object)
        ' The lookup includes non-public members because the screens' event handlers are private.
        ' The name must match exactly one instance method: GetMethod returns Nothing when none
        ' matches, so the Invoke call then fails, and it throws AmbiguousMatchException when
        ' overloads share the name. args become the handler's parameters, in these tests the
        ' sender control and the event arguments, or Nothing for both.
        form.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(form, args)
    End Sub

    ''' <summary>
    ''' The default flags grant the three rights the returns screens check.
    ''' Status5NeedsTheStockRight passes the same string without warehouse_changestock, and
    ''' WithoutTheReturnsRightNothingCanBeCreatedOrApplied passes only menu_warehouse, so each
    ''' test's rights come only from this string.
    ''' </summary>
    Private Function Start(Optional flags As String = "menu_warehouse=1, warehouse_returns=1, warehouse_changestock=1") As MDIParent1
        Db.AddUser("dev@test.local", "dev", flags)
        Return StartProgram("dev@test.local", "dev")
    End Function

    ''' <summary>"Exportar" opens the folder with the desktop's opener: its stand-in (stubs/pdfviewer) goes first on PATH.</summary>
    Friend Shared Function Opened() As String
        ' Starts at the test assembly's base directory and climbs one parent per pass until a
        ' directory holding stubs/pdfviewer is found. TrimEnd("/") is needed because
        ' GetDirectoryName of a path ending in a slash returns that same directory, not its
        ' parent.
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.Directory.Exists(IO.Path.Combine(root, "stubs", "pdfviewer"))
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim stub = IO.Path.Combine(root, "stubs", "pdfviewer")
        ' The StartsWith check keeps repeated calls, from this class and from SalesTests, from
        ' prepending the directory again. The ":" joiner is the Unix PATH separator.
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(stub) Then Environment.SetEnvironmentVariable("PATH", stub & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' Each call makes a new empty temp file, exports its path as PDFVIEWER_LOG and returns it.
        ' The export tests read it back after exporting and expect the opened folder path in it.
        Dim log = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("PDFVIEWER_LOG", log)
        Return log
    End Function

    Private Function NewProduct(sku As String) As Integer
        ' Returns left with this SKU from earlier runs are deleted first, so per-SKU row counts,
        ' such as the three rows in ListEntersCheckedReturnsIntoStockExceptUnreviewedOnes, start
        ' from zero. Products are not deleted: each call adds another product row that uses the
        ' SKU as both name and seller_sku.
        Db.Exec("DELETE FROM `return` WHERE seller_sku = @p0", sku)
        ' The tests use the value this insert returns as product_id and compare it with the
        ' product_id stored on returns and sale lines.
        Return Db.Exec("INSERT INTO product (product_name, seller_sku, supplier_id, active) VALUES (@p0, @p0, 1, 1)", sku)
    End Function

    Private Function AddReturn(product As Integer, sku As String, tracking As String, Optional status As Integer = 1, Optional state As Integer = 1) As Integer
        ' Every return gets quantity 2 and location 0, and its order number is the tracking number
        ' with "ORD-" in front: AddReturn(p, "DEV-STOCK", "TRK-7101") stores
        ' reference_order_number "ORD-TRK-7101". The quantity of 2 is why entering two returns at
        ' a location adds 2 + 2 = 4 units there.
        Return Db.Exec("INSERT INTO `return` (product_id, seller_sku, reference_order_number, channel_id, tracking_number, carrier_id, current_status, reason_id, merchandise_state_id, quantity, location_id, date_created)
                        VALUES (@p0, @p1, CONCAT('ORD-', @p2), 1, @p2, 1, @p3, 1, @p4, 2, 0, NOW())", product, sku, tracking, status, state)
    End Function

    ''' <summary>A sale of one unit of the product, shipped with the tracking number; returns its sale_order_id.</summary>
    Private Function NewSale(product As Integer, order As String, tracking As String) As Integer
        ' These three deletes clear every earlier row tied to this order number or tracking
        ' number: the header together with its detail lines through the LEFT JOIN, then the
        ' order's returns, then package receptions of the tracking number. A rerun therefore finds
        ' exactly one sale and no earlier return or reception for it.
        Db.Exec("DELETE h, d FROM sale_order_header h LEFT JOIN sale_order_detail d ON d.sale_order_id = h.sale_order_id WHERE h.reference_order_number = @p0", order)
        Db.Exec("DELETE FROM `return` WHERE reference_order_number = @p0", order)
        Db.Exec("DELETE FROM return_package_reception WHERE tracking_number = @p0", tracking)
        ' The header gets customer 27, carrier 1 and status 3, and its single detail line gets
        ' quantity 1 and status 3. The header insert's result serves both as the detail line's
        ' sale_order_id and as the value returned to the test.
        Dim id = Db.Exec("INSERT INTO sale_order_header (reference_order_number, tracking_number, customer_id, carrier_id, sale_order_status_id, date_add) VALUES (@p0, @p1, 27, 1, 3, NOW())", order, tracking)
        Db.Exec("INSERT INTO sale_order_detail (sale_order_id, product_id, quantity, sale_order_status_id) VALUES (@p0, @p1, 1, 3)", id, product)
        Return id
    End Function

    ''' <summary>Answers the next location dialog (ReturnsLocationList) with the location.</summary>
    Private Sub ChooseLocation(location As Integer)
        ' The answer must be queued before the click that opens the dialog. Each location dialog a
        ' save opens needs its own call, which is why
        ' AProductAddedWhileEditingBecomesAReturnOfItsOwn calls this twice before one save.
        Ui.Dialogs.Enqueue(Sub(d)
                               DirectCast(d, ReturnsLocationList).WarehouseIdCB.SelectedValue = location
                               DirectCast(d, ReturnsLocationList).Button1.PerformClick()
                           End Sub)
    End Sub

    ''' <summary>Opens the list's first return in ReturnsForm, as a double click on it does.</summary>
    Private Function Edit(list As ReturnList) As ReturnsForm
        ' CurrentCell is set to row 0, column 1 before the handler runs, so the grid is left as a
        ' real double click on that cell leaves it, and the event arguments name the same cell.
        list.DataGridView1.CurrentCell = list.DataGridView1.Rows(0).Cells(1)
        Handler(list, "DataGridView1_CellDoubleClick", list.DataGridView1, New DataGridViewCellEventArgs(1, 0))
        ' The default ReturnsForm instance of My.Forms is returned, so callers expect the
        ' double-click handler to have shown that instance and not a separate new form.
        Return Global.WeldeNex.My.MyProject.Forms.ReturnsForm
    End Function

    Private Function Search(main As MDIParent1, text As String, Optional days As Integer = 0) As ReturnList
        Dim list = DirectCast(OpenMenu(main.ReturnListMenuItem), ReturnList)
        list.SearchTxt.Text = text
        ' With days = 0 the date-filter checkbox is not touched. With days = 1 the range runs from
        ' yesterday to today, which still includes returns inserted with NOW().
        If days > 0 Then
            list.chb_FilterByDate.Checked = True
            list.DateTimePicker1.Value = Today.AddDays(-days)
            list.DateTimePicker2.Value = Today
        End If
        ' After Button3 runs the search, every listed row is ticked in the chk column, so an
        ' action chosen afterwards applies to all returns that match the text.
        list.Button3.PerformClick()
        For Each row As DataGridViewRow In list.DataGridView1.Rows
            row.Cells("chk").Value = True
        Next
        Return list
    End Function

    <Fact>
    Public Sub NewReturnFromTheListIsSaved()
        Dim product = NewProduct("DEV-NEW")
        Dim sale = NewSale(product, "ORD-7001", "TRK-7001")
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.ReturnListMenuItem), ReturnList)
        ' Button1 on the list leads to a new ReturnsForm, which is taken from main.ActiveMdiChild
        ' once Pump has run.
        list.Button1.PerformClick()
        Pump()
        Dim f = DirectCast(main.ActiveMdiChild, ReturnsForm)
        f.CBChannel_id.SelectedValue = 1
        f.CBCarrier_id.SelectedValue = 5
        f.ReferenceOrderNumberTXT.Text = "ORD-7001"
        f.TrackingNumberTXT.Text = "TRK-7001"
        f.ReasonIdCB.SelectedValue = 2
        f.MerchandiseStateIdCB.SelectedValue = 1
        ' The text follows the suggestion shape "seller_sku *product_id -> name", and Enter is
        ' then raised on the box. The single product added this way is why the saved quantity is
        ' expected to be 1.
        f.TxtSearchSellerSku.Text = "DEV-NEW *" & product & " -> DEV-NEW"
        Handler(f, "TxtSearchSellerSku_KeyDown", f.TxtSearchSellerSku, New KeyEventArgs(Keys.Enter))
        f.Button1.PerformClick()
        ' The saved return is read back from mu_v_returninfo by its tracking number. Exactly one
        ' message is expected, and it must carry the new id_return.
        Dim r = Db.Table("SELECT * FROM mu_v_returninfo WHERE tracking_number = 'TRK-7001'").Rows(0)
        Assert.Equal({"Se guardo correctamente informacion: " & r("id_return")}, Ui.Messages)
        ' Expected values follow the column order: product, channel 1, carrier 5, status 1, reason
        ' 2, merchandise state 1, quantity 1.
        Assert.Equal({product, 1, 5, 1, 2, 1, 1}, {r("product_id"), r("channel_id"), r("carrier_id"), r("current_status"), r("reason_id"), r("merchandise_state_id"), r("quantity")})
        Assert.Equal("Registrada", r("return_status_name"))
        ' The return carries its order: OrdenCanal opens the order.
        Assert.Equal(sale, CLng(r("sale_order_id")))
        list = Search(main, "DEV-NEW")
        ' Column 11 of the return's row is the cell whose double click is expected to open
        ' SaleOrderDetailForm. The queued handler reads that form's returns grid and closes it,
        ' and the last form seen must be SaleOrderDetailForm.
        list.DataGridView1.CurrentCell = list.DataGridView1.Rows(0).Cells(11)
        Dim returns As String = Nothing
        Ui.Dialogs.Enqueue(Sub(d)
                               returns = Unreadable(DirectCast(d, SaleOrderDetailForm).DataGridViewReturns)
                               d.Close()
                           End Sub)
        Handler(list, "DataGridView1_CellDoubleClick", list.DataGridView1, New DataGridViewCellEventArgs(11, 0))
        Assert.Equal("SaleOrderDetailForm", Ui.Seen.Last())
        Assert.Equal("", returns)
    End Sub

    <Fact>
    Public Sub ListEntersCheckedReturnsIntoStockExceptUnreviewedOnes()
        Dim product = NewProduct("DEV-STOCK")
        Dim ok = AddReturn(product, "DEV-STOCK", "TRK-7101")
        Dim unreviewed = AddReturn(product, "DEV-STOCK", "TRK-7102", 1, 7)
        ' A return without an order number is entered like the others.
        Dim noOrder = AddReturn(product, "DEV-STOCK", "TRK-7103")
        ' Clearing reference_order_number turns this third return into the case with no order
        ' number.
        Db.Exec("UPDATE `return` SET reference_order_number = NULL WHERE id_return = @p0", noOrder)
        Dim main = Start()
        ' Searched from yesterday through today: today's returns are listed.
        Dim list = Search(main, "DEV-STOCK", 1)
        ' Three rows are expected: the reviewed return, the unreviewed one and the one without an
        ' order number.
        Assert.Equal(3, list.DataGridView1.Rows.Count)
        Assert.Equal("", Unreadable(list.DataGridView1))
        ' The action is chosen and the location answer queued before Button2 applies the action to
        ' every ticked row.
        list.ActionMerchantCB.SelectedItem = "IngresarInventario"
        ChooseLocation(431)
        list.Button2.PerformClick()
        Assert.Equal("ReturnsLocationList", Ui.Seen.Last())
        ' Only the return created with merchandise state 7 is refused. The message names its id,
        ' and its status stays 1 while the other two move to status 5 at location 431.
        Assert.Contains("Esta devoucion: " & unreviewed & " no se puede procesar porque el estatus de la mercancia no se ha revisado.", Ui.Messages)
        Assert.Equal({5, 431}, Db.Table("SELECT current_status, location_id FROM `return` WHERE id_return = @p0", ok).Rows(0).ItemArray)
        Assert.Equal({5, 431}, Db.Table("SELECT current_status, location_id FROM `return` WHERE id_return = @p0", noOrder).Rows(0).ItemArray)
        Assert.Equal(1, Db.Scalar("SELECT current_status FROM `return` WHERE id_return = @p0", unreviewed))
        ' Two entered returns of quantity 2 each give 2 + 2 = 4 units of the product at location
        ' 431.
        Assert.Equal(4, Db.Scalar("SELECT quantity FROM product_location WHERE product_id = @p0 AND location_id = 431", product))
    End Sub

    <Fact>
    Public Sub DeletingNeedsASupervisor()
        Dim product = NewProduct("DEV-DEL")
        Dim id = AddReturn(product, "DEV-DEL", "TRK-7201")
        ' This second user holds alpha=1. The user created by Start has no alpha flag, so only
        ' this login is expected to allow the delete.
        Db.AddUser("jefe@test.local", "jefe", "alpha=1")
        Dim main = Start()
        Dim list = Search(main, "DEV-DEL")
        list.ActionMerchantCB.SelectedItem = "Eliminar"
        ' login builds, per email, a handler for LoginAlphaLevel that types the email, the
        ' matching password, and clicks Button1. The same code therefore serves both the refused
        ' attempt and the accepted one.
        Dim login = Function(email As String) Sub(d As Form)
                                                  DirectCast(d, LoginAlphaLevel).EmailTxt.Text = email
                                                  DirectCast(d, LoginAlphaLevel).PasswordTxt.Text = If(email = "jefe@test.local", "jefe", "dev")
                                                  DirectCast(d, LoginAlphaLevel).Button1.PerformClick()
                                              End Sub
        ' After either login the user keeps their own data and rights: "Nuevo" loads to the end with Save enabled.
        Dim nuevo = Function()
                        list.Button1.PerformClick()
                        Pump()
                        Dim f = Global.WeldeNex.My.MyProject.Forms.ReturnsForm
                        Return f.LblLoadComplete.Text = "1" AndAlso f.Button1.Enabled
                    End Function
        Ui.Dialogs.Enqueue(login("dev@test.local"))
        ' Before each delete attempt, one login answer and two Yes answers are queued. With the
        ' non-supervisor login, the refusal message is expected and the return is still counted
        ' afterwards.
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.Yes)
        list.Button2.PerformClick()
        Assert.Contains("Lo siento muchacho, necesitas ser un alfa", Ui.Messages)
        Pump()
        Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM `return` WHERE id_return = @p0", id))
        Assert.True(nuevo())
        ' Every row is ticked again before the second attempt, so the delete acts on the return
        ' whatever state the first attempt left the grid in.
        For Each row As DataGridViewRow In list.DataGridView1.Rows
            row.Cells("chk").Value = True
        Next
        Ui.Dialogs.Enqueue(login("jefe@test.local"))
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.Yes)
        list.Button2.PerformClick()
        ' After the supervisor login the return is gone. nuevo then checks that the list still
        ' opens a fully loaded ReturnsForm with Save enabled, so the test user's own rights were
        ' kept.
        Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM `return` WHERE id_return = @p0", id))
        Assert.True(nuevo())
    End Sub

    <Fact>
    Public Sub WithoutTheReturnsRightNothingCanBeCreatedOrApplied()
        Dim product = NewProduct("DEV-RO")
        AddReturn(product, "DEV-RO", "TRK-7351")
        Dim list = Search(Start("menu_warehouse=1"), "DEV-RO")
        ' With only menu_warehouse granted, Or makes the assertion fail if any one of the new
        ' button, the apply button or the action selector is enabled. Save on the opened return
        ' must be disabled too.
        Assert.False(list.Button1.Enabled Or list.Button2.Enabled Or list.ActionMerchantCB.Enabled)
        Assert.False(Edit(list).Button1.Enabled)
    End Sub

    <Fact>
    Public Sub ATrackingNumberIsRegisteredOnlyOnce()
        Dim product = NewProduct("DEV-DUP")
        AddReturn(product, "DEV-DUP", "TRK-7301")
        ' _CountTrackingNumber is called directly: it must be True for a tracking number already
        ' on a return and False for one never registered.
        Assert.True(ModelReturns._CountTrackingNumber("TRK-7301"))
        Assert.False(ModelReturns._CountTrackingNumber("TRK-7399"))
        Dim main = Start()
        DirectCast(OpenMenu(main.ReturnListMenuItem), ReturnList).Button1.PerformClick()
        Pump()
        Dim f = DirectCast(main.ActiveMdiChild, ReturnsForm)
        f.ReferenceOrderNumberTXT.Text = "ORD-7301"
        f.TrackingNumberTXT.Text = "TRK-7301"
        f.CBCarrier_id.SelectedValue = 1
        ' Saving a new return with an already registered tracking number must show only the
        ' duplicate message and leave exactly one return with that tracking number.
        f.Button1.PerformClick()
        Assert.Equal({"Este numero de guia ya fue registrado"}, Ui.Messages)
        Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM `return` WHERE tracking_number = 'TRK-7301'"))
    End Sub

    <Fact>
    Public Sub EditingMovesTheStatusAndStatus5EntersStock()
        Dim product = NewProduct("DEV-EDIT")
        Dim id = AddReturn(product, "DEV-EDIT", "TRK-7401")
        Dim main = Start()
        ' open searches and reopens on each call, so every step reads the saved state from the
        ' database and not the form left behind by the previous save.
        Dim open = Function() Edit(Search(main, "DEV-EDIT"))
        Dim f = open()
        Assert.Equal("TRK-7401", f.TrackingNumberTXT.Text)
        f.ReturnStatusIdCB.SelectedValue = 2
        f.Button1.PerformClick()
        Assert.Equal(2, Db.Scalar("SELECT current_status FROM `return` WHERE id_return = @p0", id))
        f = open()
        ' Status 5 enters the return into stock, so a location answer is queued before Save. The
        ' return's quantity of 2 is then expected at location 431.
        f.ReturnStatusIdCB.SelectedValue = 5
        ChooseLocation(431)
        f.Button1.PerformClick()
        Assert.Equal({5, 431}, Db.Table("SELECT current_status, location_id FROM `return` WHERE id_return = @p0", id).Rows(0).ItemArray)
        Assert.Equal(2, Db.Scalar("SELECT quantity FROM product_location WHERE product_id = @p0 AND location_id = 431", product))
        Pump()
        f = open()
        ' After Pump, the reopened return at status 5 has DataGridView1 disabled, so its product
        ' lines can no longer be changed.
        Assert.False(f.DataGridView1.Enabled)
        ' Saving the entered return again with a new comment keeps its stock and location.
        f.CommentsTXT.Text = "revisada"
        ' Saving at status 5 again still asks for a location, so a second answer is queued. The
        ' stock at 431 must stay 2 and not grow to 4.
        ChooseLocation(431)
        f.Button1.PerformClick()
        Assert.Equal({5, 431, "revisada"}, Db.Table("SELECT current_status, location_id, comments FROM `return` WHERE id_return = @p0", id).Rows(0).ItemArray)
        Assert.Equal(2, Db.Scalar("SELECT quantity FROM product_location WHERE product_id = @p0 AND location_id = 431", product))
    End Sub

    <Fact>
    Public Sub AProductAddedWhileEditingBecomesAReturnOfItsOwn()
        Dim product = NewProduct("DEV-ADD")
        Dim other = NewProduct("DEV-ADD2")
        Dim id = AddReturn(product, "DEV-ADD", "TRK-7451")
        Dim f = Edit(Search(Start(), "DEV-ADD"))
        ' The same suggestion shape as in NewReturnFromTheListIsSaved adds the second product to
        ' the return being edited.
        f.TxtSearchSellerSku.Text = "DEV-ADD2 *" & other & " -> DEV-ADD2"
        Handler(f, "TxtSearchSellerSku_KeyDown", f.TxtSearchSellerSku, New KeyEventArgs(Keys.Enter))
        f.ReturnStatusIdCB.SelectedValue = 5
        ' Two answers are queued, one for each return that the status 5 save enters into stock:
        ' the edited one and the one created for the added product.
        ChooseLocation(431)
        ChooseLocation(431)
        f.Button1.PerformClick()
        ' The edited return keeps its product and quantity; the added one is entered as its own return of the package.
        Assert.Equal({product, 2, 5, 431}, Db.Table("SELECT product_id, quantity, current_status, location_id FROM `return` WHERE id_return = @p0", id).Rows(0).ItemArray)
        Assert.Equal({other, 1, 5, 431}, Db.Table("SELECT product_id, quantity, current_status, location_id FROM `return` WHERE tracking_number = 'TRK-7451' AND id_return <> @p0", id).Rows(0).ItemArray)
        ' The added product enters with quantity 1, so 1 unit of it is expected at location 431.
        ' The edited return's 2 units stay with its own product.
        Assert.Equal(1, Db.Scalar("SELECT quantity FROM product_location WHERE product_id = @p0 AND location_id = 431", other))
    End Sub

    <Fact>
    Public Sub Status5NeedsTheStockRight()
        Dim product = NewProduct("DEV-RIGHT")
        Dim id = AddReturn(product, "DEV-RIGHT", "TRK-7501")
        Dim main = Start("menu_warehouse=1, warehouse_returns=1")
        Dim f = Edit(Search(main, "DEV-RIGHT"))
        f.ReturnStatusIdCB.SelectedValue = 5
        ' Without warehouse_changestock, the last message must be the privilege refusal and the
        ' status must stay 1.
        f.Button1.PerformClick()
        Assert.Equal("No tiene privilegios para modificar el inventario (warehouse_changestock=0)", Ui.Messages.Last())
        Assert.Equal(1, Db.Scalar("SELECT current_status FROM `return` WHERE id_return = @p0", id))
    End Sub

    <Fact>
    Public Sub TrackingSearchCreatesTheReturnOfTheSale()
        Dim product = NewProduct("DEV-TRK")
        NewSale(product, "ORD-7601", "TRK-7601")
        Dim main = Start()
        Dim f = DirectCast(OpenMenu(main.ReturnSearchbyTrackingNumberMenuItem), ReturnSearchbyTrackingNumber)
        f.TrackingNumberTxt.Text = "TRK-7601"
        ' Button1 searches sales by tracking number. The sale made by NewSale is expected as the
        ' single row.
        f.Button1.PerformClick()
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(7)
        ' One Yes is queued for the double click on column 7, which is expected to create the
        ' return and open it in the default ReturnsForm.
        Ui.Answers.Enqueue(DialogResult.Yes)
        Handler(f, "DataGridView1_CellDoubleClick", f.DataGridView1, New DataGridViewCellEventArgs(7, 0))
        Dim r = Db.Table("SELECT * FROM `return` WHERE reference_order_number = 'ORD-7601'").Rows(0)
        ' Expected product, channel 1, carrier 4, status 1, reason 5, state 7 and quantity 1.
        ' Carrier 4 differs from the sale's carrier 1.
        Assert.Equal({product, 1, 4, 1, 5, 7, 1}, {r("product_id"), r("channel_id"), r("carrier_id"), r("current_status"), r("reason_id"), r("merchandise_state_id"), r("quantity")})
        Assert.Equal(CStr(r("id_return")), Global.WeldeNex.My.MyProject.Forms.ReturnsForm.ReturnIdTXT.Text)
        ' Searching and double clicking a second time, with no Yes queued, must not add another
        ' return: the count for ORD-7601 stays 1.
        f.Button1.PerformClick()
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(7)
        Handler(f, "DataGridView1_CellDoubleClick", f.DataGridView1, New DataGridViewCellEventArgs(7, 0))
        Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM `return` WHERE reference_order_number = 'ORD-7601'"))
    End Sub

    <Fact>
    Public Sub TrackingSearchOfAMediationReturnTakesItsCarrier()
        Dim product = NewProduct("DEV-MED")
        NewSale(product, "ORD-7651", "TRK-7651")
        Db.Exec("DELETE FROM m_melimediations_shipping_details WHERE meli_oid = 'ORD-7651'")
        ' The mediation row ties order ORD-7651 to a return shipment with its own tracking number,
        ' RET-7651. Searching by that number must find the sale, and the return created from it
        ' must get carrier 5, not the sale's carrier 1.
        Db.Exec("INSERT INTO m_melimediations_shipping_details (meli_oid, type, tracking_number, tracking_method, status, sub_status) VALUES ('ORD-7651', 'return', 'RET-7651', 'DHL Express', 'shipped', '')")
        Dim f = DirectCast(OpenMenu(Start().ReturnSearchbyTrackingNumberMenuItem), ReturnSearchbyTrackingNumber)
        f.TrackingNumberTxt.Text = "RET-7651"
        f.Button1.PerformClick()
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(7)
        Ui.Answers.Enqueue(DialogResult.Yes)
        Handler(f, "DataGridView1_CellDoubleClick", f.DataGridView1, New DataGridViewCellEventArgs(7, 0))
        Assert.Equal(5, Db.Scalar("SELECT carrier_id FROM `return` WHERE reference_order_number = 'ORD-7651'"))
    End Sub

    <Fact>
    Public Sub PackageReceptionCreatesTheReturnOnce()
        Dim product = NewProduct("DEV-PKG")
        NewSale(product, "ORD-7701", "7701000001")
        Dim main = Start()
        Dim f = DirectCast(OpenMenu(main.WarehousePackageReceptionMenuItem), WarehousePackageReception)
        ' Enter on an empty box records nothing and creates no return.
        Dim counts = Function() Db.Table("SELECT (SELECT COUNT(*) FROM `return`), (SELECT COUNT(*) FROM return_package_reception)").Rows(0).ItemArray
        Dim before = counts()
        ' ChrW(Keys.Return) is character 13, the Enter key as a KeyPress event delivers it.
        Handler(f, "TrackingNumberTXT_KeyPress", f.TrackingNumberTXT, New KeyPressEventArgs(ChrW(Keys.Return)))
        Assert.Equal(before, counts())
        ' The same tracking number is scanned twice: one return is expected for the order, and two
        ' reception rows with status 2.
        For i = 1 To 2
            f.TrackingNumberTXT.Text = "7701000001"
            Handler(f, "TrackingNumberTXT_KeyPress", f.TrackingNumberTXT, New KeyPressEventArgs(ChrW(Keys.Return)))
        Next
        Dim r = Db.Table("SELECT * FROM `return` WHERE reference_order_number = 'ORD-7701'")
        Assert.Equal(1, r.Rows.Count)
        ' Expected product, carrier 5, status 2, reason 5 and state 7 for the return created by
        ' reception.
        Assert.Equal({product, 5, 2, 5, 7}, {r.Rows(0)("product_id"), r.Rows(0)("carrier_id"), r.Rows(0)("current_status"), r.Rows(0)("reason_id"), r.Rows(0)("merchandise_state_id")})
        Assert.Equal(2L, Db.Scalar("SELECT COUNT(*) FROM return_package_reception WHERE tracking_number = '7701000001' AND carrier_name = 'DHL' AND reception_status = 2"))
    End Sub

    <Fact>
    Public Sub SaleOrderDetailCreatesAReturn()
        Dim product = NewProduct("DEV-SOD")
        Dim sale = NewSale(product, "ORD-7801", "TRK-7801")
        Dim id = AddReturn(product, "DEV-SOD", "TRK-7801")
        ' Linking the existing return to the sale gives its list row an order that column 11 can
        ' open.
        Db.Exec("UPDATE `return` SET sale_order_id = @p0 WHERE id_return = @p1", sale, id)
        Dim main = Start()
        Dim list = Search(main, "DEV-SOD")
        list.DataGridView1.CurrentCell = list.DataGridView1.Rows(0).Cells(11)
        Ui.Dialogs.Enqueue(Sub(d)
                               ' The Yes is queued inside the dialog handler, just before
                               ' BtnCrearDev is clicked. The walk up the parents then selects the
                               ' button's TabPage first, as a user must bring that tab up before
                               ' clicking.
                               Ui.Answers.Enqueue(DialogResult.Yes)
                               Dim tab As Control = DirectCast(d, SaleOrderDetailForm).BtnCrearDev
                               Do Until TypeOf tab Is TabPage : tab = tab.Parent : Loop
                               DirectCast(tab.Parent, TabControl).SelectedTab = tab
                               DirectCast(d, SaleOrderDetailForm).BtnCrearDev.PerformClick()
                               d.Close()
                           End Sub)
        Handler(list, "DataGridView1_CellDoubleClick", list.DataGridView1, New DataGridViewCellEventArgs(11, 0))
        ' The new return is told apart from the pre-existing one by excluding its id.
        Dim r = Db.Table("SELECT * FROM `return` WHERE reference_order_number = 'ORD-7801' AND id_return <> @p0", id).Rows(0)
        Assert.Contains("Se creo correctamente la devolucion: " & r("id_return"), Ui.Messages)
        Assert.Equal({product, "TRK-7801", 1, 1, 7}, {r("product_id"), r("tracking_number"), r("current_status"), r("reason_id"), r("merchandise_state_id")})
    End Sub

    <Fact>
    Public Sub ExportWritesTheTickedRows()
        Dim product = NewProduct("DEV-EXP")
        AddReturn(product, "DEV-EXP", "TRK-7901")
        Dim id = AddReturn(product, "DEV-EXP", "TRK-7902")
        Dim list = Search(Start(), "DEV-EXP")
        Dim log = Opened()
        ' LinkUnselectAll clears the ticks Search set. Then only row 1, the second return (id), is
        ' ticked, so the export holds a header line and one data line starting "True;" and that
        ' id.
        Handler(list, "LinkUnselectAll_LinkClicked", list.LinkUnselectAll, Nothing)
        list.DataGridView1.Rows(1).Cells("chk").Value = True
        list.Button5.PerformClick()
        Assert.Equal({"Se exporto correctamente"}, Ui.Messages)
        ' The newest returns_*.txt in the export folder, by LastWriteTime, is taken as the file
        ' this export wrote.
        Dim file = New IO.DirectoryInfo("/MerchantExportRALVENOR/return").GetFiles("returns_*.txt").OrderBy(Function(f) f.LastWriteTime).Last()
        Dim lines = IO.File.ReadAllLines(file.FullName)
        Assert.Equal(2, lines.Length)
        Assert.StartsWith("chk;id_return;", lines(0))
        Assert.StartsWith("True;" & id & ";", lines(1))
        ' Pump(300) runs before the opener's log is read, so the log holds the export folder path
        ' by then.
        Pump(300)
        Assert.Equal({"/MerchantExportRALVENOR/return"}, IO.File.ReadAllLines(log))
    End Sub

End Class
