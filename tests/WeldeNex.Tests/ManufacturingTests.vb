Imports System.IO
Imports System.Reflection
Imports WeldeNex

''' <summary>
''' Manufacturing: each screen as the Manufactura menu opens it, then the production rules of the
''' stored procedures (transfer into production, transform into stock, status change, daily costs).
''' Locations of the plant: 4196 parts (CKD), 4589 production, 4197 finished stock.
''' </summary>
Public Class ManufacturingTests
    Implements IDisposable

    ''' <summary>
    ''' The main window, logged in as this instance's user; OpenMenu and Child work against it.
    ''' </summary>
    Private ReadOnly main As MDIParent1
    ''' <summary>
    ''' Id of the user created for this instance. It is written as user_id on inserted rows, and
    ''' Dispose deletes global costs by it.
    ''' </summary>
    Private ReadOnly userId As Integer
    ''' <summary>
    ''' xUnit builds a new instance for each test, so the GUID gives every test its own viewer log.
    ''' Opened then sees only the files that test caused to be opened.
    ''' </summary>
    Private ReadOnly viewerLog As String = Path.Combine(Path.GetTempPath(), "weldenex-pdfviewer-" & Guid.NewGuid().ToString("N") & ".log")

    Public Sub New()
        ' MOCreate and MOEdit hand their PDF to the desktop's opener: the stand-in (stubs/pdfviewer) goes first on PATH.
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs one directory at a time from the test output folder until a folder holding
        ' stubs/pdfviewer is found.
        Do Until Directory.Exists(Path.Combine(root, "stubs", "pdfviewer"))
            ' The trailing slash is trimmed first because GetDirectoryName of a path ending in "/"
            ' returns the same directory, not its parent.
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim stub = Path.Combine(root, "stubs", "pdfviewer")
        ' PATH belongs to the whole process and this constructor runs once per test, so the
        ' directory is prepended only once. The ":" separator is the Unix one.
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(stub) Then
            Environment.SetEnvironmentVariable("PATH", stub & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
        ' The viewer records each file it is asked to open in this log; Opened reads it back.
        Environment.SetEnvironmentVariable("PDFVIEWER_LOG", viewerLog)
        userId = Db.AddUser("mfg@test.local", "mfg")
        main = StartProgram("mfg@test.local", "mfg")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
        ' File.Delete does not throw when the file is missing, so a test that opened no PDF still
        ' disposes cleanly.
        File.Delete(viewerLog)
        ' The hourly cost is global (the newest in force applies to every order): leave none behind.
        Db.Exec("DELETE FROM manufacture_global_costs WHERE user_id = @p0", userId)
    End Sub

    ''' <summary>Where the screens write an order's sheet (\MerchantExportRALVENOR\… under MONO_IOMAP=all).</summary>
    ' The files handed to the PDF viewer (it runs apart from the program: wait for it a moment).
    Private Function Opened() As String()
        ' Polls up to 100 times with Pump(20) between checks. If the log never appears,
        ' ReadAllLines throws FileNotFoundException and the test fails.
        For i = 1 To 100
            If File.Exists(viewerLog) Then Exit For
            Pump(20)
        Next
        ' One line per opened file, so tests compare the whole array to prove exactly one sheet
        ' was opened.
        Return File.ReadAllLines(viewerLog)
    End Function

    ''' <summary>The text of a PDF, as Ghostscript reads it.</summary>
    Private Shared Function PdfText(pdf As String) As String
        ' The txtwrite device with -sOutputFile=- writes the extracted text to standard output.
        ' -q, -dNOPAUSE and -dBATCH make gs run without prompts and exit. UseShellExecute must be
        ' False for the output to be redirected.
        Dim gs = Process.Start(New ProcessStartInfo("gs", $"-q -dNOPAUSE -dBATCH -sDEVICE=txtwrite -sOutputFile=- ""{pdf}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to the end before WaitForExit, so a full pipe cannot block gs while the
        ' test waits.
        Dim text = gs.StandardOutput.ReadToEnd()
        gs.WaitForExit()
        Return text
    End Function

    Private Shared Function Sheet(mo As Integer) As String
        ' Depends only on the order id, so a test can predict the screen's file. For example,
        ' order 42 gives .../manufacture_order_42.pdf.
        Return $"/MerchantExportRALVENOR/ordenes_manufactura/manufacture_order_{mo}.pdf"
    End Function

    ' ---- helpers ----

    ''' <summary>Runs a private handler or method of a screen, as the event it handles would.</summary>
    Private Shared Sub Run(target As Object, method As String, ParamArray args() As Object)
        ' Searches public and non-public instance methods, so private event handlers can be called
        ' as the event would call them; args must match the handler's parameters. An exception
        ' inside the handler arrives wrapped in TargetInvocationException.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
        ' Every Run ends with Pump(50), because callers read the screen's grids and child forms
        ' straight after.
        Pump(50)
    End Sub

    Private Shared Function Cell(grid As DataGridView, column As String, Optional row As Integer = 0) As DataGridViewCellEventArgs
        ' Builds the args a cell click or double-click would pass: the named column's index and
        ' the row, which defaults to the first.
        Return New DataGridViewCellEventArgs(grid.Columns(column).Index, row)
    End Function

    Private Function Child(Of T As Form)() As T
        ' Takes the last child of type T, so the most recently opened one wins when several are
        ' open. It throws InvalidOperationException when none is open.
        Return main.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>Answers the next save dialog with the given file.</summary>
    Friend Shared Sub SaveAs(file As String)
        ' The lambda waits on Ui.Dialogs and receives the dialog form when it is shown. It must
        ' therefore be queued before the click that opens the dialog.
        Ui.Dialogs.Enqueue(Sub(f)
                               ' Reaches the FileDialog through the form's private "owner" field.
                               ' Its private name box and save button are then used to type the
                               ' file and accept it, as a user would.
                               Dim owner = CType(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), FileDialog)
                               CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), ComboBox).Text = file
                               CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), Button).PerformClick()
                           End Sub)
    End Sub

    ''' <summary>A manufactured product whose bill of materials is 2 of CKD A and 3 of CKD B (costs 10 and 5), with
    ''' the given stock of each CKD in the parts location. Returns {product, ckdA, ckdB}.</summary>
    Private Function NewProduct(Optional ckdStock As Integer = 100) As Integer()
        ' Eight hex characters of a GUID make each SKU and name unique, so tests sharing one
        ' database never clash and can look products up by SKU.
        Dim t = Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The value Db.Exec returns is used as the new row's id here and in the inserts that
        ' follow.
        Dim p = CInt(Db.Exec("INSERT INTO product (seller_sku, product_name, is_manufacturing, active, cost_tax_exc) VALUES (@p0, @p1, 1, 1, 0)", "MFG-" & t, "Silla " & t))
        Dim a = CInt(Db.Exec("INSERT INTO product (seller_sku, product_name, active, cost_tax_exc) VALUES (@p0, @p1, 1, 10)", "CKD-A-" & t, "Asiento " & t))
        Dim b = CInt(Db.Exec("INSERT INTO product (seller_sku, product_name, active, cost_tax_exc) VALUES (@p0, @p1, 1, 5)", "CKD-B-" & t, "Pata " & t))
        ' The parameters bind in argument order (@p0 = p, @p1 = a, @p2 = b, @p3 = userId). This
        ' gives the bill 2 of A and 3 of B per unit, so parts cost 2 × 10 + 3 × 5 = 35 per unit.
        Db.Exec("INSERT INTO bom (product_id, ckd_id, quantity, date_created, user_id) VALUES (@p0, @p1, 2, NOW(), @p3), (@p0, @p2, 3, NOW(), @p3)", p, a, b, userId)
        ' Both CKDs get ckdStock in location 4196; the manufactured product itself starts with no
        ' stock anywhere.
        Db.Exec("INSERT INTO product_location (location_id, product_id, quantity, date_creation) VALUES (4196, @p0, @p2, NOW()), (4196, @p1, @p2, NOW())", a, b, ckdStock)
        Return {p, a, b}
    End Function

    Private Shared Function Sku(product As Integer) As String
        Return CStr(Db.Scalar("SELECT seller_sku FROM product WHERE product_id = @p0", product))
    End Function

    Private Shared Function Stock(product As Integer, location As Integer) As Decimal
        ' IFNULL(SUM(...), 0) turns "no rows" into 0 rather than DBNull, and SUM adds up several
        ' rows for the same product and location.
        Return CDec(Db.Scalar("SELECT IFNULL(SUM(quantity), 0) FROM product_location WHERE product_id = @p0 AND location_id = @p1", product, location))
    End Function

    ''' <summary>An order for qty units with its CKD lines, transferred into production as MOCreate leaves it.</summary>
    Private Function NewOrder(product As Integer, qty As Integer) As Integer
        ' A header with status 1 and work centre 1, planned to run five days from now. Lines and
        ' the transfer follow.
        Dim mo = CInt(Db.Exec("INSERT INTO manufacture_order_header (product_id, work_center_id, quantity, manufacture_order_status_id, planned_start, planned_end, date_created, user_id)
                               VALUES (@p0, 1, @p1, 1, NOW(), NOW() + INTERVAL 5 DAY, NOW(), @p2)", product, qty, userId))
        ' INSERT ... SELECT copies one detail line per bom row, so a bom quantity changed before
        ' NewOrder (such as 0.5 of B) becomes the order's unit quantity.
        Db.Exec("INSERT INTO manufacture_order_detail (manufacture_order_id, ckd_id, ckd_unit_quantity, date_created) SELECT @p0, ckd_id, quantity, NOW() FROM bom WHERE product_id = @p1", mo, product)
        ' The transfer moves qty × unit quantity of each CKD from 4196 to 4589 and sets status 2.
        ' For 10 units of the default bill, A moves 20 and B moves 30. A second call for the same
        ' order raises an error.
        Db.Exec("CALL SP_MO_TransferProduction(@p0)", mo)
        Return mo
    End Function

    ''' <summary>
    ''' Records one day's output and then runs transform, status change and daily costs in that
    ''' order. It returns the production row id, which the cost tests look up.
    ''' </summary>
    Private Function Produce(mo As Integer, qty As Integer, Optional operators As Integer = 2, Optional hours As Decimal = 8) As Integer
        Dim row = CInt(Db.Exec("INSERT INTO manufacture_daily_production (manufacture_order_id, production_date, produced_quantity, operators_count, hours_invested, date_created, user_id)
                                VALUES (@p0, CURDATE(), @p1, @p2, @p3, NOW(), @p4)", mo, qty, operators, hours, userId))
        ' Transform takes produced × unit quantity of each CKD out of 4589 and adds the produced
        ' units to 4197. For example, 3 made uses 6 of A and 9 of B.
        Db.Exec("CALL SP_MO_TransformProduction(@p0)", row)
        Db.Exec("CALL SP_MO_StatusChange(@p0)", mo)
        Db.Exec("CALL SP_MO_Daily_Production_Costs(@p0)", row)
        Return row
    End Function

    ' ---- one test per job, from the menu ----

    <Fact>
    Public Sub WorkCenterIsCreatedWithItsCode()
        ' The name carries userId, so it is unique across runs and the saved row can be found by
        ' name.
        Dim f = CType(OpenMenu(main.MOWorkCentersCreateMenuItem), MOWorkCentersCreate)
        f.WorkCenterNameTxt.Text = "Corte " & userId
        ' Without a warehouse, or with no capacity, nothing is saved.
        f.WorkCenterCapacityTxt.Text = "3"
        ' This first click has a capacity but no warehouse. The second click, after 200–202, has a
        ' warehouse but an empty capacity. Each click adds its own message, in this order, and
        ' neither saves a row.
        f.Button1.PerformClick()
        f.WarehouseIDListCB.SelectedValue = 53
        f.WorkCenterCapacityTxt.Text = ""
        f.Button1.PerformClick()
        Assert.Equal({"Selecciona un almacén", "La capacidad debe ser un número"}, Ui.Messages)
        ' The code box is filled in on key up rather than on text change, so the handler is run by
        ' hand. It yields "Planta Toluca/" followed by the centre's name.
        Run(f, "WorkCenterNameTxt_KeyUp", f.WorkCenterNameTxt, New KeyEventArgs(Keys.E))
        Assert.Equal("Planta Toluca/Corte " & userId, f.WorkCenterCodeTxt.Text)
        f.WorkCenterCapacityTxt.Text = "3"
        f.Button1.PerformClick()
        ' A successful save closes the form.
        Assert.True(f.IsDisposed)
        Dim wc = Db.Table("SELECT work_center_id, code, capacity, is_active, warehouse_id, user_id FROM work_centers WHERE work_center_name = @p0", "Corte " & userId)
        Assert.Equal(1, wc.Rows.Count)
        Assert.Equal("Planta Toluca/Corte " & userId, wc.Rows(0)("code"))
        Assert.Equal(53, CInt(wc.Rows(0)("warehouse_id")))
        Assert.Equal(userId, CInt(wc.Rows(0)("user_id")))
        ' The new centre is offered when an order is made.
        Dim mo = CType(OpenMenu(main.MOCreateMenuItem), MOCreate)
        ' MOCreate loads its work-centre list as a DataTable when it opens, so a centre saved
        ' before that is among its rows.
        Assert.Contains(CInt(wc.Rows(0)("work_center_id")), CType(mo.WorkCenterIDCB.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("work_center_id"))))
    End Sub

    <Fact>
    Public Sub CreateOrderTransfersTheCkdAndPrintsItsSheet()
        Dim ids = NewProduct()
        ' CKD B takes 0.4 of a unit per product: 2 for the 5 made below.
        Db.Exec("UPDATE bom SET quantity = 0.4 WHERE product_id = @p0 AND ckd_id = @p1", ids(0), ids(2))
        ' A work centre whose code is unique per product; it is selected only after the refused
        ' click.
        Dim wc = CInt(Db.Exec("INSERT INTO work_centers (work_center_name, code, capacity, is_active, warehouse_id, user_id, date_created) VALUES ('Linea', @p0, 1, 1, 53, @p1, NOW())", "LIN-" & ids(0), userId))
        Dim f = CType(OpenMenu(main.MOCreateMenuItem), MOCreate)
        f.TxtSkuFixed_1.Text = Sku(ids(0))
        f.LstSkuFixed_1.SelectedIndex = 0
        ' Enter on the list picks the product and fills the grid with its two bill lines.
        Run(f, "LstSkuFixed_1_KeyDown", f.LstSkuFixed_1, New KeyEventArgs(Keys.Enter))
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        f.QuantityManTxt.Text = "5"
        ' Chr(13) in the quantity box recomputes the totals. A needs 2 × 5 = 10, and 100 are in
        ' stock, so the line reads "Disponible".
        Run(f, "QuantityManTxt_KeyPress", f.QuantityManTxt, New KeyPressEventArgs(Chr(13)))
        Assert.Equal(10, CInt(f.DataGridView1.Rows(0).Cells("total_requerido").Value))
        Assert.Equal("Disponible", f.DataGridView1.Rows(0).Cells("alerta").Value)
        ' With the placeholder work centre still selected nothing is written.
        f.Button1.PerformClick()
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM manufacture_order_header WHERE product_id = @p0", ids(0))))
        ' Cleared because the refused click may leave a message; only the success message is
        ' expected afterwards.
        Ui.Messages.Clear()
        f.WorkCenterIDCB.SelectedValue = wc
        f.Button1.PerformClick()

        ' MAX picks the order this click created.
        Dim mo = CInt(Db.Scalar("SELECT MAX(manufacture_order_id) FROM manufacture_order_header WHERE product_id = @p0", ids(0)))
        Assert.Equal({$"Orden #{mo} creada correctamente con 2 componentes CKD."}, Ui.Messages)
        ' Creating the order also runs the transfer, leaving the same status 2 that NewOrder
        ' gives.
        Assert.Equal(2, CInt(Db.Scalar("SELECT manufacture_order_status_id FROM manufacture_order_header WHERE manufacture_order_id = @p0", mo)))
        Assert.Equal(wc, CInt(Db.Scalar("SELECT work_center_id FROM manufacture_order_header WHERE manufacture_order_id = @p0", mo)))
        ' A: 100 − 2 × 5 = 90 remain in parts and 10 are in production. B: 0.4 × 5 = 2 moved.
        Assert.Equal(90D, Stock(ids(1), 4196))
        Assert.Equal(10D, Stock(ids(1), 4589))
        Assert.Equal(2D, Stock(ids(2), 4589))
        ' The sheet: a PDF with the order's barcode, handed to the PDF viewer.
        Dim pdf = Sheet(mo)
        ' One barcode image per order id; the "/Image" check below shows the PDF embeds an image.
        Assert.True(File.Exists($"/MerchantExportRALVENOR/barcodes/bc_{mo}.jpg"))
        Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4))
        Assert.Contains("/Image", File.ReadAllText(pdf))
        Assert.Contains("Producto: " & Sku(ids(0)), PdfText(pdf))
        ' Only this sheet was handed to the viewer, and only once.
        Assert.Equal({pdf}, Opened())
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub DailyProductionIsRecordedForTheScannedOrder()
        Dim ids = NewProduct()
        ' 10 units, so 20 of A are in production before the day is recorded.
        Dim mo = NewOrder(ids(0), 10)
        ' An hourly cost with an effective date long past, so one is in force. Dispose removes it
        ' by user.
        Db.Exec("INSERT INTO manufacture_global_costs (parameter_name, `value`, effective_date, created_at, user_id) VALUES ('Costo por Hora', 50, '2000-01-01', NOW(), @p0)", userId)
        ' Queued before the menu opens, because the screen asks for the order id in an input box
        ' as it opens. The handler types the id into the first TextBox and clicks the OK button.
        Ui.Dialogs.Enqueue(Sub(box)
                               box.Controls.OfType(Of TextBox)().First().Text = CStr(mo)
                               box.Controls.OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
                           End Sub)
        Dim f = CType(OpenMenu(main.MOProductivityFormMenuItem), MOProductivityForm)
        Assert.Equal(CStr(mo), f.TxtMOID.Text)
        Assert.Equal(Sku(ids(0)), f.TxtSellerSKU.Text)
        ' "Ensamble 1" is shown for work centre 1, the one NewOrder assigns.
        Assert.Equal("Ensamble 1", f.TxtWorkCenter.Text)
        f.TxtProducedQuantity.Text = "4"
        f.TxtOperatorsCount.Text = "2"
        f.TxtHoursInvested.Text = "8"
        f.Button1.PerformClick()
        Assert.Equal({"Registro guardado y costos calculados correctamente."}, Ui.Messages)
        ' 4 made: 4 in finished stock, and A in production drops from 20 by 2 × 4 to 12.
        Assert.Equal(4D, Stock(ids(0), 4197))
        Assert.Equal(20D - 8D, Stock(ids(1), 4589))
        Dim costs = Db.Table("SELECT c.hourly_cost, c.labor_cost_per_unit FROM manufacture_daily_costs AS c JOIN manufacture_daily_production AS p ON p.row_id = c.production_id WHERE p.manufacture_order_id = @p0", mo)
        ' Only positivity is checked, because the newest hourly cost in force may have been
        ' written by another test. Labour per unit is hourly × 2 operators × 8 h / 4 units; at 50
        ' an hour that is 200.
        Assert.True(CDec(costs.Rows(0)("hourly_cost")) > 0)
        Assert.Equal(CDec(costs.Rows(0)("hourly_cost")) * 2D * 8D / 4D, CDec(costs.Rows(0)("labor_cost_per_unit")))
    End Sub

    <Fact>
    Public Sub ProductionTraceRecostsAndOpensTheOrderToPrint()
        Dim ids = NewProduct()
        ' B at 0.5 per unit gives the order a fractional unit quantity and a total of 5 for 10
        ' units.
        Db.Exec("UPDATE bom SET quantity = 0.5 WHERE product_id = @p0 AND ckd_id = @p1", ids(0), ids(2))
        Dim mo = NewOrder(ids(0), 10)
        Dim row = Produce(mo, 5)
        ' The costs row Produce wrote is removed, so the recost must recreate exactly one.
        Db.Exec("DELETE FROM manufacture_daily_costs WHERE production_id = @p0", row)
        Dim f = CType(OpenMenu(main.MOProductivyTrazaMenuItem), MOProductivyTraza)
        f.SearchTxt.Text = Sku(ids(0))
        ' With the date filter off, the SKU alone finds the production row.
        f.chb_FilterByDate.Checked = False
        f.Button3.PerformClick()
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        ' Ticking "chk" marks the row; Button1 then applies the action chosen in CBAction to the
        ' marked rows.
        f.DataGridView1.Rows(0).Cells("chk").Value = True
        f.CBAction.SelectedItem = "ReCostear"
        f.Button1.PerformClick()
        Assert.Equal("Se recostearon 1 registros correctamente.", Ui.Messages.Last())
        ' Exactly one costs row, so recosting did not duplicate it.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM manufacture_daily_costs WHERE production_id = @p0", row)))
        ' Double-click on the unit C2 opens the order (MOEdit), whose "Imprimir" prints the sheet.
        Run(f, "DataGridView1_CellDoubleClick", f.DataGridView1, Cell(f.DataGridView1, "c2"))
        Dim edit = Child(Of MOEdit)()
        ' A 10-unit order: A needs 2 × 10 = 20 and B needs 0.5 × 10 = 5.
        Assert.Equal("10", edit.QuantityManTxt.Text)
        Assert.Equal(2, edit.DataGridView1.Rows.Count)
        Assert.Equal("20", CStr(edit.DataGridView1.Rows(0).Cells("total_requerido").Value))
        Assert.Equal("0.5", CStr(edit.DataGridView1.Rows(1).Cells("ckd_unit_quantity").Value))
        Assert.Equal("5", CStr(edit.DataGridView1.Rows(1).Cells("total_requerido").Value))
        ' Supplies the Yes reply to the message box the print click shows.
        Ui.Answers.Enqueue(DialogResult.Yes)
        edit.Button1.PerformClick()
        Assert.Equal({Sheet(mo)}, Opened())
        ' A search that finds nothing leaves no earlier row to recost.
        f.SearchTxt.Text = "NADA-" & Sku(ids(0))
        f.Button3.PerformClick()
        ' No rows after a miss: the earlier row is gone, not kept.
        Assert.Equal(0, f.DataGridView1.Rows.Count)
    End Sub

    ''' <summary>A receipt batch planning qty of the product, with one purchase order bringing po of each CKD.</summary>
    Private Function NewBatch(ids As Integer(), qty As Integer, po As Integer) As Integer
        ' One batch with a plan line for qty of the product and one purchase order carrying po of
        ' each CKD; the reference is unique per product.
        Dim batch = CInt(Db.Exec("INSERT INTO manufacture_receipt_batch (batch_code, `name`, estimated_arrival, created_at, user_id) VALUES ('RB', @p0, '2026-12-20', NOW(), @p1)", "Lote " & ids(0), userId))
        Dim poid = CInt(Db.Exec("INSERT INTO purchase_order_header (reference, num_ralvenor, import_type, date_created) VALUES (@p0, 'R-1', 'A1', NOW())", "CONT" & ids(0)))
        Db.Exec("INSERT INTO purchase_order_detail (purchase_order_id, product_id, quantity) VALUES (@p0, @p1, @p3), (@p0, @p2, @p3)", poid, ids(1), ids(2), po)
        Db.Exec("INSERT INTO manufacture_receipt_purchase_orders (batch_id, purchase_order_id, created_at, user_id) VALUES (@p0, @p1, NOW(), @p2)", batch, poid, userId)
        Db.Exec("INSERT INTO manufacture_batch_output_plan (batch_id, product_id, expected_quantity, created_at, user_id) VALUES (@p0, @p1, @p2, NOW(), @p3)", batch, ids(0), qty, userId)
        Return batch
    End Function

    <Fact>
    Public Sub BatchListFindsTheBatchBySkuAndOpensItsPlan()
        ' No CKD stock, so only the purchase order quantities count toward units that can be
        ' built.
        Dim ids = NewProduct(ckdStock:=0)
        Dim batch = NewBatch(ids, 50, 100)
        Dim f = CType(OpenMenu(main.MOBatchReceiptListMenuItem), MOBatchReceiptList)
        f.TxtSkuFixed.Text = Sku(ids(0))
        f.Button1.PerformClick()
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        Assert.Equal(batch, CInt(f.DataGridView1.Rows(0).Cells("batch_id").Value))
        ' Double-clicking a batch id opens that batch in MOBatchReceiptEdit.
        Run(f, "DataGridView1_CellDoubleClick", f.DataGridView1, Cell(f.DataGridView1, "batch_id"))
        Dim edit = Child(Of MOBatchReceiptEdit)()
        Assert.Equal(1, edit.DataGridView1.Rows.Count)
        ' 100 of A (2 per unit) and 100 of B (3 per unit): 33 can be built, B falls short of the 50 planned.
        With edit.DataGridView2.Rows(0)
            Assert.Equal(33, CInt(.Cells("unidades_fabricables").Value))
            Assert.Equal(1, CInt(.Cells("ckds_faltantes_count").Value))
        End With
        ' The plan's SKU opens its bill of materials; its CKD count opens the missing-CKD report.
        Run(edit, "DataGridView2_CellDoubleClick", edit.DataGridView2, Cell(edit.DataGridView2, "product_id"))
        ' Both bill lines are listed.
        Assert.Equal(2, Child(Of MOBomList)().DataGridView1.Rows.Count)
        Run(edit, "DataGridView2_CellDoubleClick", edit.DataGridView2, Cell(edit.DataGridView2, "ckds_faltantes_count"))
        Dim missing = Child(Of MOBatchReceiptMissingCkds)()
        Assert.Equal(2, missing.DataGridView1.Rows.Count)
        Dim csv = Path.Combine(Path.GetTempPath(), "faltantes-" & ids(0) & ".csv")
        ' Queued before the click, since the save dialog opens inside it.
        SaveAs(csv)
        missing.Button1.PerformClick()
        Dim lines = File.ReadAllLines(csv)
        ' A header plus one line per CKD. Values are written in double quotes, and the first data
        ' line is CKD B with 33.
        Assert.Equal(3, lines.Length)
        Assert.Contains($"""{Sku(ids(2))}""", lines(1))
        Assert.Contains("""33""", lines(1))
    End Sub

    <Fact>
    Public Sub BatchEditorAddsOrdersAndPlanAndSavesTheHeader()
        Dim ids = NewProduct()
        ' Another batch supplies a purchase order that can be added to the new one.
        Dim other = NewBatch(NewProduct(), 1, 1)
        Dim poid = CInt(Db.Scalar("SELECT purchase_order_id FROM manufacture_receipt_purchase_orders WHERE batch_id = @p0", other))
        ' A new batch with no purchase orders and no plan, found in the list by its id.
        Dim batch = CInt(Db.Exec("INSERT INTO manufacture_receipt_batch (batch_code, `name`, created_at, user_id) VALUES ('RB', 'Nuevo lote', NOW(), @p0)", userId))
        Dim f = CType(OpenMenu(main.MOBatchReceiptListMenuItem), MOBatchReceiptList)
        f.Button1.PerformClick()
        Dim row = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("batch_id").Value) = batch).Index
        Run(f, "DataGridView1_CellDoubleClick", f.DataGridView1, Cell(f.DataGridView1, "batch_id", row))
        Dim edit = Child(Of MOBatchReceiptEdit)()
        ' The purchase order is typed as its id in parentheses. Enter picks the first match and
        ' Button2 adds it.
        edit.TxtContFixed.Text = $"({poid})"
        edit.LstContFixed.SelectedIndex = 0
        Run(edit, "LstContFixed_KeyDown", edit.LstContFixed, New KeyEventArgs(Keys.Enter))
        edit.Button2.PerformClick()
        Assert.Equal(poid, CInt(edit.DataGridView1.Rows(0).Cells("purchase_order_id").Value))
        edit.TxtSkuFixed.Text = Sku(ids(0))
        edit.LstSkuFixed.SelectedIndex = 0
        Run(edit, "LstSkuFixed_KeyDown", edit.LstSkuFixed, New KeyEventArgs(Keys.Enter))
        edit.TxtExpectedQuantity.Text = "20"
        ' Button3 adds the plan line, which is already stored in the database before the header is
        ' saved.
        edit.Button3.PerformClick()
        Assert.Equal(ids(0), CInt(edit.DataGridView2.Rows(0).Cells("product_id").Value))
        Assert.Equal(20L, CLng(Db.Scalar("SELECT SUM(expected_quantity) FROM manufacture_batch_output_plan WHERE batch_id = @p0", batch)))
        edit.TxtBatchName.Text = "Lote diciembre"
        edit.TxtNotes.Text = "Contenedor de sillas"
        ' Button1 saves the name and notes to the batch header.
        edit.Button1.PerformClick()
        Assert.Equal("Informacion actualizada correctamente.", Ui.Messages.Last())
        Assert.Equal("Lote diciembre", Db.Scalar("SELECT `name` FROM manufacture_receipt_batch WHERE batch_id = @p0", batch))
        ' A purchase order already in the batch is refused.
        edit.Button2.PerformClick()
        Assert.Equal("Esta orden de compra ya existe en la lista.", Ui.Messages.Last())
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM manufacture_receipt_purchase_orders WHERE batch_id = @p0", batch)))
    End Sub

    <Fact>
    Public Sub BatchReportComparesPlanAndOrdersAndExportsCsv()
        Dim ids = NewProduct()
        ' Plan 10 units with 25 of each CKD ordered. A needs 2 × 10 = 20, so the difference is 25
        ' − 20 = 5.
        Dim batch = NewBatch(ids, 10, 25)
        Dim f = CType(OpenMenu(main.MOBatchReceiptListMenuItem), MOBatchReceiptList)
        f.Button1.PerformClick()
        Dim row = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("batch_id").Value) = batch).Index
        ' A click on the verPlanRecibo column opens the report for that batch.
        Run(f, "DataGridView1_CellClick", f.DataGridView1, Cell(f.DataGridView1, "verPlanRecibo", row))
        Dim report = Child(Of MOBatchReceiptReport)()
        Dim grid = report.DataGridView1
        Assert.Equal(2, grid.Rows.Count)
        Dim a = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("ckd_id").Value) = ids(1))
        Assert.Equal(20D, CDec(a.Cells("req_total").Value))
        Assert.Equal(25D, CDec(a.Cells("total_po").Value))
        Assert.Equal(5D, CDec(a.Cells("diferencia").Value))
        ' A purchase order column takes the confirmed quantity received.
        Dim poCol = grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Name.StartsWith("po_"))
        a.Cells(poCol.Index).Value = 24
        ' Ending the edit writes the cell as quantity_rec on that order's line for the CKD.
        Run(report, "DataGridView1_CellEndEdit", grid, New DataGridViewCellEventArgs(poCol.Index, a.Index))
        Assert.Equal(24, CInt(Db.Scalar("SELECT quantity_rec FROM purchase_order_detail WHERE product_id = @p0 AND purchase_order_id = @p1", ids(1), poCol.Name.Split("_"c)(2))))
        Dim csv = Path.Combine(Path.GetTempPath(), "reporte-" & ids(0) & ".csv")
        SaveAs(csv)
        report.Button1.PerformClick()
        ' A header and two CKD lines, with column names in double quotes.
        Assert.Equal(3, File.ReadAllLines(csv).Length)
        Assert.Contains("""req_total""", File.ReadAllLines(csv)(0))
    End Sub

    <Fact>
    Public Sub BomListSavesTheEditedBillOfMaterials()
        Dim ids = NewProduct()
        Dim batch = NewBatch(ids, 10, 25)
        Db.Exec("UPDATE bom SET quantity = 2.5 WHERE product_id = @p0 AND ckd_id = @p1", ids(0), ids(2))
        ' Opened directly, with batch_id and batch_name set before Show and main as its parent,
        ' instead of from the list.
        Dim edit As New MOBatchReceiptEdit With {.batch_id = batch, .batch_name = "Lote", .MdiParent = main}
        edit.Show()
        Pump()
        Run(edit, "DataGridView2_CellDoubleClick", edit.DataGridView2, Cell(edit.DataGridView2, "product_id"))
        Dim bom = Child(Of MOBomList)()
        ' Row 0 is CKD A: it is set to 4 while B keeps its 2.5.
        bom.DataGridView1.Rows(0).Cells("quantity").Value = 4
        bom.Button1.PerformClick()
        Assert.Equal("Lista de materiales guardada correctamente.", Ui.Messages.Last())
        Assert.Equal(4D, CDec(Db.Scalar("SELECT quantity FROM bom WHERE product_id = @p0 AND ckd_id = @p1", ids(0), ids(1))))
        Assert.Equal(2.5D, CDec(Db.Scalar("SELECT quantity FROM bom WHERE product_id = @p0 AND ckd_id = @p1", ids(0), ids(2))))
        ' Still two rows, so saving updates the bill rather than adding lines.
        Assert.Equal(2L, CLng(Db.Scalar("SELECT COUNT(*) FROM bom WHERE product_id = @p0", ids(0))))
    End Sub

    <Fact>
    Public Sub CostsScreenAddsHourlyAndMonthlyCosts()
        Dim ids = NewProduct()
        Dim f = CType(OpenMenu(main.MOConfigureMenuItem), MOConfigure)
        ' A value typed on the first tab is saved by Button1 as a global cost under this user,
        ' which Dispose deletes.
        f.TxtValue.Text = "75.5"
        f.Button1.PerformClick()
        Assert.Equal("Costo guardado correctamente.", Ui.Messages.Last())
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM manufacture_global_costs WHERE `value` = 75.5 AND user_id = @p0", userId)))
        ' The second tab holds monthly costs per product and period.
        f.TabControl1.SelectedIndex = 1
        f.TxtSkuFixed.Text = Sku(ids(0))
        f.LstSkuFixed.SelectedIndex = 0
        Run(f, "LstSkuFixed_KeyDown", f.LstSkuFixed, New KeyEventArgs(Keys.Enter))
        f.TxtWarehouseCost.Text = "3"
        f.TxtIndirectCost.Text = "2"
        f.TxtShippingCost.Text = "1"
        f.Button2.PerformClick()
        Assert.Equal("Datos guardados correctamente.", Ui.Messages.Last())
        ' The period is the picker's month as yyyyMM, the same form the cost test builds with
        ' DATE_FORMAT(..., '%Y%m').
        Dim period = f.DateTimePicker2.Value.ToString("yyyyMM")
        Assert.Equal(3D, CDec(Db.Scalar("SELECT warehouse_cost FROM manufacture_monthly_costs WHERE product_id = @p0 AND period = @p1", ids(0), period)))
        ' The same product and period again updates the row.
        f.TxtWarehouseCost.Text = "4"
        f.Button2.PerformClick()
        Assert.Equal(4D, CDec(Db.Scalar("SELECT warehouse_cost FROM manufacture_monthly_costs WHERE product_id = @p0 AND period = @p1", ids(0), period)))
        ' "1,250" is read with its group separator as 1250, and the product still has a single
        ' monthly row.
        f.TxtWarehouseCost.Text = "1,250"
        f.Button2.PerformClick()
        Assert.Equal(1250D, CDec(Db.Scalar("SELECT warehouse_cost FROM manufacture_monthly_costs WHERE product_id = @p0 AND period = @p1", ids(0), period)))
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM manufacture_monthly_costs WHERE product_id = @p0", ids(0))))
    End Sub

    <Fact>
    Public Sub SaleOrderOfManufacturedGoodsForTheInterCompanyCustomer()
        Dim ids = NewProduct()
        Dim other = NewProduct()(0)
        ' Only the first product has finished stock (7 in 4197); the other has none.
        Db.Exec("INSERT INTO product_location (location_id, product_id, quantity, date_creation) VALUES (4197, @p0, 7, NOW())", ids(0))
        Dim f = CType(OpenMenu(main.MOSalesOrderCreateMenuItem), MOSalesOrderCreate)
        f.CustomerIDCB.SelectedValue = 1
        ' Pump lets the customer change load the receiving locations before they are checked.
        Pump()
        ' The customer's receiving locations come from the second database (merchantmx).
        Assert.True(f.CustomerWarehouseIDCB.Visible)
        ' Each SKU is picked from the list and added by Button3, so the first grid row is ids(0).
        For Each p In {ids(0), other}
            f.TxtSkuFixed.Text = Sku(p)
            f.LstSkuFixed.SelectedIndex = 0
            Run(f, "LstSkuFixed_KeyDown", f.LstSkuFixed, New KeyEventArgs(Keys.Enter))
            f.Button3.PerformClick()
        Next
        Assert.Equal(7, CInt(f.DataGridView1.Rows(0).Cells("stock_onhand").Value))
        f.DataGridView1.Rows(0).Cells("quantity").Value = 3
        f.DataGridView1.Rows(0).Cells("sale_price").Value = 116D
        ' The receiving location is still the placeholder: nothing is saved.
        f.Button1.PerformClick()
        f.CustomerWarehouseIDCB.SelectedValue = 398
        f.Button1.PerformClick()
        Assert.Equal({"Debe de selecionar un almacen", "Se crearon las extracciones correctamente"}, Ui.Messages)
        ' One order with a line for each product; the typed price is the line's price.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(DISTINCT sale_order_id) FROM sale_order_detail WHERE product_id IN (@p0, @p1)", ids(0), other)))
        ' Ordered by product id, so row 0 belongs to ids(0), which was created first.
        Dim so = Db.Table("SELECT h.customer_id, h.sale_order_type_id, h.warehouse_id, d.quantity, d.unit_price_tax_inc, d.c2 FROM sale_order_header AS h JOIN sale_order_detail AS d ON d.sale_order_id = h.sale_order_id WHERE d.product_id IN (@p0, @p1) ORDER BY d.product_id", ids(0), other)
        Assert.Equal(2, so.Rows.Count)
        Assert.Equal(7, CInt(so.Rows(0)("sale_order_type_id")))
        Assert.Equal("398", so.Rows(0)("warehouse_id").ToString())
        Assert.Equal(3, CInt(so.Rows(0)("quantity")))
        ' The typed 116 is stored as the line's price, and c2 is 0.
        Assert.Equal({116D, 0D}, {CDec(so.Rows(0)("unit_price_tax_inc")), CDec(so.Rows(0)("c2"))})
    End Sub

    ' ---- production rules ----

    <Fact>
    Public Sub StatusFollowsWhatHasBeenProduced()
        Dim ids = NewProduct()
        Dim mo = NewOrder(ids(0), 10)
        ' A lambda, so each call reads the header again after the latest Produce.
        Dim status = Function() Db.Table("SELECT manufacture_order_status_id, actual_start, actual_end FROM manufacture_order_header WHERE manufacture_order_id = @p0", mo).Rows(0)
        Assert.Equal(2, CInt(status()("manufacture_order_status_id")))
        ' 4 of 10 keeps status 2 and sets actual_start. Reaching 10 at 513 moves it to 3 and sets
        ' actual_end.
        Produce(mo, 4)
        Assert.Equal(2, CInt(status()("manufacture_order_status_id")))
        Assert.False(IsDBNull(status()("actual_start")))
        Assert.True(IsDBNull(status()("actual_end")))
        Produce(mo, 6)
        Assert.Equal(3, CInt(status()("manufacture_order_status_id")))
        Assert.False(IsDBNull(status()("actual_end")))
    End Sub

    <Fact>
    Public Sub TransferAndTransformMoveStockOnceEach()
        Dim ids = NewProduct()
        Dim mo = NewOrder(ids(0), 10)
        ' A: 100 − 2 × 10 = 80. B: 100 − 3 × 10 = 70, with 30 now in production.
        Assert.Equal(80D, Stock(ids(1), 4196))
        Assert.Equal(70D, Stock(ids(2), 4196))
        Assert.Equal(30D, Stock(ids(2), 4589))
        ' The repeated transfer raises a MySqlException carrying the procedure's message and
        ' leaves the stock unchanged.
        Dim ex = Assert.ThrowsAny(Of MySqlException)(Sub() Db.Exec("CALL SP_MO_TransferProduction(@p0)", mo))
        Assert.Contains("ya fueron transferidos", ex.Message)
        Assert.Equal(80D, Stock(ids(1), 4196))
        ' 3 made: A goes 20 − 6, B goes 30 − 9, and 3 land in finished stock.
        Produce(mo, 3)
        Assert.Equal(20D - 6D, Stock(ids(1), 4589))
        Assert.Equal(30D - 9D, Stock(ids(2), 4589))
        Assert.Equal(3D, Stock(ids(0), 4197))
        ' The count stays at three, which would be higher had the refused transfer written moves.
        Assert.Equal(3L, CLng(Db.Scalar("SELECT COUNT(*) FROM stock_move WHERE source = @p0 AND move_type_id IN (6, 8)", mo)))
    End Sub

    <Fact>
    Public Sub DailyCostsAddPartsLabourAndMonthlyCosts()
        Dim ids = NewProduct()
        Dim mo = NewOrder(ids(0), 10)
        ' This cost may not be the newest in force, so the expected values use the hourly cost
        ' stored on the row.
        Db.Exec("INSERT INTO manufacture_global_costs (parameter_name, `value`, effective_date, created_at, user_id) VALUES ('Costo por Hora', 40, '2001-01-01', NOW(), @p0)", userId)
        ' Warehouse 3, indirect 2 and shipping 1 for this product in the current month.
        Db.Exec("INSERT INTO manufacture_monthly_costs (product_id, period, warehouse_cost, indirect_cost, shipping_cost, created_at, user_id) VALUES (@p0, DATE_FORMAT(CURDATE(), '%Y%m'), 3, 2, 1, NOW(), @p1)", ids(0), userId)
        Dim row = Produce(mo, 4, operators:=2, hours:=5)
        Dim c = Db.Table("SELECT * FROM manufacture_daily_costs WHERE production_id = @p0", row).Rows(0)
        ' Parts: 2 x 10 + 3 x 5 = 35 a unit; labour: 2 operators x 5 h x hourly cost (the newest in force) / 4 units.
        Dim hourly = CDec(c("hourly_cost"))
        Assert.Equal(35D, CDec(c("part_cost_per_unit")))
        Assert.Equal(2D * 5D * hourly, CDec(c("total_labor_cost")))
        Assert.Equal(2D * 5D * hourly / 4D, CDec(c("labor_cost_per_unit")))
        ' c1 is parts plus labour per unit, c2 adds warehouse and indirect (3 + 2 = 5), and c3
        ' adds shipping. At 40 an hour: labour 2 × 5 × 40 / 4 = 100, so c1 = 135, c2 = 140 and c3
        ' = 141.
        Assert.Equal(35D + CDec(c("labor_cost_per_unit")), CDec(c("c1")))
        Assert.Equal(CDec(c("c1")) + 5D, CDec(c("c2")))
        Assert.Equal(CDec(c("c2")) + 1D, CDec(c("c3")))
    End Sub
End Class
