Imports System.Reflection
Imports WeldeNex

''' <summary>
''' Purchasing, quotations and containers (issue 5): each job driven from the menu as a user runs it,
''' then the rules they rest on (quotation to purchase order, PO status, container CBM check, alpha login).
''' </summary>
Public Class PurchasingTests
    Implements IDisposable

    Private ReadOnly tag As String = Guid.NewGuid().ToString("N").Substring(0, 6)
    Private ReadOnly supplierId As Integer
    Private ReadOnly productId As Integer
    Private ReadOnly main As MDIParent1

    Public Sub New()
        supplierId = CInt(Db.Exec("INSERT INTO supplier (supplier_name, fiscalname, active, supplier_type_id) VALUES (@p0, @p0, 1, 1)", "Prov " & tag))
        productId = CInt(Db.Exec("INSERT INTO product (product_name, seller_sku, supplier_id, active, cbm) VALUES (@p0, @p1, @p2, 1, 2)", "Silla " & tag, "SKU-" & tag, supplierId))
        Db.AddUser("compras@test.local", "compras", "menu_quotation=1, menu_purchase=1, menu_container=1, menu_payment=1")
        Db.AddUser("jefe@test.local", "jefe", "alpha=1")
        main = StartProgram("compras@test.local", "compras")
        Ui.Seen.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
        If errors.Count > 0 Then Throw New Exception("in a dialog: " & errors(0).ToString())
    End Sub

    Private ReadOnly errors As New List(Of Exception)

    ''' <summary>The program goes idle, as between two clicks of a user.</summary>
    Private Sub Idle()
        Application.RaiseIdle(EventArgs.Empty)
    End Sub

    ''' <summary>Answers the next dialog, a T, with the action; the dialog is closed afterwards.</summary>
    Private Sub OnDialog(Of T As Form)(act As Action(Of T))
        Ui.Dialogs.Enqueue(Sub(f)
                               Try
                                   act(DirectCast(f, T))
                               Catch ex As Exception
                                   errors.Add(ex)
                               Finally
                                   Idle()
                                   If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                               End Try
                           End Sub)
    End Sub

    ''' <summary>A quotation_items row of this test's supplier and product (status 1 unless given).</summary>
    Private Function AddQuote(Optional quantity As Integer = 10, Optional cost As Decimal = 5, Optional m3 As Decimal = 20, Optional status As Integer = 1) As Integer
        Return CInt(Db.Exec("INSERT INTO quotation_items (product_id, supplier_id, quantity, unit_cost, special_price, exchange_type, cbm, m3, " &
            "arancel, dta, seafreight, landfreight, aduana, nom, aditional_cost, production_days, date_production, date_created, current_status_id, user_id) " &
            "VALUES (@p0, @p1, @p2, @p3, 1, 20, 2, @p4, 0, 0, 100, 50, 0, 0, 0, 30, NOW(), NOW(), @p5, 1)", productId, supplierId, quantity, cost, m3, status))
    End Function

    Private Function AddContainer(cbm As Integer, Optional status As Integer = 1) As Integer
        Return CInt(Db.Exec("INSERT INTO container (container_name, departure_city, container_type_id, CBM, status_id, warehouse_id, company_id, user_id, " &
            "date_production, date_delivery, date_arrival, date_created) VALUES (@p0, 'Shanghai', 3, @p1, @p2, 28, 1, 1, NOW(), NOW(), NOW(), NOW())", "CONT-" & tag & "-" & cbm, cbm, status))
    End Function

    ''' <summary>Opens QuoteList from the menu and searches this test's SKU.</summary>
    Private Function SearchQuotes() As QuoteList
        Dim ql = DirectCast(OpenMenu(main.QuoteListMenuItem), QuoteList)
        ql.SearchTxt.Text = "SKU-" & tag
        ql.Button3.PerformClick()
        Return ql
    End Function

    Private Function RowOf(grid As DataGridView, column As String, value As Object) As DataGridViewRow
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(column).Value) = CStr(value))
    End Function

    Private Sub RunAction(ql As QuoteList, action As String, ParamArray quoteIds() As Integer)
        For Each id In quoteIds
            RowOf(ql.DataGridView1, "quote_id", id).Cells("chk").Value = True
        Next
        ql.ActionMerchantCB.SelectedValue = action
        ql.Button2.PerformClick()
    End Sub

    Private Sub Invoke(target As Object, method As String, ParamArray args() As Object)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    ' ---------- Quotations (QuoteList, QuoteForm) ----------

    <Fact>
    Public Sub QuoteList_NewQuoteWithQuoteFormThenEditItFromTheGrid()
        Dim ql = DirectCast(OpenMenu(main.QuoteListMenuItem), QuoteList)
        ql.Button1.PerformClick()
        Pump()
        Dim qf = Global.WeldeNex.My.MyProject.Forms.QuoteForm
        qf.SupplierIdCB.SelectedValue = supplierId
        qf.SellerSkuTxt.Text = "SKU-" & tag
        Invoke(qf, "SellerSkuTxt_KeyDown", qf.SellerSkuTxt, New KeyEventArgs(Keys.Enter))
        Assert.Equal(CStr(productId), qf.ProductIdTxt.Text)
        qf.QuantityTxt.Text = "12" : qf.UnitCostTxt.Text = "7.5" : qf.M3Txt.Text = "3"
        qf.Button1.PerformClick()
        Dim quoteId = CInt(Db.Scalar("SELECT MAX(quote_id) FROM quotation_items WHERE product_id = @p0", productId))
        Assert.Equal({"Cotizacion guardada #" & quoteId}, Ui.Messages)
        Assert.Equal(1, CInt(Db.Scalar("SELECT current_status_id FROM quotation_items WHERE quote_id = @p0", quoteId)))
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM quotation_tracking WHERE quote_id = @p0 AND status_id = 1", quoteId)))

        ' The new quote is listed; a double-click on its first column opens it in QuoteForm to edit.
        ql.SearchTxt.Text = "SKU-" & tag
        ql.Button3.PerformClick()
        Dim row = RowOf(ql.DataGridView1, "quote_id", quoteId)
        ql.DataGridView1.CurrentCell = row.Cells("quote_number")
        Dim loadedQuantity As String = Nothing
        OnDialog(Of QuoteForm)(Sub(form)
                               loadedQuantity = form.QuantityTxt.Text
                               form.QuantityTxt.Text = "15"
                               form.Button1.PerformClick()
                           End Sub)
        Invoke(ql, "DataGridView1_CellDoubleClick", ql.DataGridView1, New DataGridViewCellEventArgs(1, row.Index))
        Assert.Equal("12", loadedQuantity)
        Assert.Equal(15, CInt(Db.Scalar("SELECT quantity FROM quotation_items WHERE quote_id = @p0", quoteId)))
    End Sub

    <Fact>
    Public Sub QuoteList_StatusActionChangesTheQuoteAndLogsIt()
        Dim q = AddQuote()
        Dim ql = SearchQuotes()
        RunAction(ql, "Aprobada", q)
        Assert.Equal(2, CInt(Db.Scalar("SELECT current_status_id FROM quotation_items WHERE quote_id = @p0", q)))
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM quotation_tracking WHERE quote_id = @p0 AND status_id = 2", q)))
        Assert.Equal("Aprobada", CStr(RowOf(ql.DataGridView1, "quote_id", q).Cells("zoho_quote_status").Value))
    End Sub

    <Fact>
    Public Sub QuoteList_ClonarCopiesTheQuoteAsPending()
        Dim q = AddQuote(status:=3)
        Dim ql = SearchQuotes()
        RunAction(ql, "Clonar", q)
        Dim copies = Db.Table("SELECT quote_id, quantity, unit_cost, current_status_id FROM quotation_items WHERE product_id = @p0 AND quote_id <> @p1", productId, q)
        Assert.Equal(1, copies.Rows.Count)
        Assert.Equal(10, CInt(copies.Rows(0)("quantity")))
        Assert.Equal(1, CInt(copies.Rows(0)("current_status_id")))
    End Sub

    ''' <summary>Rule: CrearOC makes one purchase order per supplier, opened (status 1), one line per quote.</summary>
    <Fact>
    Public Sub QuoteList_CrearOCMakesOnePurchaseOrderPerSupplierFromTheQuotes()
        Dim q1 = AddQuote(quantity:=10, cost:=5)
        Dim q2 = AddQuote(quantity:=4, cost:=8)
        Dim ql = SearchQuotes()
        RunAction(ql, "CrearOC", q1, q2)
        Assert.Contains("Ordenes Creadas Satisfactoriamente", Ui.Messages)
        Dim po = Db.Table("SELECT purchase_order_id, purchase_order_status_id FROM purchase_order_header WHERE supplier_id = @p0", supplierId)
        Assert.Equal(1, po.Rows.Count)
        Assert.Equal(1, CInt(po.Rows(0)("purchase_order_status_id")))
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM purchase_order_header WHERE purchase_order_status_id = 10")))
        Dim poId = CInt(po.Rows(0)("purchase_order_id"))
        Dim lines = Db.Table("SELECT quote_id, quantity, unit_cost_tax_exc FROM purchase_order_detail WHERE purchase_order_id = @p0 ORDER BY quote_id", poId)
        Assert.Equal({q1, q2}, lines.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("quote_id"))).ToArray())
        Assert.Equal(4, CInt(lines.Rows(1)("quantity")))
        Assert.Equal(8D, CDec(lines.Rows(1)("unit_cost_tax_exc")))
        ' The list shows the order on both quotes.
        Assert.Equal(poId, CInt(RowOf(ql.DataGridView1, "quote_id", q1).Cells("purchase_order_id").Value))
    End Sub

    ''' <summary>Picks the item of a bound combo or list whose value is the given one.</summary>
    Private Sub Pick(list As ListControl, value As Object)
        Dim items As IList = If(TypeOf list Is ComboBox, DirectCast(DirectCast(list, ComboBox).Items, IList), DirectCast(DirectCast(list, ListBox).Items, IList))
        For i = 0 To items.Count - 1
            If CStr(DirectCast(items(i), DataRowView)(list.ValueMember)) = CStr(value) Then list.SelectedIndex = i : Return
        Next
        Throw New ArgumentException("no item " & CStr(value))
    End Sub

    ''' <summary>A purchase order (status 1) of this test's supplier with one line made from the quote.</summary>
    Private Function AddPurchaseOrder(quoteId As Integer, Optional quantity As Integer = 10) As Integer
        Dim po = CInt(Db.Exec("INSERT INTO purchase_order_header (supplier_id, purchase_order_status_id, user_id, date_add, date_created) VALUES (@p0, 1, 1, NOW(), NOW())", supplierId))
        Db.Exec("INSERT INTO purchase_order_detail (purchase_order_id, quote_id, product_id, quantity, unit_cost_tax_exc, exchange_type, purchase_order_status_id, date_add) " &
                "VALUES (@p0, @p1, @p2, @p3, 5, 20, 1, NOW())", po, quoteId, productId, quantity)
        Return po
    End Function

    ' ---------- Purchase order, containers ----------

    ''' <summary>
    ''' QuoteList opens the order (PurchaseOrderFormOLD); its ticked line goes to a container through
    ''' PurchaseAssignContainer, which first refuses a container without room (rule: CBM check), then
    ''' takes a new one made through ContainerForm.
    ''' </summary>
    <Fact>
    Public Sub PurchaseOrder_AssignLineToANewContainerAfterTheCbmCheck()
        Dim q = AddQuote(m3:=20)
        Dim po = AddPurchaseOrder(q)
        Dim small = AddContainer(10)
        Dim ql = SearchQuotes()
        Dim row = RowOf(ql.DataGridView1, "quote_id", q)
        ql.DataGridView1.CurrentCell = row.Cells("zoho_quote_status")
        Dim containerShown As Object = Nothing
        OnDialog(Of PurchaseOrderFormOLD)(Sub(pof)
                               pof.DataGridView1.Rows(0).Cells("chk").Value = True
                               pof.AssignContainerBtn.PerformClick()
                               Idle()
                               containerShown = pof.DataGridView1.Rows(0).Cells("container_name").Value
                           End Sub)
        OnDialog(Of PurchaseAssignContainer)(Sub(pac)
                               Assert.Equal("20.0000", pac.totalCBMtxt.Text)
                               Pick(pac.containerCbx, small)
                               pac.saveAssingContainerBtn.PerformClick()
                               pac.btnAddContainer.PerformClick()
                               Idle()
                               Pick(pac.containerCbx, Db.Scalar("SELECT container_id FROM container WHERE container_name = @p0", "NUEVO-" & tag))
                               pac.saveAssingContainerBtn.PerformClick()
                           End Sub)
        OnDialog(Of ContainerForm)(Sub(cf)
                               cf.nameContainerTxt.Text = "NUEVO-" & tag
                               cf.DepartureCityTxt.Text = "Ningbo"
                               Pick(cf.KindContainerCbx, 3)
                               Pick(cf.ArrivalStatusCbx, 1)
                               Pick(cf.warehouseCbx, 28)
                               Pick(cf.companyCbx, 1)
                               cf.SaveContainerBtn.PerformClick()
                           End Sub)
        Invoke(ql, "DataGridView1_CellDoubleClick", ql.DataGridView1, New DataGridViewCellEventArgs(2, row.Index))
        Assert.Equal({"PurchaseOrderFormOLD", "PurchaseAssignContainer", "ContainerForm"}, Ui.Seen)
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Espacio insuficiente"))
        Assert.Contains("Contenedor Guardado", Ui.Messages)
        Dim created = Db.Table("SELECT container_id, CBM FROM container WHERE container_name = @p0", "NUEVO-" & tag)
        Assert.Equal(68D, CDec(created.Rows(0)("CBM")))
        Dim assigned = Db.Table("SELECT container_id, m3_used FROM container_oc_product WHERE purchase_order_id = @p0 AND product_id = @p1", po, productId)
        Assert.Equal(1, assigned.Rows.Count)
        Assert.Equal(CInt(created.Rows(0)("container_id")), CInt(assigned.Rows(0)("container_id")))
        Assert.Equal(20D, CDec(assigned.Rows(0)("m3_used")))
        Assert.Equal("NUEVO-" & tag, CStr(containerShown))
    End Sub

    ''' <summary>QuoteList "->AsignarContenedor": the quote's order line goes into the picked container.</summary>
    <Fact>
    Public Sub QuoteList_AsignarContenedorPutsTheOrderLineInTheContainer()
        Dim q = AddQuote()
        Dim po = AddPurchaseOrder(q)
        Dim c = AddContainer(68)
        Dim ql = SearchQuotes()
        OnDialog(Of QuoteAssignContainer)(Sub(qac)
                               Pick(qac.containerIdLBL, c)
                               qac.saveAssingContainerBtn.PerformClick()
                           End Sub)
        RunAction(ql, "->AsignarContenedor", q)
        Assert.Equal(CLng(c), CLng(Db.Scalar("SELECT container_id FROM container_oc_product WHERE purchase_order_id = @p0 AND product_id = @p1", po, productId)))
        Assert.Equal(CStr(c), CStr(RowOf(ql.DataGridView1, "quote_id", q).Cells("container_id").Value))
    End Sub

End Class
