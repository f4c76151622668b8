Imports System.Reflection
Imports WeldeNex

''' <summary>
''' Purchasing, quotations and containers: each job driven from the menu as a user runs it,
''' then the rules they rest on (quotation to purchase order, PO status, container CBM check, alpha login).
''' </summary>
Public Class PurchasingTests
    Implements IDisposable

    ''' <summary>
    ''' Six hex characters from a fresh GUID. xUnit builds a new instance of this class for each
    ''' test, so every supplier, product, SKU, container and pedimento name a test makes carries its
    ''' own tag. The searches below filter by that tag and only find their own rows, even in a
    ''' database other tests share.
    ''' </summary>
    Private ReadOnly tag As String = Guid.NewGuid().ToString("N").Substring(0, 6)
    ''' <summary>
    ''' Id of the supplier made in the constructor. Every quote, purchase order and payment note
    ''' this class inserts belongs to it, so one order per supplier covers all of a test's lines.
    ''' </summary>
    Private ReadOnly supplierId As Integer
    ''' <summary>
    ''' Id of the product inserted with SKU "SKU-" &amp; tag. Searches by that SKU, and queries by
    ''' product_id, reach only this test's quotes and order lines.
    ''' </summary>
    Private ReadOnly productId As Integer
    ''' <summary>
    ''' The running main window from StartProgram. Each screen is opened through one of its menu
    ''' items, as a user would.
    ''' </summary>
    Private ReadOnly main As MDIParent1

    Public Sub New()
        ' The value Db.Exec returns is used as the new row's id and stored as the foreign key for
        ' all later rows. @p0 fills both supplier_name and fiscalname, so the name and fiscal name
        ' are equal ("Prov " & tag). PurchaseOrderList_SearchAndAplicarPagoOpensThePaymentNotes
        ' checks that name.
        supplierId = CInt(Db.Exec("INSERT INTO supplier (supplier_name, fiscalname, active, supplier_type_id) VALUES (@p0, @p0, 1, 1)", "Prov " & tag))
        ' The product is active, belongs to the supplier above and has cbm 2.
        productId = CInt(Db.Exec("INSERT INTO product (product_name, seller_sku, supplier_id, active, cbm) VALUES (@p0, @p1, @p2, 1, 2)", "Silla " & tag, "SKU-" & tag, supplierId))
        ' This user has only the quotation, purchase, container and payment menus. It has no alpha
        ' right, so the status test's first supervisor login is refused.
        Db.AddUser("compras@test.local", "compras", "menu_quotation=1, menu_purchase=1, menu_container=1, menu_payment=1")
        ' A second user with alpha=1.
        ' ContainerList_StatusMovesOneStepForwardAndBackOnlyWithASupervisor logs in as this user
        ' to move a container back a status.
        Db.AddUser("jefe@test.local", "jefe", "alpha=1")
        ' Signs in as the purchasing user. Every test therefore runs with that user's menu rights.
        main = StartProgram("compras@test.local", "compras")
        ' Clears what start-up left in Ui.Seen, so assertions on it list only the dialogs a test
        ' itself opened.
        Ui.Seen.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The program is closed before the collected errors are rethrown. A failing dialog handler
        ' therefore still leaves no open windows behind for the next test.
        CloseProgram()
        ' Dialog handlers run inside the program's modal loop, so their exceptions are caught and
        ' kept in errors. Throwing the first one here makes an assertion inside a dialog fail the
        ' test, even though the test body itself finished.
        If errors.Count > 0 Then Throw New Exception("in a dialog: " & errors(0).ToString())
    End Sub

    ''' <summary>
    ''' Filled only by OnDialog's handlers and read once in Dispose.
    ''' </summary>
    Private ReadOnly errors As New List(Of Exception)

    ''' <summary>The program goes idle, as between two clicks of a user.</summary>
    Private Sub Idle()
        ' Raises Application.Idle directly. Work the program leaves for the idle event, such as a
        ' grid refresh, runs before the test reads a control.
        Application.RaiseIdle(EventArgs.Empty)
    End Sub

    ''' <summary>Answers the next dialog, a T, with the action; the dialog is closed afterwards.</summary>
    Private Sub OnDialog(Of T As Form)(act As Action(Of T))
        ' Each call adds one handler to Ui.Dialogs. The tests enqueue handlers before the click
        ' that opens the dialogs, in the order those dialogs are expected to appear. If a dialog
        ' of another type shows up, the DirectCast fails and the error is collected.
        Ui.Dialogs.Enqueue(Sub(f)
                               Try
                                   act(DirectCast(f, T))
                               Catch ex As Exception
                                   ' Kept instead of rethrown, so the dialog still reaches the
                                   ' Finally and closes. Otherwise the modal call in the program
                                   ' would not return.
                                   errors.Add(ex)
                               Finally
                                   ' Idle is raised before the check below, so anything the action
                                   ' queued for idle time still sees the form open.
                                   Idle()
                                   ' Closes the form only when the action did not already close or
                                   ' hide it. The program's ShowDialog call then returns and the
                                   ' test goes on after the triggering click.
                                   If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                               End Try
                           End Sub)
    End Sub

    ''' <summary>A quotation_items row of this test's supplier and product (status 1 unless given).</summary>
    Private Function AddQuote(Optional quantity As Integer = 10, Optional cost As Decimal = 5, Optional m3 As Decimal = 20, Optional status As Integer = 1) As Integer
        ' Defaults give a line of 10 units at 5 USD (50 USD) that takes 20 m3. Exchange type is
        ' 20, with seafreight 100, landfreight 50 and 30 production days, and @p5 sets the status.
        ' Tests pass m3 to control the CBM checks and status for the QuoteList filters.
        Return CInt(Db.Exec("INSERT INTO quotation_items (product_id, supplier_id, quantity, unit_cost, special_price, exchange_type, cbm, m3, " &
            "arancel, dta, seafreight, landfreight, aduana, nom, aditional_cost, production_days, date_production, date_created, current_status_id, user_id) " &
            "VALUES (@p0, @p1, @p2, @p3, 1, 20, 2, @p4, 0, 0, 100, 50, 0, 0, 0, 30, NOW(), NOW(), @p5, 1)", productId, supplierId, quantity, cost, m3, status))
    End Function

    Private Function AddContainer(cbm As Integer, Optional status As Integer = 1) As Integer
        ' The name is "CONT-" & tag & "-" & cbm. Containers of one test stay unique as long as
        ' their CBMs differ, and all of them match the SearchContainers prefix. The row is created
        ' with type 3, warehouse 28, company 1 and nbr_pediment "0".
        Return CInt(Db.Exec("INSERT INTO container (container_name, departure_city, container_type_id, CBM, status_id, warehouse_id, company_id, user_id, " &
            "nbr_pediment, date_production, date_delivery, date_arrival, date_created) VALUES (@p0, 'Shanghai', 3, @p1, @p2, 28, 1, 1, '0', NOW(), NOW(), NOW(), NOW())", "CONT-" & tag & "-" & cbm, cbm, status))
    End Function

    ''' <summary>Opens QuoteList from the menu and searches this test's SKU.</summary>
    Private Function SearchQuotes() As QuoteList
        ' OpenMenu returns the form the menu item opened, cast to the screen it should be.
        Dim ql = DirectCast(OpenMenu(main.QuoteListMenuItem), QuoteList)
        ql.SearchTxt.Text = "SKU-" & tag
        ' Button3 is the search button. The grid is reloaded with only this test's quotes, which
        ' RowOf then searches.
        ql.Button3.PerformClick()
        Return ql
    End Function

    Private Function RowOf(grid As DataGridView, column As String, value As Object) As DataGridViewRow
        ' Both sides go through CStr, so an Integer id matches a cell holding a Long, a string or
        ' a decimal. First throws InvalidOperationException when no row matches, which fails the
        ' test with no assertion needed.
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(column).Value) = CStr(value))
    End Function

    Private Sub RunAction(ql As QuoteList, action As String, ParamArray quoteIds() As Integer)
        For Each id In quoteIds
            ' Ticks the chk column of each given quote. The action then applies only to ticked
            ' rows.
            RowOf(ql.DataGridView1, "quote_id", id).Cells("chk").Value = True
        Next
        ' SelectedValue is set by value, so the combo's bound value must equal the action name,
        ' e.g. "Aprobada", "Clonar" or "CrearOC".
        ql.ActionMerchantCB.SelectedValue = action
        ' Button2 runs the picked action on the ticked rows. Any dialog it opens must already be
        ' queued with OnDialog.
        ql.Button2.PerformClick()
    End Sub

    Private Sub Invoke(target As Object, method As String, ParamArray args() As Object)
        ' Calls a form's event handler by name through reflection, including Private ones. Tests
        ' use it for handlers, such as cell double-clicks and key downs, that no public member
        ' raises. An unknown name makes GetMethod return Nothing and the call fails.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ' ---------- Quotations (QuoteList, QuoteForm) ----------

    <Fact>
    Public Sub QuoteList_NewQuoteWithQuoteFormThenEditItFromTheGrid()
        ' Button1 on QuoteList opens QuoteForm. Pump lets it show before its default instance is
        ' filled in.
        Dim ql = DirectCast(OpenMenu(main.QuoteListMenuItem), QuoteList)
        ql.Button1.PerformClick()
        Pump()
        ' The project's default instance of QuoteForm, the one Button1 showed. It is edited
        ' directly instead of through OnDialog.
        Dim qf = Global.WeldeNex.My.MyProject.Forms.QuoteForm
        qf.SupplierIdCB.SelectedValue = supplierId
        qf.SellerSkuTxt.Text = "SKU-" & tag
        ' Enter in the SKU box looks the product up. The next assertion checks that ProductIdTxt
        ' then holds this test's product id.
        Invoke(qf, "SellerSkuTxt_KeyDown", qf.SellerSkuTxt, New KeyEventArgs(Keys.Enter))
        Assert.Equal(CStr(productId), qf.ProductIdTxt.Text)
        qf.QuantityTxt.Text = "12" : qf.UnitCostTxt.Text = "7.5" : qf.M3Txt.Text = "3"
        qf.Button1.PerformClick()
        ' The product is unique to this test, so the highest quote_id for it is the quote just
        ' saved.
        Dim quoteId = CInt(Db.Scalar("SELECT MAX(quote_id) FROM quotation_items WHERE product_id = @p0", productId))
        Assert.Equal({"Cotizacion guardada #" & quoteId}, Ui.Messages)
        ' A new quote starts at status 1, and one tracking row with status 1 is written for it.
        Assert.Equal(1, CInt(Db.Scalar("SELECT current_status_id FROM quotation_items WHERE quote_id = @p0", quoteId)))
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM quotation_tracking WHERE quote_id = @p0 AND status_id = 1", quoteId)))

        ' The new quote is listed; a double-click on its first column opens it in QuoteForm to edit.
        ql.SearchTxt.Text = "SKU-" & tag
        ql.Button3.PerformClick()
        Dim row = RowOf(ql.DataGridView1, "quote_id", quoteId)
        ' The current cell is the quote_number column. The event args below pass column 1, the
        ' column a user double-clicks to edit.
        ql.DataGridView1.CurrentCell = row.Cells("quote_number")
        ' Filled inside the dialog handler, then checked after the modal has closed.
        Dim loadedQuantity As String = Nothing
        OnDialog(Of QuoteForm)(Sub(form)
                               loadedQuantity = form.QuantityTxt.Text
                               form.QuantityTxt.Text = "15"
                               form.Button1.PerformClick()
                           End Sub)
        ' The double-click handler opens QuoteForm modally. The queued handler first checks that
        ' it loaded quantity 12, then saves 15.
        Invoke(ql, "DataGridView1_CellDoubleClick", ql.DataGridView1, New DataGridViewCellEventArgs(1, row.Index))
        Assert.Equal("12", loadedQuantity)
        Assert.Equal(15, CInt(Db.Scalar("SELECT quantity FROM quotation_items WHERE quote_id = @p0", quoteId)))
    End Sub

    <Fact>
    Public Sub QuoteList_StatusActionChangesTheQuoteAndLogsIt()
        ' Starts at status 1. The action below moves it to 2.
        Dim q = AddQuote()
        Dim ql = SearchQuotes()
        RunAction(ql, "Aprobada", q)
        ' "Aprobada" maps to status 2 in both the quote and a new tracking row. The grid is also
        ' reloaded, so its zoho_quote_status cell reads "Aprobada".
        Assert.Equal(2, CInt(Db.Scalar("SELECT current_status_id FROM quotation_items WHERE quote_id = @p0", q)))
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM quotation_tracking WHERE quote_id = @p0 AND status_id = 2", q)))
        Assert.Equal("Aprobada", CStr(RowOf(ql.DataGridView1, "quote_id", q).Cells("zoho_quote_status").Value))
    End Sub

    ''' <summary>QuoteList's Estatus filter: "Aprobada" alone lists the approved quotes only.</summary>
    <Fact>
    Public Sub QuoteList_StatusFilterListsTheChosenStatusOnly()
        ' One quote at status 2 and one at 1. Only the first may appear.
        Dim approved = AddQuote(status:=2)
        AddQuote(status:=1)
        Dim ql = DirectCast(OpenMenu(main.QuoteListMenuItem), QuoteList)
        ' Whatever the list selected on load is cleared first, so status 2 ends up the only
        ' selected status.
        ql.StatusIdLB.ClearSelected()
        Pick(ql.StatusIdLB, 2)
        ql.SearchTxt.Text = "SKU-" & tag
        ql.Button3.PerformClick()
        ' Compared as an ordered sequence, the grid holds exactly one row, the approved quote.
        Assert.Equal({CStr(approved)}, ql.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("quote_id").Value)))
    End Sub

    <Fact>
    Public Sub QuoteList_ClonarCopiesTheQuoteAsPending()
        ' The source quote has status 3. The copy is expected back at status 1 with the same
        ' quantity (10).
        Dim q = AddQuote(status:=3)
        Dim ql = SearchQuotes()
        RunAction(ql, "Clonar", q)
        ' Every other quote of this product is a copy, because the product belongs only to this
        ' test.
        Dim copies = Db.Table("SELECT quote_id, quantity, unit_cost, current_status_id FROM quotation_items WHERE product_id = @p0 AND quote_id <> @p1", productId, q)
        Assert.Equal(1, copies.Rows.Count)
        Assert.Equal(10, CInt(copies.Rows(0)("quantity")))
        Assert.Equal(1, CInt(copies.Rows(0)("current_status_id")))
    End Sub

    ''' <summary>Rule: CrearOC makes one purchase order per supplier, opened (status 1), one line per quote.</summary>
    <Fact>
    Public Sub QuoteList_CrearOCMakesOnePurchaseOrderPerSupplierFromTheQuotes()
        ' Two quotes of one supplier: 10 x 5 and 4 x 8 USD. Both must land in one purchase order.
        Dim q1 = AddQuote(quantity:=10, cost:=5)
        Dim q2 = AddQuote(quantity:=4, cost:=8)
        Dim ql = SearchQuotes()
        RunAction(ql, "CrearOC", q1, q2)
        Assert.Contains("Ordenes Creadas Satisfactoriamente", Ui.Messages)
        ' Exactly one order for the supplier, opened at status 1.
        Dim po = Db.Table("SELECT purchase_order_id, purchase_order_status_id FROM purchase_order_header WHERE supplier_id = @p0", supplierId)
        Assert.Equal(1, po.Rows.Count)
        Assert.Equal(1, CInt(po.Rows(0)("purchase_order_status_id")))
        ' No order in the whole table has status 10, not only this supplier's.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM purchase_order_header WHERE purchase_order_status_id = 10")))
        Dim poId = CInt(po.Rows(0)("purchase_order_id"))
        ' Ordering by quote_id makes row 1 the second quote. Its line keeps quantity 4 and the
        ' unit cost 8 as unit_cost_tax_exc.
        Dim lines = Db.Table("SELECT quote_id, quantity, unit_cost_tax_exc FROM purchase_order_detail WHERE purchase_order_id = @p0 ORDER BY quote_id", poId)
        Assert.Equal({q1, q2}, lines.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("quote_id"))).ToArray())
        Assert.Equal(4, CInt(lines.Rows(1)("quantity")))
        Assert.Equal(8D, CDec(lines.Rows(1)("unit_cost_tax_exc")))
        ' The list shows the order on both quotes.
        Assert.Equal(poId, CInt(RowOf(ql.DataGridView1, "quote_id", q1).Cells("purchase_order_id").Value))
    End Sub

    ''' <summary>Picks the item of a bound combo or list whose value is the given one.</summary>
    Private Sub Pick(list As ListControl, value As Object)
        ' ComboBox.Items and ListBox.Items both implement IList, so one loop serves both kinds of
        ' list.
        Dim items As IList = If(TypeOf list Is ComboBox, DirectCast(DirectCast(list, ComboBox).Items, IList), DirectCast(DirectCast(list, ListBox).Items, IList))
        For i = 0 To items.Count - 1
            ' Each item must be a DataRowView, because the list is bound to a table. ValueMember
            ' names the column compared, as strings. Setting SelectedIndex fires the control's
            ' change events as a user pick would, and for a multi-select ListBox it adds to the
            ' selection.
            If CStr(DirectCast(items(i), DataRowView)(list.ValueMember)) = CStr(value) Then list.SelectedIndex = i : Return
        Next
        ' An unknown value fails loudly. A mistyped id would otherwise leave the list on its
        ' placeholder and give a misleading result later.
        Throw New ArgumentException("no item " & CStr(value))
    End Sub

    ''' <summary>A purchase order (status 1) of this test's supplier with one line made from the quote (DBNull: from none).</summary>
    Private Function AddPurchaseOrder(quoteId As Object, Optional quantity As Integer = 10) As Integer
        ' A header at status 1 for this test's supplier. Its id is returned for the tests'
        ' queries.
        Dim po = CInt(Db.Exec("INSERT INTO purchase_order_header (supplier_id, purchase_order_status_id, user_id, date_add, date_created) VALUES (@p0, 1, 1, NOW(), NOW())", supplierId))
        ' quoteId is an Object so DBNull.Value can be passed for a line made from no quote. The
        ' line costs 5 at exchange type 20, with the given quantity (10 by default).
        Db.Exec("INSERT INTO purchase_order_detail (purchase_order_id, quote_id, product_id, quantity, unit_cost_tax_exc, exchange_type, purchase_order_status_id, date_add) " &
                "VALUES (@p0, @p1, @p2, @p3, 5, 20, 1, NOW())", po, quoteId, productId, quantity)
        Return po
    End Function

    ' ---------- Purchase order, containers ----------

    ''' <summary>
    ''' QuoteList opens the order (PurchaseOrderFormOLD) from its #PO_iD cell; its ticked line goes to a
    ''' container through PurchaseAssignContainer, which first refuses a container without room (rule:
    ''' CBM check), then takes a new one made through ContainerForm.
    ''' </summary>
    <Fact>
    Public Sub PurchaseOrder_AssignLineToANewContainerAfterTheCbmCheck()
        ' The quote takes 20 m3 and the small container holds only 10, so the first assignment
        ' must be refused.
        Dim q = AddQuote(m3:=20)
        Dim po = AddPurchaseOrder(q)
        Dim small = AddContainer(10)
        Dim ql = SearchQuotes()
        Dim row = RowOf(ql.DataGridView1, "quote_id", q)
        ' The current cell is the order-id column. Double-clicking it opens the order, not the
        ' quote.
        ql.DataGridView1.CurrentCell = row.Cells("purchase_order_id")
        Dim containerShown As Object = Nothing
        OnDialog(Of PurchaseOrderFormOLD)(Sub(pof)
                               pof.DataGridView1.Rows(0).Cells("chk").Value = True
                               pof.AssignContainerBtn.PerformClick()
                               ' Lets the order form refresh its grid after the assignment before
                               ' the container_name cell is read.
                               Idle()
                               containerShown = pof.DataGridView1.Rows(0).Cells("container_name").Value
                           End Sub)
        OnDialog(Of PurchaseAssignContainer)(Sub(pac)
                               ' The assign dialog's total is the ticked line's m3 (20), shown
                               ' with four decimals.
                               Assert.Equal("20.0000", pac.totalCBMtxt.Text)
                               Pick(pac.containerCbx, small)
                               ' This save is refused, so the container has no assignment yet and
                               ' the test can go on in the same dialog.
                               pac.saveAssingContainerBtn.PerformClick()
                               ' Opens ContainerForm, answered by the third queued handler. The
                               ' Idle and the Pick that follow run after that form has saved
                               ' "NUEVO-" & tag.
                               pac.btnAddContainer.PerformClick()
                               Idle()
                               Pick(pac.containerCbx, Db.Scalar("SELECT container_id FROM container WHERE container_name = @p0", "NUEVO-" & tag))
                               pac.saveAssingContainerBtn.PerformClick()
                           End Sub)
        OnDialog(Of ContainerForm)(Sub(cf)
                               ' Documents need a saved container.
                               cf.TabControl1.SelectedIndex = cf.TabControl1.TabPages.IndexOfKey("TabPage4")
                               cf.upAttachBtn.PerformClick()
                               cf.TabControl1.SelectedIndex = 0
                               cf.nameContainerTxt.Text = "NUEVO-" & tag
                               cf.DepartureCityTxt.Text = "Ningbo"
                               Pick(cf.KindContainerCbx, 3)
                               Pick(cf.ArrivalStatusCbx, 1)
                               Pick(cf.warehouseCbx, 28)
                               Pick(cf.companyCbx, 1)
                               cf.SaveContainerBtn.PerformClick()
                           End Sub)
        ' The row's double-click opens the three dialogs in the queued order. Ui.Seen then checks
        ' that none other was shown.
        Invoke(ql, "DataGridView1_CellDoubleClick", ql.DataGridView1, New DataGridViewCellEventArgs(ql.DataGridView1.CurrentCell.ColumnIndex, row.Index))
        Assert.Equal({"PurchaseOrderFormOLD", "PurchaseAssignContainer", "ContainerForm"}, Ui.Seen)
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Espacio insuficiente"))
        Assert.Contains("Contenedor Guardado", Ui.Messages)
        Assert.Contains("Guarda el contenedor antes de cargar documentos", Ui.Messages)
        Dim created = Db.Table("SELECT container_id, CBM, nbr_pediment FROM container WHERE container_name = @p0", "NUEVO-" & tag)
        ' The test types no CBM in ContainerForm, yet the saved container must have CBM 68 and
        ' nbr_pediment "0".
        Assert.Equal(68D, CDec(created.Rows(0)("CBM")))
        Assert.Equal("0", CStr(created.Rows(0)("nbr_pediment")))
        Dim assigned = Db.Table("SELECT container_id, m3_used FROM container_oc_product WHERE purchase_order_id = @p0 AND product_id = @p1", po, productId)
        Assert.Equal(1, assigned.Rows.Count)
        Assert.Equal(CInt(created.Rows(0)("container_id")), CInt(assigned.Rows(0)("container_id")))
        ' The whole 20 m3 of the line goes to the new container, which has room: 20 of 68.
        Assert.Equal(20D, CDec(assigned.Rows(0)("m3_used")))
        Assert.Equal("NUEVO-" & tag, CStr(containerShown))
    End Sub

    ''' <summary>Above 71 CBM the line is spread over the containers picked in the list, none taking more than is left.</summary>
    <Fact>
    Public Sub PurchaseOrder_ALoadAbove71TakesOnlyWhatIsLeftFromTheListedContainers()
        ' An 80 m3 line, above the 71 of the rule. The picked containers hold 100 and 50.
        Dim po = AddPurchaseOrder(AddQuote(m3:=80))
        Dim big = AddContainer(100)
        Dim small = AddContainer(50)
        Dim ql = SearchQuotes()
        ' Found by order id, because the quote id is not kept in a variable here.
        ql.DataGridView1.CurrentCell = RowOf(ql.DataGridView1, "purchase_order_id", po).Cells("purchase_order_id")
        OnDialog(Of PurchaseOrderFormOLD)(Sub(pof)
                               pof.DataGridView1.Rows(0).Cells("chk").Value = True
                               pof.AssignContainerBtn.PerformClick()
                           End Sub)
        OnDialog(Of PurchaseAssignContainer)(Sub(pac)
                               ' Each pick adds to the list's selection; the placeholder picked on load is let go.
                               Pick(pac.containerIdLBL, small)
                               Pick(pac.containerIdLBL, big)
                               ' Deselects item 0, the placeholder that was selected on load. The
                               ' only picks left are the two containers.
                               pac.containerIdLBL.SetSelected(0, False)
                               pac.saveAssingContainerBtn.PerformClick()
                           End Sub)
        ' Starts from the current cell's own row and column, as the user's double-click would.
        Invoke(ql, "DataGridView1_CellDoubleClick", ql.DataGridView1, New DataGridViewCellEventArgs(ql.DataGridView1.CurrentCell.ColumnIndex, ql.DataGridView1.CurrentCell.RowIndex))
        Dim assigned = Db.Table("SELECT container_id, m3_used FROM container_oc_product WHERE purchase_order_id = @p0", po)
        Assert.Equal(1, assigned.Rows.Count)
        Assert.Equal(big, CInt(assigned.Rows(0)("container_id")))
        ' All 80 m3 fit in the 100 container, so one row with 80 is expected and the 50 container
        ' gets none.
        Assert.Equal(80D, CDec(assigned.Rows(0)("m3_used")))
    End Sub

    ''' <summary>QuoteList "->AsignarContenedor": the quote's order line goes into the picked container.</summary>
    <Fact>
    Public Sub QuoteList_AsignarContenedorPutsTheOrderLineInTheContainer()
        Dim q = AddQuote()
        Dim po = AddPurchaseOrder(q)
        Dim c = AddContainer(68)
        Dim ql = SearchQuotes()
        ' Queued before RunAction, because the action opens QuoteAssignContainer modally.
        OnDialog(Of QuoteAssignContainer)(Sub(qac)
                               Pick(qac.containerIdLBL, c)
                               qac.saveAssingContainerBtn.PerformClick()
                           End Sub)
        RunAction(ql, "->AsignarContenedor", q)
        Assert.Equal(CLng(c), CLng(Db.Scalar("SELECT container_id FROM container_oc_product WHERE purchase_order_id = @p0 AND product_id = @p1", po, productId)))
        ' The QuoteList grid is reloaded after the action and shows the container on the quote's
        ' row.
        Assert.Equal(CStr(c), CStr(RowOf(ql.DataGridView1, "quote_id", q).Cells("container_id").Value))
    End Sub

    Private Function SearchContainers() As ContainerList
        Dim cl = DirectCast(OpenMenu(main.ContainerListMenuItem), ContainerList)
        ' The prefix matches every container this test made, whatever its CBM suffix.
        cl.SearchTxt.Text = "CONT-" & tag
        cl.Button3.PerformClick()
        Return cl
    End Function

    Private Function ContainerStatus(id As Integer) As Integer
        ' Reads the status from the database, not from the grid, so the assertions check what was
        ' saved.
        Return CInt(Db.Scalar("SELECT status_id FROM container WHERE container_id = @p0", id))
    End Function

    Private Sub SetStatus(cl As ContainerList, id As Integer, status As Integer)
        RowOf(cl.DataGridView1, "container_id", id).Cells("chk").Value = True
        ' The action combo is bound, so its values are status ids, including 0 for the
        ' placeholder. The pick is by value.
        Pick(cl.ActionMerchantCB, status)
        cl.Button2.PerformClick()
        ' Lets the list finish reloading after the action, before the next row is ticked.
        Idle()
    End Sub

    ''' <summary>
    ''' ContainerList moves a container one status forward and logs it; going back needs a supervisor
    ''' (LoginAlphaLevel: refused for a user without alpha, accepted for one with it); jumping ahead
    ''' is refused (rules of the status workflow).
    ''' </summary>
    <Fact>
    Public Sub ContainerList_StatusMovesOneStepForwardAndBackOnlyWithASupervisor()
        Dim c = AddContainer(68)
        Dim cl = SearchContainers()
        Assert.Equal("", Unreadable(cl.DataGridView1))
        ' A baseline of the whole tracking table. Exactly one row must be added by the first step.
        Dim tracked = CLng(Db.Scalar("SELECT COUNT(*) FROM container_status_tracking"))
        ' From 1 to 2 is one step forward, allowed for a user without alpha.
        SetStatus(cl, c, 2)
        Assert.Equal(2, ContainerStatus(c))
        Assert.Equal(tracked + 1, CLng(Db.Scalar("SELECT COUNT(*) FROM container_status_tracking")))

        ' From 2 to 4 skips 3 and is refused. The status stays 2.
        SetStatus(cl, c, 4)
        Assert.Contains("Esa accion no puede ejecutarse", Ui.Messages)
        Assert.Equal(2, ContainerStatus(c))

        OnDialog(Of LoginAlphaLevel)(Sub(l)
                                         ' The purchasing user has no alpha right, so this login
                                         ' must be refused and AlphaLevelLBL stays "0".
                                         l.EmailTxt.Text = "compras@test.local" : l.PasswordTxt.Text = "compras"
                                         l.Button1.PerformClick()
                                     End Sub)
        ' A Yes is queued for the question box answered during the step back. Without it, that box
        ' would be left waiting.
        Ui.Answers.Enqueue(DialogResult.Yes)
        SetStatus(cl, c, 1)
        Assert.Contains("Lo siento muchacho, necesitas ser un alfa", Ui.Messages)
        Assert.Equal("0", main.AlphaLevelLBL.Text)
        Assert.Equal(2, ContainerStatus(c))

        OnDialog(Of LoginAlphaLevel)(Sub(l)
                                         ' The supervisor user created with alpha=1. After this
                                         ' login the step back from 2 to 1 goes through.
                                         l.EmailTxt.Text = "jefe@test.local" : l.PasswordTxt.Text = "jefe"
                                         l.Button1.PerformClick()
                                     End Sub)
        Ui.Answers.Enqueue(DialogResult.Yes)
        SetStatus(cl, c, 1)
        ' After an accepted login the main window's label holds the supervisor's user_id.
        Assert.Equal(CStr(Db.Scalar("SELECT user_id FROM `user` WHERE email = 'jefe@test.local'")), main.AlphaLevelLBL.Text)
        Assert.Equal(1, ContainerStatus(c))
        ' Only the two logins opened a dialog. The forward moves and the refused jump opened none.
        Assert.Equal({"LoginAlphaLevel", "LoginAlphaLevel"}, Ui.Seen)
        ' Each change is logged against the container it moved.
        Assert.Equal("2,1", CStr(Db.Scalar("SELECT GROUP_CONCAT(status_id ORDER BY status_id DESC) FROM container_status_tracking WHERE container_id = @p0", c)))

        ' The placeholder "--Elija una opcion--" (0) is no status, even for a supervisor.
        OnDialog(Of LoginAlphaLevel)(Sub(l)
                                         ' Even after a supervisor login, status 0 (the
                                         ' placeholder) must leave the container at 1.
                                         l.EmailTxt.Text = "jefe@test.local" : l.PasswordTxt.Text = "jefe"
                                         l.Button1.PerformClick()
                                     End Sub)
        Ui.Answers.Enqueue(DialogResult.Yes)
        SetStatus(cl, c, 0)
        Assert.Equal(1, ContainerStatus(c))
    End Sub

    ''' <summary>ContainerList opens a container in ContainerForm: edit and save, then a payment (ContainerPayment).</summary>
    <Fact>
    Public Sub ContainerList_OpenContainerEditItAndPayIt()
        ' A 58 CBM container, so its name ends in "-58", as the form's first assertion expects.
        Dim c = AddContainer(58)
        Dim cl = SearchContainers()
        Dim row = RowOf(cl.DataGridView1, "container_id", c)
        cl.DataGridView1.CurrentCell = row.Cells("container_id")
        ' A temporary file with the text "%PDF-1.4 pago" serves as the payment's document. The
        ' same text is expected in the file saved at the end.
        Dim pdf = IO.Path.GetTempFileName()
        IO.File.WriteAllText(pdf, "%PDF-1.4 pago")
        OnDialog(Of ContainerForm)(Sub(cf)
                                       Assert.Equal("CONT-" & tag & "-58", cf.nameContainerTxt.Text)
                                       cf.DepartureCityTxt.Text = "Qingdao"
                                       ' Company 2 replaces the 1 from AddContainer, and the saved
                                       ' row is checked below.
                                       Pick(cf.companyCbx, 2)
                                       cf.SaveContainerBtn.PerformClick()
                                   End Sub)
        ' Column 1 of the container's row. The first queued ContainerForm handler edits and saves.
        Invoke(cl, "DataGridView1_CellDoubleClick", cl.DataGridView1, New DataGridViewCellEventArgs(1, row.Index))
        ' Tab "Pagos": "Realizar pago" registers a payment of the container.
        OnDialog(Of ContainerForm)(Sub(cf)
                                       cf.TabControl1.SelectedIndex = cf.TabControl1.TabPages.IndexOfKey("TabPage3")
                                       cf.makePaymentBtn.PerformClick()
                                   End Sub)
        OnDialog(Of ContainerPayment)(Sub(cp)
                                          Pick(cp.containerConceptCBX, 2)
                                          Pick(cp.paymentTypeCBX, 5)
                                          Pick(cp.bankIdCbx, 1)
                                          cp.rutaFile.Text = pdf
                                          ' "1500 USD" is not a number, so the first save is
                                          ' refused with a message starting "CALMA". The second
                                          ' save, with "1500", goes through.
                                          cp.amountUSDtxt.Text = "1500 USD" : cp.exchangeTypeTxt.Text = "18.5"
                                          cp.SavePayBTN.PerformClick()
                                          Assert.StartsWith("CALMA", Ui.Messages.Last())
                                          cp.amountUSDtxt.Text = "1500"
                                          cp.SavePayBTN.PerformClick()
                                      End Sub)
        ' The container is opened a second time for the payment. The queued ContainerForm handler
        ' opens ContainerPayment from the Pagos tab.
        Invoke(cl, "DataGridView1_CellDoubleClick", cl.DataGridView1, New DataGridViewCellEventArgs(1, row.Index))
        Assert.Contains("Contenedor Actualizado", Ui.Messages)
        Assert.Equal("Qingdao", CStr(Db.Scalar("SELECT departure_city FROM container WHERE container_id = @p0", c)))
        Assert.Equal(2, CInt(Db.Scalar("SELECT company_id FROM container WHERE container_id = @p0", c)))
        ' Payments of a container are linked with source 'CONT', and the container id goes in the
        ' column soource_id, spelled as the table has it.
        Dim pay = Db.Table("SELECT n.amount_usd, n.exchange_type, p.payment_type_id FROM payment_note_purchase p JOIN payment_note n ON n.payment_note_id = p.payment_note_id WHERE p.source = 'CONT' AND p.soource_id = @p0", c)
        ' Exactly one payment: the refused first save wrote nothing.
        Assert.Equal(1, pay.Rows.Count)
        Assert.Equal(1500D, CDec(pay.Rows(0)("amount_usd")))
        Assert.Equal(5, CInt(pay.Rows(0)("payment_type_id")))
        ' Tab "Pagos": the payment's document is saved and opened.
        Dim saved = IO.Path.Combine(IO.Path.GetTempPath(), "pago-" & tag & ".pdf")
        ' A file that lists each path the program opened, one per line. At the end it must hold
        ' only the saved document.
        Dim log = ReturnsTests.Opened()
        OnDialog(Of ContainerForm)(Sub(cf)
                                       cf.TabControl1.SelectedIndex = cf.TabControl1.TabPages.IndexOfKey("TabPage3")
                                       ' The payment grid's first row is the payment saved above.
                                       ' Column 10 of it is clicked to save and open its document.
                                       cf.DataGridView2.CurrentCell = cf.DataGridView2.Rows(0).Cells(0)
                                       Ui.Answers.Enqueue(DialogResult.Yes)
                                       Invoke(cf, "DataGridView2_CellClick", cf.DataGridView2, New DataGridViewCellEventArgs(10, 0))
                                   End Sub)
        ' Set before the third opening, so the document save that follows writes to saved, whose
        ' content is checked below.
        ManufacturingTests.SaveAs(saved)
        Invoke(cl, "DataGridView1_CellDoubleClick", cl.DataGridView1, New DataGridViewCellEventArgs(1, row.Index))
        ' Gives the program time to write and open the file before both are read.
        Pump(300)
        Assert.Equal("%PDF-1.4 pago", IO.File.ReadAllText(saved))
        Assert.Equal({saved}, IO.File.ReadAllLines(log))
    End Sub

    ' ---------- Suppliers, purchase orders, sale orders to buy ----------

    ''' <summary>SupplierListfrm "Nuevo" (SupplierForm) adds a supplier; the list's Desactivar action turns it off.</summary>
    <Fact>
    Public Sub SupplierList_NewSupplierThenDeactivateIt()
        Dim sl = DirectCast(OpenMenu(main.SupplierListfrmMenuItem), SupplierListfrm)
        OnDialog(Of SupplierForm)(Sub(sf)
                                      ' Type 2 is shown in the list as "Nacional", checked after
                                      ' the save.
                                      sf.SupplierNameTxt.Text = "Nuevo " & tag
                                      sf.FiscalNameTxt.Text = "Nuevo " & tag & " SA de CV"
                                      Pick(sf.SupplierTypeCB, 2)
                                      sf.ContactEmailTxt.Text = "ventas@nuevo.example"
                                      sf.Button1.PerformClick()
                                  End Sub)
        ' Button1 of the list opens SupplierForm. Idle then lets the list reload with the new
        ' supplier.
        sl.Button1.PerformClick()
        Idle()
        Assert.Contains("Proveedor guardado", Ui.Messages)
        ' The lookup only finds the row if it was saved active and with type 2, so it checks both
        ' at once.
        Dim id = CInt(Db.Scalar("SELECT supplier_id FROM supplier WHERE supplier_name = @p0 AND active = 1 AND supplier_type_id = 2", "Nuevo " & tag))
        Dim row = RowOf(sl.DataGridView1, "supplier_id", id)
        Assert.Equal("Nacional", CStr(row.Cells("supplier_type_name").Value))

        ' The same name again is refused.
        OnDialog(Of SupplierForm)(Sub(sf)
                                      ' Only the name is typed. The save must be refused for the
                                      ' duplicate name before any other check can pass it.
                                      sf.SupplierNameTxt.Text = "Nuevo " & tag
                                      sf.Button1.PerformClick()
                                  End Sub)
        sl.Button1.PerformClick()
        Idle()
        Assert.Contains("Ya existe un proveedor con ese nombre", Ui.Messages)

        row.Cells("chk").Value = True
        ' ActionCB holds plain strings, so the action is picked by its text and not with Pick.
        sl.ActionCB.SelectedItem = "Desactivar"
        sl.Button2.PerformClick()
        Assert.Equal(0, CInt(Db.Scalar("SELECT active FROM supplier WHERE supplier_id = @p0", id)))
        ' The list (on "Todos") is loaded again and shows the change.
        Assert.Equal(0, CInt(RowOf(sl.DataGridView1, "supplier_id", id).Cells("active").Value))
    End Sub

    ''' <summary>PurchaseOrderList finds the supplier's orders; AplicarPago hands the ticked ones to PurchaseSelectPaymentNote.</summary>
    <Fact>
    Public Sub PurchaseOrderList_SearchAndAplicarPagoOpensThePaymentNotes()
        Dim po = AddPurchaseOrder(AddQuote())
        Dim pl = DirectCast(OpenMenu(main.PurchaseOrderListMenuItem), PurchaseOrderList)
        ' The supplier filter is a bound combo, picked by id.
        Pick(pl.CBSupplier_id, supplierId)
        pl.Button3.PerformClick()
        Dim row = RowOf(pl.DataGridView1, "purchase_order_id", po)
        Assert.Equal("", Unreadable(pl.DataGridView1))
        ' Status 1 is listed as "Abierta".
        Assert.Equal("Abierta", CStr(row.Cells("status_name").Value))
        row.Cells("chk").Value = True
        ' AplicarPago hands the ticked orders to PurchaseSelectPaymentNote, which the handler
        ' below reads.
        pl.ActionMerchantCB.SelectedItem = "AplicarPago"
        Dim lines As New List(Of String)
        OnDialog(Of PurchaseSelectPaymentNote)(Sub(psn)
                                                   ' The dialog's first cell must hold the order id,
                                                   ' then the supplier's name and id, all checked in
                                                   ' this order.
                                                   lines.Add(CStr(psn.DataGridView1.Rows(0).Cells(0).Value))
                                                   lines.Add(psn.SupplierNameTxt.Text)
                                                   lines.Add(psn.SupplierIDLbl.Text)
                                               End Sub)
        pl.Button2.PerformClick()
        Assert.Equal({CStr(po), "Prov " & tag, CStr(supplierId)}, lines)
    End Sub

    ''' <summary>
    ''' PurchaseSaleOrderList "Dropshipping": the dropshipping warehouse picker (joined from the delivery
    ''' list) hands its warehouse back; the sale line goes to status 8 and its order to that warehouse.
    ''' </summary>
    <Fact>
    Public Sub PurchaseSaleOrderList_DropshippingUsesThePickedWarehouse()
        ' Every order of the program has a customer; orders other tests left without one would head the customer list.
        Db.Exec("UPDATE sale_order_header SET customer_id = 27 WHERE customer_id IS NULL")
        ' An Extraccion order: the search keeps Tipo at "--Todos--".
        Dim so = CInt(Db.Exec("INSERT INTO sale_order_header (reference_order_number, date_add, sale_order_type_id, sale_order_status_id, warehouse_id, customer_id) VALUES (@p0, NOW(), 4, 1, 28, 27)", "REF-" & tag))
        ' One unit of the product, so the SKU search finds this sale order.
        Db.Exec("INSERT INTO sale_order_detail (sale_order_id, product_id, quantity, sale_order_status_id, unit_price_tax_inc) VALUES (@p0, @p1, 1, 1, 100)", so, productId)
        Dim psl = DirectCast(OpenMenu(main.PurchaseSaleOrderListMenuItem), PurchaseSaleOrderList)
        psl.SearchTxt.Text = "SKU-" & tag
        psl.Button3.PerformClick()
        Assert.Equal("", Unreadable(psl.DataGridView1))
        RowOf(psl.DataGridView1, "sale_order_id", so).Cells("chk").Value = True
        psl.ActionMerchantCB.SelectedItem = "Dropshipping"
        ' The picker returns warehouse 60. The form keeps it in warehouse_id and uses it for the
        ' order.
        OnDialog(Of WarehouseDeliveryOrderListDropshippingWarehouseList)(Sub(p)
                                                                             Pick(p.WarehouseIdCB, 60)
                                                                             p.Button1.PerformClick()
                                                                         End Sub)
        ' A Yes is queued for the question box answered before the action runs.
        Ui.Answers.Enqueue(DialogResult.Yes)
        psl.Button1.PerformClick()
        Assert.Equal(60, psl.warehouse_id)
        Assert.Contains("Accion Terminada", Ui.Messages)
        ' The order header moves to warehouse 60 and its line to status 8.
        Assert.Equal(60, CInt(Db.Scalar("SELECT warehouse_id FROM sale_order_header WHERE sale_order_id = @p0", so)))
        Assert.Equal(8, CInt(Db.Scalar("SELECT sale_order_status_id FROM sale_order_detail WHERE sale_order_id = @p0", so)))
    End Sub

    ' ---------- Logs and reports (search) ----------

    ''' <summary>BitacoraCompras, Binacle (with its pending total in USD and MXN) and PaymentQuoteList find this test's order line / quote by its SKU.</summary>
    <Fact>
    Public Sub PurchaseLogs_FindTheOrderLineAndTheQuoteBySku()
        Dim q = AddQuote()
        Dim po = AddPurchaseOrder(q)
        ' The same order line goes into two containers: 20 m3 in one of 68 CBM and 5 m3 in one of
        ' 58. The two rows test that the pending total counts the line once.
        Db.Exec("INSERT INTO container_oc_product (container_id, purchase_order_id, product_id, m3_used) VALUES (@p0, @p1, @p2, 20), (@p3, @p1, @p2, 5)", AddContainer(68), po, productId, AddContainer(58))

        Dim bc = DirectCast(OpenMenu(main.BitacoraComprasMenuItem), BitacoraCompras)
        bc.SearchTxt.Text = "SKU-" & tag
        bc.Button3.PerformClick()
        Assert.Equal("", Unreadable(bc.DataGridView1))
        ' The order line's row must show this test's product name.
        Assert.Equal("Silla " & tag, CStr(RowOf(bc.DataGridView1, "purchase_order_id", po).Cells("product_name").Value))

        Dim bn = DirectCast(OpenMenu(main.BinacleMenuItem), Binacle)
        bn.SearchTxt.Text = "SKU-" & tag
        bn.Button3.PerformClick()
        ' The first container listed for the order must be the 68 CBM one.
        Assert.Equal("CONT-" & tag & "-68", CStr(RowOf(bn.DataGridView1, "purchase_order_id", po).Cells("container_name").Value))
        ' Nothing paid yet: advance 30% + rest 70% of 10 x 5 USD (counted once, though the line is in two containers), no taxes; a rate typed converts it to MXN.
        Assert.Equal("50.00", bn.AccumulatedTtx.Text)
        bn.exchangeTypeTxt.Text = "19.5"
        Invoke(bn, "exchangeTypeTxt_KeyDown", bn.exchangeTypeTxt, New KeyEventArgs(Keys.Enter))
        ' 50 x 19.5 = 975.00. Enter in the rate box recomputes the MXN amount.
        Assert.Equal("975.00", bn.amountMxnTxt.Text)
        bn.exchangeTypeTxt.Text = "20"
        Invoke(bn, "exchangeTypeTxt_Leave", bn.exchangeTypeTxt, EventArgs.Empty)
        ' 50 x 20 = 1000, formatted with a thousands separator. Leaving the box also recomputes.
        Assert.Equal("1,000.00", bn.amountMxnTxt.Text)
        bn.exchangeTypeTxt.Text = ""
        Invoke(bn, "exchangeTypeTxt_KeyDown", bn.exchangeTypeTxt, New KeyEventArgs(Keys.Enter))
        ' An empty rate gives "00.00" and not an error.
        Assert.Equal("00.00", bn.amountMxnTxt.Text)

        ' A second line (10 x 2 USD, not in a container), then a subtotal (type 3) note applied to the whole order (AplicarPago):
        ' the quotes and the container lines show it; each quote has its share of it still to pay (50 - 25, 20 - 10), counted once.
        Dim product2 = CInt(Db.Exec("INSERT INTO product (product_name, seller_sku, supplier_id, active, cbm) VALUES (@p0, @p1, @p2, 1, 2)", "Mesa " & tag, "SKU-" & tag & "-2", supplierId))
        ' A quote of 10 x 2 USD = 20 for the second product. It gets an order line in the same
        ' order but no container.
        Dim q2 = CInt(Db.Exec("INSERT INTO quotation_items (product_id, supplier_id, quantity, unit_cost, exchange_type, current_status_id, date_production, date_created) VALUES (@p0, @p1, 10, 2, 20, 1, NOW(), NOW())", product2, supplierId))
        Db.Exec("INSERT INTO purchase_order_detail (purchase_order_id, quote_id, product_id, quantity, unit_cost_tax_exc, exchange_type, purchase_order_status_id, date_add) VALUES (@p0, @p1, @p2, 10, 2, 20, 1, NOW())", po, q2, product2)
        ' A 35 USD note of payment type 3 for this supplier.
        Dim note = CInt(Db.Exec("INSERT INTO payment_note (supplier_id, amount_usd, payment_type_id, bank_type_id, date_payment, date_created) VALUES (@p0, 35, 3, 1, NOW(), NOW())", supplierId))
        ' Applies the 35 to the whole order. The order is 50 + 20 = 70 USD, so each quote gets
        ' half: 25 and 10, leaving 25 and 10 to pay.
        ModelPayNotes._addPayNotetoPurchaseOrder(note, po, 35D, 3)
        Dim pq = DirectCast(OpenMenu(main.PaymentQuoteListMenuItem), PaymentQuoteList)
        pq.SearchTxt.Text = "SKU-" & tag
        pq.Button3.PerformClick()
        Dim quoteRow = RowOf(pq.DataGridView1, "quote_id", q)
        Assert.Equal({CStr(po), CStr(note)}, {"purchase_order_id", "subtotal_payment_note_id"}.Select(Function(c) Convert.ToString(quoteRow.Cells(c).Value)))
        ' Sums pago_restante over every grid row of a quote. A quote can show on more than one row
        ' (q is in two containers), and the sum must still come to its share.
        Dim due = Function(id As Integer) pq.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells("quote_id").Value) = CStr(id)).Sum(Function(r) CDec(r.Cells("pago_restante").Value))
        Assert.Equal({25D, 10D}, {due(q), due(q2)})
        ' Three rows match q on its two container rows and q2 on one. The advance is 30% of 70 =
        ' 21.00 and the subtotal 70% of 70 = 49.00.
        Assert.Equal({"3", "21.00", "49.00"}, {CStr(pq.DataGridView1.Rows.Count), pq.AdvanceUSDTxt.Text, pq.SubTotalUSDTxt.Text})
        ' Every container line of the order shows at least the note's 35 USD as paid.
        Assert.Equal(35D, CDec(Db.Scalar("SELECT MIN(payment_usd) FROM ralvenor_v_container_oc_product WHERE purchase_order_id = @p0", po)))
        ' Binacle shows the note's payment date in its final-payment date column as a date.
        bn.Button3.PerformClick()
        ' The note's payment date is today, shown in the current culture's short date format.
        Assert.Equal(Today.ToString("d"), CStr(RowOf(bn.DataGridView1, "purchase_order_id", po).Cells("date_rest").FormattedValue))
        Assert.Empty(Ui.Messages)
    End Sub

    ''' <summary>BitacoraPedimentos and ReporteDocumentosPedimentos list a customs declaration paid today.</summary>
    <Fact>
    Public Sub CustomsReports_ListTheDeclarationPaidToday()
        ' Prefixed by a fixed number and ended by the tag, so the search finds only this test's
        ' declaration.
        Dim pedimento = "26473" & tag
        Db.Exec("INSERT INTO pedimentos_ana (clave, fecha_entrada, fecha_pago, pedimento) VALUES ('A1', NOW(), NOW(), @p0)", pedimento)
        ' Two expense rows whose invoices were never received.
        Db.Exec("INSERT INTO import_expense_breakdown (customs_declaration_number, document_type_id, uuid) VALUES (@p0, 96, @p1), (@p0, 84, @p2)", pedimento, "U1-" & tag, "U2-" & tag)
        Dim bp = DirectCast(OpenMenu(main.BitacoraPedimentosMenuItem), BitacoraPedimentos)
        bp.SearchTxt.Text = pedimento
        bp.Button3.PerformClick()
        ' The log lists the declaration. Only one row is expected for a number this unique.
        Assert.Equal(pedimento, CStr(bp.DataGridView1.Rows(0).Cells("pedimento").Value))
        Dim rd = DirectCast(OpenMenu(main.ReporteDocumentosPedimentosMenuItem), ReporteDocumentosPedimentos)
        rd.SearchTxt.Text = pedimento
        rd.Button3.PerformClick()
        Assert.Equal(pedimento, CStr(rd.DataGridView1.Rows(0).Cells("pedimento").Value))
        ' The two expense rows have no received invoices, so the report shows "FALTAN DOCS".
        Assert.Equal("FALTAN DOCS", CStr(rd.DataGridView1.Rows(0).Cells("contador_listo").Value))
        Assert.Empty(Ui.Messages)
    End Sub

    ' ---------- E-mail to the supplier ----------

    ''' <summary>
    ''' ModelPurchase._sendEmail (the mail button of WarehousePurchaseOrderFormOLD, a screen no menu
    ''' opens) signs in to the SMTP server of the settings and sends; the stand-in keeps the message.
    ''' </summary>
    <Fact>
    Public Sub SendEmail_GoesThroughTheSmtpServerOfTheSettings()
        ' The folder where mails land. WELDENEX_MAIL_DIR overrides the default.
        Dim dir = If(Environment.GetEnvironmentVariable("WELDENEX_MAIL_DIR"), "/tmp/weldenex-mail")
        ' Files already there are counted, so exactly one new file is expected.
        Dim before = If(IO.Directory.Exists(dir), IO.Directory.GetFiles(dir).Length, 0)
        ModelPurchase._sendEmail()
        Assert.Equal({"mail send"}, Ui.Messages)
        ' The newest file by write time is the message just sent.
        Dim mail = IO.Directory.GetFiles(dir).OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Last()
        Assert.Equal(before + 1, IO.Directory.GetFiles(dir).Length)
        Dim text = IO.File.ReadAllText(mail)
        ' The recipient and subject of the settings must appear in the stored message.
        Assert.Contains("X-Envelope-To: recipient@mail.example", text)
        Assert.Contains("Subject: Test Mail", text)
    End Sub

    ''' <summary>The order's "Agregar cotizacion" lists the supplier's approved quotations (status 2).</summary>
    <Fact>
    Public Sub PurchaseOrder_AddQuotationListsTheSuppliersApprovedQuotes()
        ' Quote q already sits on an order. Of the two quotes added after it, only the approved
        ' one may be offered.
        Dim q = AddQuote()
        AddPurchaseOrder(q)
        Dim approved = AddQuote(status:=2)
        AddQuote(status:=1)
        Dim ql = SearchQuotes()
        Dim row = RowOf(ql.DataGridView1, "quote_id", q)
        ql.DataGridView1.CurrentCell = row.Cells("purchase_order_id")
        Dim listed As New List(Of String)
        OnDialog(Of PurchaseOrderFormOLD)(Sub(pof)
                                              Assert.Equal("Prov " & tag, pof.supplierNameTxt.Text)
                                              pof.addQuotation.PerformClick()
                                          End Sub)
        OnDialog(Of PurchaseOrderFormAddQuotation)(Sub(a)
                                                       For Each r As DataGridViewRow In a.DataGridView1.Rows
                                                           ' Only ids from q on are kept, so approved quotes
                                                           ' other tests left for other suppliers are ignored.
                                                           If CInt(r.Cells("quote_id").Value) >= q Then listed.Add(CStr(r.Cells("quote_id").Value))
                                                       Next
                                                   End Sub)
        Invoke(ql, "DataGridView1_CellDoubleClick", ql.DataGridView1, New DataGridViewCellEventArgs(ql.DataGridView1.CurrentCell.ColumnIndex, row.Index))
        Assert.Equal({CStr(approved)}, listed)
    End Sub

    ''' <summary>"Exportar" writes the ticked rows to the export folder (no drive letter here) and opens it.</summary>
    <Fact>
    Public Sub Exportar_WritesTheTickedRowsAndOpensTheFolder()
        Dim q = AddQuote()
        Dim po = AddPurchaseOrder(q)
        Dim log = ReturnsTests.Opened()
        ' One second back, so files written in this second still count as new.
        Dim started = DateTime.Now.AddSeconds(-1)
        Dim bc = DirectCast(OpenMenu(main.BitacoraComprasMenuItem), BitacoraCompras)
        bc.SearchTxt.Text = "SKU-" & tag
        bc.Button3.PerformClick()
        ' Column 0 is the tick column of BitacoraCompras. Button5 exports the ticked rows.
        RowOf(bc.DataGridView1, "purchase_order_id", po).Cells(0).Value = True
        bc.Button5.PerformClick()
        Dim ql = SearchQuotes()
        RowOf(ql.DataGridView1, "quote_id", q).Cells("chk").Value = True
        ql.Button5.PerformClick()
        Pump(300)
        Assert.Equal({"Se exporto correctamente", "Se exporto correctamente"}, Ui.Messages)
        ' The folder is opened twice, once per export. The pattern allows one or more leading
        ' slashes.
        Assert.Equal(2, IO.File.ReadAllLines(log).Count(Function(l) Text.RegularExpressions.Regex.IsMatch(l, "^/+MerchantExportRALVENOR$")))
        ' Only files written since the start are read. Each export's file must contain the SKU.
        Dim written = New IO.DirectoryInfo("/MerchantExportRALVENOR").GetFiles().Where(Function(f) f.LastWriteTime >= started).Select(Function(f) IO.File.ReadAllText(f.FullName))
        Assert.Equal(2, written.Count(Function(t) t.Contains("SKU-" & tag)))
    End Sub

    ''' <summary>
    ''' ContainerForm tab "Documentos": the first upload asks for the customs declaration number, stores
    ''' the file and moves the container to status 4 (En aduana).
    ''' </summary>
    <Fact>
    Public Sub ContainerForm_FirstDocumentSetsTheCustomsDeclaration()
        ' A fresh container at status 1 with nbr_pediment "0". The first upload sets both.
        Dim c = AddContainer(28)
        Dim cl = SearchContainers()
        Dim row = RowOf(cl.DataGridView1, "container_id", c)
        cl.DataGridView1.CurrentCell = row.Cells("container_id")
        Dim file = IO.Path.GetTempFileName()
        IO.File.WriteAllText(file, "%PDF-1.4 pedimento")
        Dim saved = IO.Path.Combine(IO.Path.GetTempPath(), "pedimento-" & tag & ".pdf")
        Dim log = ReturnsTests.Opened()
        OnDialog(Of ContainerForm)(Sub(cf)
                                       cf.TabControl1.SelectedIndex = cf.TabControl1.TabPages.IndexOfKey("TabPage4")
                                       ' The upload shows an input box and then a file dialog. The
                                       ' next two handlers answer them in that order, before this
                                       ' handler goes on to the download.
                                       cf.upAttachBtn.PerformClick()
                                       ' "Descargar" saves the document and opens it.
                                       cf.DataGridView3.CurrentCell = cf.DataGridView3.Rows(0).Cells(1)
                                       Ui.Answers.Enqueue(DialogResult.Yes)
                                       Invoke(cf, "DataGridView3_CellClick", cf.DataGridView3, New DataGridViewCellEventArgs(2, 0))
                                   End Sub)
        OnDialog(Of Form)(Sub(inputBox)
                              ' The number typed becomes the container's nbr_pediment.
                              inputBox.Controls.OfType(Of TextBox).First().Text = "2647-" & tag
                              inputBox.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                          End Sub)
        OnDialog(Of Form)(Sub(fileDialog)
                              ' The second combo box in the file dialog takes the file's path.
                              fileDialog.Controls.OfType(Of ComboBox)().ElementAt(1).Text = file
                              fileDialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                          End Sub)
        ' Set before the form opens, so the download in the first handler writes to saved.
        ManufacturingTests.SaveAs(saved)
        Invoke(cl, "DataGridView1_CellDoubleClick", cl.DataGridView1, New DataGridViewCellEventArgs(1, row.Index))
        Pump(300)
        Assert.Contains("Archivo(s) Cargado(s)", Ui.Messages)
        Assert.Equal("2647-" & tag, CStr(Db.Scalar("SELECT nbr_pediment FROM container WHERE container_id = @p0", c)))
        Assert.Equal(4, ContainerStatus(c))
        ' The file is stored as its Base64 text, so the bytes read back must match exactly.
        Assert.Equal(Convert.ToBase64String(IO.File.ReadAllBytes(file)), CStr(Db.Scalar("SELECT document_encode FROM document_attachment WHERE container_id = @p0", c)))
        Assert.Equal("%PDF-1.4 pedimento", IO.File.ReadAllText(saved))
        Assert.Equal({saved}, IO.File.ReadAllLines(log))
    End Sub

    ''' <summary>ContainerForm tab "Ordenes" lists the order lines in the container and the space they take
    ''' (one line came from no quotation); Delete takes one out.</summary>
    <Fact>
    Public Sub ContainerForm_OrdersTabListsTheLinesAndDeleteTakesOneOut()
        Dim q = AddQuote()
        Dim po = AddPurchaseOrder(q)
        ' A second order whose line came from no quote. Its container row must still be listed.
        Dim other = AddPurchaseOrder(DBNull.Value)
        Dim c = AddContainer(68)
        ' 12 m3 from the quoted line and 8 from the other, both in the 68 CBM container.
        Db.Exec("INSERT INTO container_oc_product (container_id, purchase_order_id, product_id, m3_used) VALUES (@p0, @p1, @p2, 12), (@p0, @p3, @p2, 8)", c, po, productId, other)
        Dim cl = SearchContainers()
        Dim row = RowOf(cl.DataGridView1, "container_id", c)
        cl.DataGridView1.CurrentCell = row.Cells("container_id")
        ' -1 and Nothing show whether the handler ran at all.
        Dim listed As Integer = -1, used As String = Nothing
        OnDialog(Of ContainerForm)(Sub(cf)
                                       cf.TabControl1.SelectedIndex = cf.TabControl1.TabPages.IndexOfKey("TabPage2")
                                       listed = cf.DataGridView1.Rows.Count
                                       used = cf.spaceUsedTxt.Text & "/" & cf.spaceAvailableTxt.Text
                                       ' The first visible cell, because setting CurrentCell to a
                                       ' hidden column throws in a DataGridView.
                                       cf.DataGridView1.CurrentCell = cf.DataGridView1.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(x) x.Visible)
                                       Ui.Answers.Enqueue(DialogResult.Yes)
                                       ' Delete removes the current row's line from the container
                                       ' after the queued Yes.
                                       Invoke(cf, "DataGridView1_KeyDown", cf.DataGridView1, New KeyEventArgs(Keys.Delete))
                                   End Sub)
        Invoke(cl, "DataGridView1_CellDoubleClick", cl.DataGridView1, New DataGridViewCellEventArgs(1, row.Index))
        Assert.Equal(2, listed)
        ' 12 + 8 = 20 used, and 68 - 20 = 48 left, both with four decimals.
        Assert.Equal("20.0000/48.0000", used)
        ' One of the two container rows is left.
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM container_oc_product WHERE container_id = @p0", c)))
    End Sub

End Class
