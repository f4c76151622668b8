Imports System.Diagnostics
Imports System.IO
Imports WeldeNex

''' <summary>
''' The database: the schema loads into an empty server (tables, the views, the
''' procedures, merchantu and merchantmx, the seed rows), every view runs, and the rules of each
''' stored procedure, called the way the program calls them.
''' The rows a test adds use ids of its own (products 9400xx, locations 94xx), removed first.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    ''' <summary>
    ''' Fixed ids in the 9400xx range: the finished bicycle, its frame and its wheel, which Clean
    ''' inserts again with costs 100, 40 and 10.
    ''' </summary>
    Private Const Finished As Integer = 940001
    Private Const Frame As Integer = 940002
    Private Const Wheel As Integer = 940003

    ''' <summary>
    ''' xUnit disposes each instance after its fact, so CloseProgram runs after every test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>
    ''' The exact set of views merchantdao must hold; the schema test compares it, sorted, with the
    ''' views the server lists, so an added or absent view fails.
    ''' </summary>
    Private Shared ReadOnly Views As String() = {
        "mu_v_accounts_payable", "mu_v_bitacoracompras_2", "mu_v_bitacoraventas_light", "mu_v_bitacoraventas_reload",
        "mu_v_invoice_info", "mu_v_locationinfo", "mu_v_meliitemvariation_3", "mu_v_paynote_detail", "mu_v_paynote_header",
        "mu_v_product_to_location", "mu_v_product_to_publicationinfo", "mu_v_productinfo", "mu_v_return_package_reception",
        "mu_v_returninfo", "mu_v_salestatustracking", "mu_v_stockmoves", "mu_v_transferdetailinfo", "mu_v_transferheaderinfo",
        "payment", "ralvenor_v_bitacora_payment_notes", "ralvenor_v_bitacora_quote", "ralvenor_v_bitacora_quote_ligth",
        "ralvenor_v_container_oc_product", "ralvenor_v_payment_container", "ralvenor_v_product_master",
        "ralvenor_v_purchase_order_detail", "ralvenor_v_purchase_order_detail_list", "ralvenor_v_purchase_order_header_list",
        "ralvenor_v_purchase_order_list", "ralvenor_v_quotelist", "ralvenor_v_reception_oc", "v_getOrderlistSalidasMenudeo", "v_getProductListFull_2",
        "v_getPurchaseOrderDetailByPOID2", "v_getPurchaseOrderHeaderByID", "v_getSaleOrderDetailList2", "v_getSaleOrderHeaderList",
        "v_supplierinfo"}

    ''' <summary>
    ''' Only presence is checked for these; the schema may hold other procedures too.
    ''' </summary>
    Private Shared ReadOnly Procedures As String() = {
        "SP_ProductStockUpdate_POReception", "SP_NewExtraction", "SP_MO_TransferProduction", "SP_MO_TransformProduction",
        "SP_MO_StatusChange", "SP_MO_Daily_Production_Costs", "SP_MO_plan_receipt_bom_and_po",
        "sp_calcular_fabricacion_con_inventario", "calcular_fabricables", "SP_ReturnManifestDetail"}

    ''' <summary>
    ''' The tables whose row counts must be the same in merchantdao and merchantu.
    ''' </summary>
    Private Shared ReadOnly MerchantuTables As String() = {
        "carrier", "customer", "product_avg_cost", "sale_order_header", "sale_order_payment_list", "sale_order_status",
        "sale_order_type", "shipping_label_info", "user"}

    ' ---------- helpers ----------

    Private Shared Function RepoRoot() As String
        ' Walks up from the test binaries to the first folder that holds db/start.sh; past the
        ' filesystem root it falls back to the working directory.
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, "db", "start.sh"))
            d = d.Parent
        End While
        If d Is Nothing Then Return Directory.GetCurrentDirectory()
        Return d.FullName
    End Function

    ''' <summary>Removes what an earlier run of these tests left, so each test starts from its own rows.</summary>
    Private Shared Sub Clean()
        ' Child rows go before the rows they refer to, and the three products are deleted last and
        ' inserted again at the end.
        Db.Exec("DELETE FROM stock_move WHERE product_id IN (@p0,@p1,@p2)", Finished, Frame, Wheel)
        Db.Exec("DELETE FROM product_location WHERE product_id IN (@p0,@p1,@p2) OR location_id BETWEEN 9400 AND 9499", Finished, Frame, Wheel)
        Db.Exec("DELETE FROM product_avg_cost WHERE product_id IN (@p0,@p1,@p2)", Finished, Frame, Wheel)
        Db.Exec("DELETE FROM purchase_order_detail WHERE product_id IN (@p0,@p1,@p2)", Finished, Frame, Wheel)
        Db.Exec("DELETE FROM purchase_order_header WHERE reference LIKE 'T94%'")
        ' Tracking and sale headers are deleted before sale_order_detail, because their subqueries
        ' find the orders through the detail rows; deleting the details first would leave those
        ' rows behind.
        Db.Exec("DELETE FROM sale_order_tracking WHERE sale_order_id IN (SELECT sale_order_id FROM sale_order_detail WHERE product_id IN (@p0,@p1,@p2))", Finished, Frame, Wheel)
        Db.Exec("DELETE FROM sale_order_header WHERE sale_order_id IN (SELECT sale_order_id FROM sale_order_detail WHERE product_id IN (@p0,@p1,@p2))", Finished, Frame, Wheel)
        Db.Exec("DELETE FROM sale_order_detail WHERE product_id IN (@p0,@p1,@p2)", Finished, Frame, Wheel)
        ' The manufacturing rows hang off manufacture_order_header, so costs, daily production and
        ' details go before the header that their subqueries join on.
        Db.Exec("DELETE FROM manufacture_daily_costs WHERE production_id IN (SELECT p.row_id FROM manufacture_daily_production AS p JOIN manufacture_order_header AS h ON h.manufacture_order_id = p.manufacture_order_id WHERE h.product_id = @p0)", Finished)
        Db.Exec("DELETE FROM manufacture_daily_production WHERE manufacture_order_id IN (SELECT manufacture_order_id FROM manufacture_order_header WHERE product_id = @p0)", Finished)
        Db.Exec("DELETE FROM manufacture_order_detail WHERE manufacture_order_id IN (SELECT manufacture_order_id FROM manufacture_order_header WHERE product_id = @p0)", Finished)
        Db.Exec("DELETE FROM manufacture_order_header WHERE product_id = @p0", Finished)
        Db.Exec("DELETE FROM manufacture_monthly_costs WHERE product_id = @p0", Finished)
        ' Rows that have no product id are marked with the text T94 instead and are deleted by
        ' that mark.
        Db.Exec("DELETE FROM manufacture_global_costs WHERE notes = 'T94'")
        Db.Exec("DELETE FROM manufacture_batch_output_plan WHERE product_id = @p0", Finished)
        Db.Exec("DELETE FROM manufacture_receipt_purchase_orders WHERE batch_id IN (SELECT batch_id FROM manufacture_receipt_batch WHERE batch_code = 'T94')")
        Db.Exec("DELETE FROM manufacture_receipt_batch WHERE batch_code = 'T94'")
        Db.Exec("DELETE FROM bom WHERE product_id = @p0", Finished)
        Db.Exec("DELETE FROM return_detail WHERE product_id IN (@p0,@p1,@p2)", Finished, Frame, Wheel)
        Db.Exec("DELETE FROM return_manifest WHERE batch = 'T94'")
        Db.Exec("DELETE FROM location WHERE location_id BETWEEN 9400 AND 9499")
        Db.Exec("DELETE FROM product WHERE product_id IN (@p0,@p1,@p2)", Finished, Frame, Wheel)
        ' Every test starts from these three products with inventory_qty 0 and fixed costs,
        ' whatever an earlier run changed.
        Db.Exec("INSERT INTO product (product_id, product_name, seller_sku, supplier_id, active, inventory_qty, cost_tax_exc, date_add) VALUES " &
                "(@p0, 'Bicicleta T94', 'T94-BICI', 1, 1, 0, 100, NOW()), (@p1, 'Cuadro T94', 'T94-CUADRO', 1, 1, 0, 40, NOW()), " &
                "(@p2, 'Rueda T94', 'T94-RUEDA', 1, 1, 0, 10, NOW())", Finished, Frame, Wheel)
    End Sub

    ''' <summary>A command for the program's ModelMain with @p0, @p1 … bound to args.</summary>
    Private Shared Function Command(sql As String, ParamArray args() As Object) As MySqlCommand
        ' Parameters are named by position: the first arg binds @p0, the second @p1 and so on; no
        ' connection is attached to the command here.
        Dim cmd As New MySqlCommand(sql)
        For i = 0 To args.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, args(i))
        Next
        Return cmd
    End Function

    Private Shared Function Qty(productId As Integer, locationId As Integer) As Decimal
        ' IFNULL(SUM(...), 0) gives 0 when the product has no row at that location and adds the
        ' rows up when there are several.
        Return CDec(Db.Scalar("SELECT IFNULL(SUM(quantity), 0) FROM product_location WHERE product_id = @p0 AND location_id = @p1", productId, locationId))
    End Function

    ''' <summary>
    ''' lines holds pairs of product id and quantity, so its count must be even: (Frame, 6, Wheel,
    ''' 20) makes two lines.
    ''' </summary>
    Private Shared Function NewPurchaseOrder(reference As String, ParamArray lines() As Integer) As Integer
        Dim po = CInt(Db.Exec("INSERT INTO purchase_order_header (supplier_id, purchase_order_status_id, reference, user_id, date_created) VALUES (1, 1, @p0, 0, NOW())", reference))
        For i = 0 To lines.Length - 1 Step 2
            ' Each line costs 10 before tax and starts at status 1, like its header.
            Db.Exec("INSERT INTO purchase_order_detail (purchase_order_id, product_id, quantity, unit_cost_tax_exc, purchase_order_status_id, date_add) VALUES (@p0, @p1, @p2, 10, 1, NOW())",
                    po, lines(i), lines(i + 1))
        Next
        Return po
    End Function

    ' ---------- the schema ----------

    <Fact>
    Public Sub SchemaLoadsIntoAnEmptyServerAndEveryViewRuns()
        Dim basePort = Environment.GetEnvironmentVariable("DB_PORT")
        ' The schema server runs 50 ports above DB_PORT (3308 when unset, so 3358), so it does not
        ' take DB_PORT's own port.
        Dim port = If(String.IsNullOrEmpty(basePort), 3308, CInt(basePort)) + 50
        Dim dir = Path.Combine(Path.GetTempPath(), "weldenex-schema-test-" & port)
        ' A folder left by an earlier run has its server stopped, if the pid file remains, and is
        ' then removed, so start.sh loads into an empty directory.
        If Directory.Exists(dir) Then
            If File.Exists(Path.Combine(dir, "mysqld.pid")) Then StopServer(dir)
            Directory.Delete(dir, True)
        End If
        ' start.sh gets the port and data folder through environment variables; the test waits at
        ' most 180 s and needs exit code 0 before it connects.
        Dim psi As New ProcessStartInfo("bash", "db/start.sh") With {.UseShellExecute = False, .WorkingDirectory = RepoRoot()}
        psi.EnvironmentVariables("DB_PORT") = CStr(port)
        psi.EnvironmentVariables("DB_DIR") = dir
        Using p = Process.Start(psi)
            Assert.True(p.WaitForExit(180000), "db/start.sh did not finish")
            Assert.Equal(0, p.ExitCode)
        End Using
        Try
            ' Allow User Variables lets the connector pass statements that use @variables, and
            ' Convert Zero Datetime turns zero dates into DateTime values instead of errors.
            Dim cs = "server=127.0.0.1;port=" & port & ";user id=weldenex;password=weldenex;database=merchantdao;SslMode=None;Allow User Variables=True;Convert Zero Datetime=True"
            Using conn As New MySqlConnection(cs)
                conn.Open()
                ' q loads any query into a DataTable; n reads the first cell of its first row as a
                ' count.
                Dim q = Function(sql As String) As DataTable
                            Dim dt As New DataTable
                            Using cmd As New MySqlCommand(sql, conn)
                                dt.Load(cmd.ExecuteReader())
                            End Using
                            Return dt
                        End Function
                Dim n = Function(sql As String) CLng(q(sql).Rows(0)(0))

                ' At least 123 base tables are needed; more are allowed.
                Assert.True(n("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = 'merchantdao' AND table_type = 'BASE TABLE'") >= 123)
                Dim actual = q("SELECT table_name FROM information_schema.views WHERE table_schema = 'merchantdao'").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
                ' Both lists are sorted ordinally, so a name in a different case does not match.
                Assert.Equal(Views.OrderBy(Function(v) v, StringComparer.Ordinal), actual.OrderBy(Function(v) v, StringComparer.Ordinal))
                ' Every view runs, in the case the code writes it.
                For Each v In Views
                    ' LIMIT 1 is enough: a view that refers to something that does not exist fails
                    ' when it runs, even with no rows.
                    q("SELECT * FROM `" & v & "` LIMIT 1")
                Next
                Dim routines = q("SELECT routine_name FROM information_schema.routines WHERE routine_schema = 'merchantdao' AND routine_type = 'PROCEDURE'").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList()
                ' Only presence is checked for each procedure; their behaviour is tested below.
                For Each sp In Procedures
                    Assert.Contains(sp, routines)
                Next
                ' The unique key the monthly costs upsert relies on.
                Assert.Equal(1L, n("SELECT COUNT(DISTINCT index_name) FROM information_schema.statistics WHERE table_schema = 'merchantdao' AND table_name = 'manufacture_monthly_costs' AND non_unique = 0 AND index_name <> 'PRIMARY'"))

                ' merchantu: the nine tables the library reads, each showing merchantdao's rows.
                For Each t In MerchantuTables
                    ' For each table the counts must agree; an empty table passes with 0 = 0.
                    Assert.Equal(n("SELECT COUNT(*) FROM merchantdao.`" & t & "`"), n("SELECT COUNT(*) FROM merchantu.`" & t & "`"))
                Next
                ' merchantmx: the receiving locations the intercompany screens list, and the reception procedure.
                Assert.Equal(3L, n("SELECT COUNT(*) FROM merchantmx.mu_v_locationinfo WHERE location_id IN (4,398,430) AND warehouse_active = 1"))
                ' The reception procedure must also exist under merchantmx, since ModelPurchase's
                ' call starts there.
                Assert.Equal(1L, n("SELECT COUNT(*) FROM information_schema.routines WHERE routine_schema = 'merchantmx' AND routine_name = 'SP_ProductStockUpdate_POReception'"))

                ' Seed rows: the fixed ids the code names, no user.
                Assert.Equal(7L, n("SELECT COUNT(*) FROM warehouse WHERE warehouse_id IN (1,3,11,28,33,43,53)"))
                ' Seed locations include 4196, 4197, 4589 and 431's warehouse, which the
                ' manufacturing and return tests below use.
                Assert.Equal(8L, n("SELECT COUNT(*) FROM location WHERE location_id IN (4,36,397,398,430,4196,4197,4589)"))
                Assert.Equal(1L, n("SELECT COUNT(*) FROM product WHERE product_id = 30100"))
                Assert.Equal(3L, n("SELECT COUNT(*) FROM customer WHERE customer_id IN (1,23,27)"))
                Assert.Equal(1L, n("SELECT COUNT(*) FROM supplier WHERE supplier_id = 54"))
                Assert.Equal(1L, n("SELECT COUNT(*) FROM carrier WHERE carrier_id = 6"))
                Assert.Equal(0L, n("SELECT COUNT(*) FROM `user`"))
                ' The purchase order statuses the reception test moves through (1, 2 and 3) are
                ' checked here, except status 3.
                Assert.Equal(5L, n("SELECT COUNT(*) FROM purchase_order_status WHERE purchase_order_status_id IN (1,2,8,9,10)"))
                Assert.Equal(4L, n("SELECT COUNT(*) FROM sale_order_status WHERE sale_order_status_id IN (1,3,6,13)"))
                ' Outside services point at the local stand-in server.
                Assert.Equal(0L, n("SELECT COUNT(*) FROM m_configuration WHERE `value` LIKE 'http%' AND `value` NOT LIKE 'http://127.0.0.1:8099/%'"))
                ' INTERCO_TME is stored as the text 0.05; the extraction test sees the same rate
                ' as tasa_interco on the sale line.
                Assert.Equal("0.05", CStr(q("SELECT `value` FROM m_configuration WHERE `name` = 'INTERCO_TME'").Rows(0)(0)))
            End Using
        Finally
            ' The server is stopped and its folder removed even when an assertion fails; an
            ' IOException from the delete is swallowed so it does not replace the test's own
            ' result.
            StopServer(dir)
            Try
                Directory.Delete(dir, True)
            Catch ex As IOException
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Kills the server whose id is in mysqld.pid and waits up to 30 s; without a pid file there is
    ''' nothing to stop.
    ''' </summary>
    Private Shared Sub StopServer(dir As String)
        Dim pidFile = Path.Combine(dir, "mysqld.pid")
        If Not File.Exists(pidFile) Then Return
        ' GetProcessById throws ArgumentException when no such process is running, which is taken
        ' as the server having stopped.
        Dim pid = CInt(File.ReadAllText(pidFile).Trim())
        Try
            Dim server = Process.GetProcessById(pid)
            server.Kill()
            server.WaitForExit(30000)
        Catch ex As ArgumentException
            ' already gone
        End Try
    End Sub

    ' ---------- stored procedures ----------

    <Fact>
    Public Sub POReceptionMovesStockCountsTheLineAndAveragesTheCost()
        ' Clean comes first, since rows left by an earlier run with the same fixed ids would
        ' change the quantities and counts.
        Clean()
        ' An order for 10 frames, at status 1.
        Dim po = NewPurchaseOrder("T94-PO", Frame, 10)
        ' The program's path: ModelPurchase hands the reception to merchantmx, whose procedure hands on to merchantdao.
        ModelPurchase._Call_SP_ProductStockUpdate_POReception(po, Frame, 6, 4, 433, 40D, 2D, 1D, 0.5D, 0D, 0D, 17D, "PED-T94", "G1-T94")
        ' 6 of the 10 arrive at location 433 from location 4 at cost 40.
        Assert.Equal(6D, Qty(Frame, 433))
        Dim line = Db.Table("SELECT quantity_rec, purchase_order_status_id, pedimento FROM purchase_order_detail WHERE purchase_order_id = @p0", po).Rows(0)
        ' The line counts 6 received and moves to status 3, and the header follows; status 2 comes
        ' only once the line is complete, as below.
        Assert.Equal(6, CInt(line("quantity_rec")))
        Assert.Equal(3, CInt(line("purchase_order_status_id")))
        Assert.Equal("PED-T94", CStr(line("pedimento")))
        Assert.Equal(3, CInt(Db.Scalar("SELECT purchase_order_status_id FROM purchase_order_header WHERE purchase_order_id = @p0", po)))
        ' The move's fields follow the call's arguments: the order id as source, 6 units,
        ' locations 4 and 433, c1 40, c4 0.5, tc1 17 and both pedimento values.
        Dim move = Db.Table("SELECT move_type_id, source, quantity, source_location_id, destination_location_id, c1, c4, pedimento_org, pedimento_g1, tc1 FROM stock_move WHERE product_id = @p0", Frame).Rows(0)
        Assert.Equal(1, CInt(move("move_type_id")))
        Assert.Equal(CStr(po), CStr(move("source")))
        Assert.Equal(6D, CDec(move("quantity")))
        Assert.Equal(4, CInt(move("source_location_id")))
        Assert.Equal(433, CInt(move("destination_location_id")))
        Assert.Equal(40D, CDec(move("c1")))
        Assert.Equal(0.5D, CDec(move("c4")))
        Assert.Equal("PED-T94", CStr(move("pedimento_org")))
        Assert.Equal("G1-T94", CStr(move("pedimento_g1")))
        Assert.Equal(17D, CDec(move("tc1")))
        ' The location row keeps the costs it was created with.
        Assert.Equal(40D, CDec(Db.Scalar("SELECT c1 FROM product_location WHERE product_id = @p0 AND location_id = 433", Frame)))

        ' The rest arrives at another cost: the line is complete, the order received, the average cost weighted.
        ModelPurchase._Call_SP_ProductStockUpdate_POReception(po, Frame, 4, 4, 433, 50D, 2D, 1D, 0.5D, 0D, 0D, 17D, "PED-T94", "G1-T94")
        ' The remaining 4 arrive at cost 50, bringing the location to 6 + 4 = 10.
        Assert.Equal(10D, Qty(Frame, 433))
        Assert.Equal(2, CInt(Db.Scalar("SELECT purchase_order_status_id FROM purchase_order_detail WHERE purchase_order_id = @p0", po)))
        Assert.Equal(2, CInt(Db.Scalar("SELECT purchase_order_status_id FROM purchase_order_header WHERE purchase_order_id = @p0", po)))
        ' inventory_qty and qty_onhand on the product both reach 10.
        Assert.Equal(10, CInt(Db.Scalar("SELECT inventory_qty FROM product WHERE product_id = @p0", Frame)))
        Assert.Equal(10, CInt(Db.Scalar("SELECT qty_onhand FROM product WHERE product_id = @p0", Frame)))
        ' The newest average is taken; when rows share a timestamp, ORDER BY cpp1 DESC picks the
        ' higher one.
        Dim cost = Db.Table("SELECT cpp1, avg_cost FROM product_avg_cost WHERE product_id = @p0 ORDER BY date_created DESC, cpp1 DESC LIMIT 1", Frame).Rows(0)
        Assert.Equal(44D, CDec(cost("cpp1")))                 ' (6 x 40 + 4 x 50) / 10
        Assert.Equal(47.5D, CDec(cost("avg_cost")))           ' 44 + 2 + 1 + 0.5

        ' What the reception wrote shows in the lists that read it.
        Assert.Equal(10D, CDec(Db.Scalar("SELECT quantity FROM mu_v_product_to_location WHERE product_id = @p0 AND location_id = 433", Frame)))
        ' Two moves carry this order as source, one per reception.
        Assert.Equal(2L, CLng(Db.Scalar("SELECT COUNT(*) FROM mu_v_stockmoves WHERE product_id = @p0 AND source = @p1", Frame, CStr(po))))
        Assert.Equal(10, CInt(Db.Scalar("SELECT quantity_received FROM ralvenor_v_purchase_order_header_list WHERE purchase_order_id = @p0", po)))
        Assert.Equal(10, CInt(Db.Scalar("SELECT qty_available_mkz FROM mu_v_productinfo WHERE product_id = @p0", Frame)))
    End Sub

    <Fact>
    Public Sub POReceptionOfNothingIsRefusedAndMovesNothing()
        ' A quantity of 0 must raise a MySqlException whose message contains "mayor a cero",
        ' leaving stock and moves unchanged.
        Clean()
        Dim po = NewPurchaseOrder("T94-PO0", Frame, 10)
        Dim ex = Assert.ThrowsAny(Of MySqlException)(Sub() ModelPurchase._Call_SP_ProductStockUpdate_POReception(po, Frame, 0, 4, 433, 40D, 0D, 0D, 0D, 0D, 0D, 0D, "P", "G"))
        Assert.Contains("mayor a cero", ex.Message)
        Assert.Equal(0D, Qty(Frame, 433))
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM stock_move WHERE product_id = @p0", Frame)))
    End Sub

    <Fact>
    Public Sub NewExtractionCreatesTheSaleOrderItReturns()
        Clean()
        ' A container location in warehouse 28 holding 7 bicycles at costs 12.5, 1, 2 and 3.
        Db.Exec("INSERT INTO location (location_id, warehouse_id, location_name, location_type_id, active, is_return, is_scrap) VALUES (9401, 28, 'T94-CONT', 1, 1, 0, 0)")
        Db.Exec("INSERT INTO product_location (location_id, product_id, quantity, c1, c2, c3, c4, date_creation) VALUES (9401, @p0, 7, 12.5, 1, 2, 3, NOW())", Finished)
        ' As SaleOrderExtractionBatch calls it: the scalar is the new sale order.
        Dim cmd As New MySqlCommand("CALL SP_NewExtraction(@contenedor, @pedimento, @almacen, @sku, @cantidad, @usuario)")
        ' Every value is passed as text, quantity and user included, and the SKU parameter gets
        ' the product id.
        cmd.Parameters.AddWithValue("@contenedor", "T94-CONT")
        cmd.Parameters.AddWithValue("@pedimento", "PED-T94")
        cmd.Parameters.AddWithValue("@almacen", "CEDIS")
        cmd.Parameters.AddWithValue("@sku", CStr(Finished))
        cmd.Parameters.AddWithValue("@cantidad", "3")
        cmd.Parameters.AddWithValue("@usuario", "0")
        ' _execScalar returns the first cell of the procedure's result, which must be the new sale
        ' order id.
        Dim saleOrderId = CInt(ModelMain._execScalar(cmd))
        Assert.True(saleOrderId > 0)
        Dim h = Db.Table("SELECT customer_id, sale_order_type_id, sale_order_status_id, reference_order_number, num_contenedor, pedimento_original, warehouse_id FROM sale_order_header WHERE sale_order_id = @p0", saleOrderId).Rows(0)
        ' Customer 1, type 4 and status 1 come from the procedure itself; container, pedimento and
        ' warehouse 28 come from the inputs and the container's location.
        Assert.Equal(1, CInt(h("customer_id")))
        Assert.Equal(4, CInt(h("sale_order_type_id")))
        Assert.Equal(1, CInt(h("sale_order_status_id")))
        Assert.Equal("T94-CONT", CStr(h("num_contenedor")))
        Assert.Equal("PED-T94", CStr(h("pedimento_original")))
        Assert.Equal(28, CInt(h("warehouse_id")))
        Dim d = Db.Table("SELECT product_id, quantity, c1, c4, tasa_interco FROM sale_order_detail WHERE sale_order_id = @p0", saleOrderId).Rows(0)
        Assert.Equal(Finished, CInt(d("product_id")))
        Assert.Equal(3, CInt(d("quantity")))
        ' The line takes c1 12.5 and c4 3 from the container's stock row, and the 0.05 rate
        ' configured under INTERCO_TME.
        Assert.Equal(12.5D, CDec(d("c1")))
        Assert.Equal(3D, CDec(d("c4")))
        Assert.Equal(0.05D, CDec(d("tasa_interco")))
        ' One tracking row at status 1 is written with the order.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM sale_order_tracking WHERE sale_order_id = @p0 AND sale_order_status_id = 1", saleOrderId)))
        ' The order shows in the sale lists.
        Dim row = Db.Table("SELECT customer_name, status_name, product_name, warehouse_name FROM v_getSaleOrderDetailList2 WHERE sale_order_id = @p0", saleOrderId).Rows(0)
        Assert.Equal("MX-Lormelix", CStr(row("customer_name")))
        Assert.Equal("Pendiente", CStr(row("status_name")))
        Assert.Equal("Bicicleta T94", CStr(row("product_name")))
        Assert.Equal("CEDIS Merchant", CStr(row("warehouse_name")))
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM mu_v_bitacoraventas_light WHERE sale_order_id = @p0", saleOrderId)))
    End Sub

    <Fact>
    Public Sub ManufacturingOrderMovesPartsThenProductAndComputesItsCosts()
        Clean()
        ' Parts on hand in the parts location of the Toluca plant.
        Db.Exec("INSERT INTO product_location (location_id, product_id, quantity, date_creation) VALUES (4196, @p0, 10, NOW()), (4196, @p1, 20, NOW())", Frame, Wheel)
        ' Average costs of 40 for the frame and 10 for the wheel; the daily costing uses them as
        ' part costs.
        Db.Exec("INSERT INTO product_avg_cost (product_id, avg_cost, cpp1, cpp2, cpp3, cpp4, date_created) VALUES (@p0, 40, 40, 0, 0, 0, NOW()), (@p1, 10, 10, 0, 0, 0, NOW())", Frame, Wheel)
        ' An order for 5 bicycles; its detail rows need 1 frame and 2 wheels per unit.
        Dim mo = CInt(Db.Exec("INSERT INTO manufacture_order_header (product_id, work_center_id, quantity, manufacture_order_status_id, date_created, user_id) VALUES (@p0, 1, 5, 1, NOW(), 0)", Finished))
        Db.Exec("INSERT INTO manufacture_order_detail (manufacture_order_id, ckd_id, ckd_unit_quantity, date_created) VALUES (@p0, @p1, 1, NOW()), (@p0, @p2, 2, NOW())", mo, Frame, Wheel)

        ' MOCreate: the parts of the whole order go to production.
        Assert.True(ModelMain._InsertUpdateData(Command("CALL SP_MO_TransferProduction(@p0);", mo)))
        ' The transfer moves quantity x need from 4196 to 4589: frames 5 x 1 leaves 5 of 10,
        ' wheels 5 x 2 leaves 10 of 20, and the order goes to status 2.
        Assert.Equal(5D, Qty(Frame, 4196))
        Assert.Equal(5D, Qty(Frame, 4589))
        Assert.Equal(10D, Qty(Wheel, 4196))
        Assert.Equal(10D, Qty(Wheel, 4589))
        Assert.Equal(2, CInt(Db.Scalar("SELECT manufacture_order_status_id FROM manufacture_order_header WHERE manufacture_order_id = @p0", mo)))
        ' A second transfer of the same order is refused.
        Assert.ThrowsAny(Of MySqlException)(Sub() Db.Exec("CALL SP_MO_TransferProduction(@p0)", mo))
        ' The refused second call leaves production stock at 5 frames.
        Assert.Equal(5D, Qty(Frame, 4589))

        ' MOProductivityForm: a day's production of 3 units, 2 operators x 4 hours at 50 per hour.
        Db.Exec("INSERT INTO manufacture_global_costs (parameter_name, `value`, effective_date, notes, created_at, user_id) VALUES ('Costo por Hora', 50, '2000-01-01', 'T94', NOW(), 0)")
        ' Monthly costs of 1, 2 and 3 for the current period, written as YYYYMM from CURDATE,
        ' which the daily costing reads per unit.
        Db.Exec("INSERT INTO manufacture_monthly_costs (product_id, period, warehouse_cost, indirect_cost, shipping_cost, created_at, user_id) VALUES (@p0, DATE_FORMAT(CURDATE(), '%Y%m'), 1, 2, 3, NOW(), 0)", Finished)
        ' The daily production row's id is what the transform and costing procedures take.
        Dim day = CInt(Db.Exec("INSERT INTO manufacture_daily_production (manufacture_order_id, production_date, produced_quantity, operators_count, hours_invested, date_created, user_id) VALUES (@p0, CURDATE(), 3, 2, 4, NOW(), 0)", mo))
        Assert.True(ModelMain._InsertUpdateData(Command("CALL SP_MO_TransformProduction(@p0);", day)))
        Assert.Equal(2D, Qty(Frame, 4589))       ' 5 - 3 x 1
        Assert.Equal(4D, Qty(Wheel, 4589))       ' 10 - 3 x 2
        ' The 3 finished bicycles go to location 4197.
        Assert.Equal(3D, Qty(Finished, 4197))
        Assert.True(ModelMain._InsertUpdateData(Command("CALL SP_MO_StatusChange(@p0);", mo)))
        Dim h = Db.Table("SELECT manufacture_order_status_id, actual_start, actual_end FROM manufacture_order_header WHERE manufacture_order_id = @p0", mo).Rows(0)
        ' With 3 of 5 made the order stays at status 2: started, not ended.
        Assert.Equal(2, CInt(h("manufacture_order_status_id")))
        Assert.False(IsDBNull(h("actual_start")))
        Assert.True(IsDBNull(h("actual_end")))
        Assert.True(ModelMain._InsertUpdateData(Command("CALL SP_MO_Daily_Production_Costs(@p0);", day)))
        Dim c = Db.Table("SELECT * FROM manufacture_daily_costs WHERE production_id = @p0", day).Rows(0)
        Assert.Equal(50D, CDec(c("hourly_cost")))
        ' Labour is operators x hours x hourly cost: 2 x 4 x 50 = 400, and 400 / 3 units =
        ' 133.3333 per unit.
        Assert.Equal(400D, CDec(c("total_labor_cost")))
        Assert.Equal(133.3333D, CDec(c("labor_cost_per_unit")))
        Assert.Equal(60D, CDec(c("part_cost_per_unit")))        ' 1 x 40 + 2 x 10
        Assert.Equal(1D, CDec(c("warehouse_cost_per_unit")))
        Assert.Equal(2D, CDec(c("indirect_cost_per_unit")))
        Assert.Equal(3D, CDec(c("shipping_cost_per_unit")))
        ' c1 is labour plus parts, 133.3333 + 60 = 193.3333; c2 adds warehouse and indirect, + 1 +
        ' 2 = 196.3333; c3 adds shipping, + 3 = 199.3333.
        Assert.Equal(193.3333D, CDec(c("c1")))
        Assert.Equal(196.3333D, CDec(c("c2")))
        Assert.Equal(199.3333D, CDec(c("c3")))
        ' Costing again (MOProductivyTraza "ReCostear") replaces the row.
        Db.Exec("CALL SP_MO_Daily_Production_Costs(@p0)", day)
        ' Costing the same day again leaves one row for it, not two.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM manufacture_daily_costs WHERE production_id = @p0", day)))

        ' The last 2 units finish the order.
        Dim day2 = CInt(Db.Exec("INSERT INTO manufacture_daily_production (manufacture_order_id, production_date, produced_quantity, operators_count, hours_invested, date_created, user_id) VALUES (@p0, CURDATE(), 2, 1, 2, NOW(), 0)", mo))
        Db.Exec("CALL SP_MO_TransformProduction(@p0)", day2)
        Db.Exec("CALL SP_MO_StatusChange(@p0)", mo)
        ' Production stock runs out: frames 5 - 3 - 2 = 0, wheels 10 - 6 - 4 = 0, and all 5
        ' bicycles are at 4197.
        Assert.Equal(0D, Qty(Frame, 4589))
        Assert.Equal(0D, Qty(Wheel, 4589))
        Assert.Equal(5D, Qty(Finished, 4197))
        h = Db.Table("SELECT manufacture_order_status_id, actual_end FROM manufacture_order_header WHERE manufacture_order_id = @p0", mo).Rows(0)
        ' With every unit made, the order moves to status 3 and gets its actual_end.
        Assert.Equal(3, CInt(h("manufacture_order_status_id")))
        Assert.False(IsDBNull(h("actual_end")))
        ' Out of the parts location and into production, for each of the two CKD.
        Assert.Equal(4L, CLng(Db.Scalar("SELECT COUNT(*) FROM stock_move WHERE product_id IN (@p0, @p1) AND move_type_id = 7 AND source = @p2", Frame, Wheel, CStr(mo))))
    End Sub

    <Fact>
    Public Sub MonthlyCostsUpsertKeepsOneRowPerProductAndPeriod()
        Clean()
        ' The second insert hits the unique key the schema test checks and updates warehouse_cost
        ' from 5 to 7 instead of adding a row.
        Dim sql = "INSERT INTO manufacture_monthly_costs (product_id, period, warehouse_cost, indirect_cost, shipping_cost, created_at, user_id) " &
                  "VALUES (@p0, '202401', @p1, 1, 1, NOW(), 0) ON DUPLICATE KEY UPDATE warehouse_cost = @p1"
        Db.Exec(sql, Finished, 5)
        Db.Exec(sql, Finished, 7)
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM manufacture_monthly_costs WHERE product_id = @p0", Finished)))
        Assert.Equal(7D, CDec(Db.Scalar("SELECT warehouse_cost FROM manufacture_monthly_costs WHERE product_id = @p0", Finished)))
    End Sub

    <Fact>
    Public Sub BatchReportsCompareTheBillOfMaterialsWithThePurchaseOrders()
        Clean()
        ' The bill of materials: 1 frame and 2 wheels per bicycle.
        Db.Exec("INSERT INTO bom (product_id, ckd_id, quantity, date_created, user_id) VALUES (@p0, @p1, 1, NOW(), 0), (@p0, @p2, 2, NOW(), 0)", Finished, Frame, Wheel)
        Dim batch = CInt(Db.Exec("INSERT INTO manufacture_receipt_batch (batch_code, name, created_at, user_id) VALUES ('T94', 'Lote T94', NOW(), 0)"))
        ' One order with 6 frames, of which 5 are marked received, and 20 wheels, none received;
        ' the plan asks for 8 bicycles.
        Dim po = NewPurchaseOrder("T94C", Frame, 6, Wheel, 20)
        Db.Exec("UPDATE purchase_order_detail SET quantity_rec = 5 WHERE purchase_order_id = @p0 AND product_id = @p1", po, Frame)
        Db.Exec("INSERT INTO manufacture_receipt_purchase_orders (batch_id, purchase_order_id, created_at, user_id) VALUES (@p0, @p1, NOW(), 0)", batch, po)
        Db.Exec("INSERT INTO manufacture_batch_output_plan (batch_id, product_id, expected_quantity, created_at, user_id) VALUES (@p0, @p1, 8, NOW(), 0)", batch, Finished)
        ' 1 frame on hand in the parts location 4196; the wheel has none.
        Db.Exec("INSERT INTO product_location (location_id, product_id, quantity, date_creation) VALUES (4196, @p0, 1, NOW())", Frame)

        ' MOBatchReceiptReport: one row per CKD, req_<sku>, po_<reference>_<order>, totals and difference.
        Dim report = ModelMain._GetDataSet(Command("CALL SP_MO_plan_receipt_bom_and_po(@p0);", batch), "ds_dataresult").Tables(0)
        ' Column names come from the data: req_ plus the finished SKU, and po_ plus the order's
        ' reference and id.
        Assert.Equal(2, report.Rows.Count)
        Dim frameRow = report.Select("ckd_id = " & Frame)(0)
        ' Frame: 8 x 1 = 8 required against 5 received, difference 5 - 8 = -3.
        Assert.Equal(8D, CDec(frameRow("req_T94-BICI")))
        Assert.Equal(8D, CDec(frameRow("req_total")))
        Assert.Equal(5D, CDec(frameRow("po_T94C_" & po)))       ' the confirmed (received) quantity
        Assert.Equal(-3D, CDec(frameRow("diferencia")))
        Dim wheelRow = report.Select("ckd_id = " & Wheel)(0)
        ' Wheel: 8 x 2 = 16 required against 20 ordered, difference 20 - 16 = 4.
        Assert.Equal(16D, CDec(wheelRow("req_total")))
        Assert.Equal(20D, CDec(wheelRow("po_T94C_" & po)))      ' not received yet: the ordered quantity
        Assert.Equal(4D, CDec(wheelRow("diferencia")))

        ' MOBatchReceiptMissingCkds: per CKD what the orders and the parts stock allow.
        Dim ckds = ModelMain._GetDataSet(Command("CALL calcular_fabricables(@p0, @p1);", Finished, batch), "ds_dataresult").Tables(0)
        Dim f = ckds.Select("ckd_id = " & Frame)(0)
        Assert.Equal("T94-CUADRO", CStr(f("seller_sku_ckd")))
        ' Frame: 5 on order plus 1 on hand = 6, and at 1 per bicycle that allows 6; the wheel's 20
        ' + 0 at 2 per bicycle allows 10.
        Assert.Equal(1D, CDec(f("requerido")))
        Assert.Equal(5, Convert.ToInt32(f("po_quantity")))
        Assert.Equal(1, Convert.ToInt32(f("inv_disponible")))
        Assert.Equal(6, Convert.ToInt32(f("total")))
        Assert.Equal(6, Convert.ToInt32(f("max_fabricable_parcial")))
        Assert.Equal(10, Convert.ToInt32(ckds.Select("ckd_id = " & Wheel)(0)("max_fabricable_parcial")))

        ' MOBatchReceiptEdit: the frame limits the plan of 8 to 6 units; one CKD short; coverage (6/8 + 1) / 2.
        Dim cmd As New MySqlCommand("CALL sp_calcular_fabricacion_con_inventario(@product_id, @batch_id);")
        cmd.Parameters.AddWithValue("@product_id", Finished)
        cmd.Parameters.AddWithValue("@batch_id", batch)
        Dim r = ModelMain._GetDataSet(cmd, "sp_result").Tables(0).Rows(0)
        ' The wheel's 10 exceeds the plan of 8 and counts as full cover, 1, so only the frame is
        ' short.
        Assert.Equal(6, CInt(r("unidades_fabricables")))
        Assert.Equal(1, CInt(r("ckds_faltantes_count")))
        Assert.Equal(87.5D, Math.Round(CDec(r("porcentaje_avance_promedio")), 2))
    End Sub

    <Fact>
    Public Sub ReturnManifestSyncPutsTheReturnedGoodsBackOnce()
        Clean()
        ' A return line for 2 bicycles and a manifest for warehouse 28, both on tracking number
        ' T94-RET.
        Db.Exec("INSERT INTO return_detail (id_return, product_id, quantity, trackingNumber_forward, trackingNumber_return) VALUES (9401, @p0, 2, 'T94-FWD', 'T94-RET')", Finished)
        Db.Exec("INSERT INTO return_manifest (batch, carrier_id, date_created, trackingnumber_return, user_id, warehouse_id) VALUES ('T94', 1, NOW(), 'T94-RET', 0, 28)")
        ' The stock at 431 is read first, so the assert checks the change rather than a total.
        Dim before = Qty(Finished, 431)
        ' As DetalleEmbarque calls it: CommandType.StoredProcedure with in_batch and in_guia.
        For i = 1 To 2
            Using conn As New MySqlConnection(ModelMain.ConnectionString)
                conn.Open()
                Using cmd As New MySqlCommand("SP_ReturnManifestDetail", conn) With {.CommandType = CommandType.StoredProcedure}
                    cmd.Parameters.Add(New MySqlParameter("in_batch", MySqlDbType.VarString) With {.Value = "T94"})
                    cmd.Parameters.Add(New MySqlParameter("in_guia", MySqlDbType.VarString) With {.Value = "T94-RET"})
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Next
        ' Into the return location of the manifest's warehouse, once.
        Assert.Equal(before + 2D, Qty(Finished, 431))
        ' One return move of type 5, with the return id 9401 as its source.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM stock_move WHERE product_id = @p0 AND move_type_id = 5 AND source = '9401'", Finished)))
        ' Every T94 manifest row ends up with date_sync set.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM return_manifest WHERE batch = 'T94' AND date_sync IS NULL")))
    End Sub

    <Fact>
    Public Sub MerchantuAndMerchantmxReadTheSameData()
        Clean()
        ' A row written in merchantdao reads back at once through merchantu.
        Db.Exec("INSERT INTO product_avg_cost (product_id, avg_cost, cpp1, cpp2, cpp3, cpp4, date_created) VALUES (@p0, 12.5, 12.5, 0, 0, 0, NOW())", Finished)
        Assert.Equal(12.5D, CDec(Db.Scalar("SELECT avg_cost FROM merchantu.product_avg_cost WHERE product_id = @p0", Finished)))
        Assert.Equal("Redpack", CStr(Db.Scalar("SELECT carrier_name FROM merchantu.carrier WHERE carrier_id = 6")))
        ' The receiving locations MOSalesOrderCreate and SaleOrderExtraction list through _GetDataSetMX.
        Dim cmd As New MySqlCommand("SELECT 0 as location_id, '--Elija una opcion--' as location_ref_name UNION SELECT location_id, reference AS location_ref_name FROM mu_v_locationinfo WHERE location_id in (4,398,430) AND warehouse_active = 1 order by 2;")
        ' _GetDataSetMX reads through merchantmx; the union adds the placeholder row with id 0, so
        ' the sorted ids are 0, 4, 398 and 430.
        Dim rows = ModelMain._GetDataSetMX(cmd, "ds_warehouse_rec_list").Tables(0).Rows.Cast(Of DataRow).Select(Function(x) CInt(x("location_id"))).OrderBy(Function(x) x).ToArray()
        Assert.Equal({0, 4, 398, 430}, rows)
    End Sub
End Class
