Imports WeldeNex

''' <summary>Payments: pay notes from PO lines, pay-note editor, accounts payable, payment notes, quotations.</summary>
Public Class PaymentsTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    Private Shared Sub Handler(form As Object, name As String, ParamArray args() As Object)
        ReturnsTests.Handler(form, name, args)
    End Sub

    Private Function Start(Optional flags As String = "menu_payment=1, menu_payment_edit=1") As MDIParent1
        Db.AddUser("pagos@test.local", "pagos", flags)
        Return StartProgram("pagos@test.local", "pagos")
    End Function

    Private Function NewSupplier(name As String) As Integer
        Return Db.Exec("INSERT INTO supplier (supplier_name, active) VALUES (@p0, 1)", name)
    End Function

    ''' <summary>A delivered dropshipping PO line (2 units at cost) for a sale order; returns the PO id.</summary>
    Private Function NewPurchase(supplier As Integer, order As String, cost As Decimal) As Integer
        Db.Exec("DELETE h, d FROM sale_order_header h LEFT JOIN sale_order_detail d ON d.sale_order_id = h.sale_order_id WHERE h.reference_order_number = @p0", order)
        Db.Exec("DELETE FROM purchase_order_detail WHERE linio_order_number = @p0", order)
        Dim product = Db.Exec("INSERT INTO product (product_name, seller_sku, supplier_id, active, cost_tax_exc) VALUES (@p0, @p0, @p1, 1, @p2)", "SKU-" & order, supplier, cost)
        Dim po = Db.Exec("INSERT INTO purchase_order_header (supplier_id, purchase_order_status_id, date_add) VALUES (@p0, 2, NOW())", supplier)
        Db.Exec("INSERT INTO purchase_order_detail (purchase_order_id, product_id, quantity, quantity_rec, unit_cost_tax_exc, unit_cost_tax_inc, discount, linio_order_number, invoice_nbr, purchase_type, purchase_order_status_id, date_add)
                 VALUES (@p0, @p1, 2, 2, @p2, @p2 * 1.16, 0, @p3, CONCAT('F-', @p3), 10, 2, NOW())", po, product, cost, order)
        Dim sale = Db.Exec("INSERT INTO sale_order_header (reference_order_number, customer_id, shipping_status, date_add) VALUES (@p0, 27, 'shipped', NOW())", order)
        Db.Exec("INSERT INTO sale_order_detail (sale_order_id, product_id, quantity, flag) VALUES (@p0, @p1, 2, @p2)", sale, product, po)
        Return po
    End Function

    Private Function SearchLines(main As MDIParent1, supplier As Integer) As AccountingPurchaseOrderList
        Dim list = DirectCast(OpenMenu(main.AccountingPurchaseOrderListMenuItem), AccountingPurchaseOrderList)
        list.CBSupplier_id.SelectedValue = supplier
        list.Button3.PerformClick()
        For Each row As DataGridViewRow In list.DataGridView1.Rows
            row.Cells("chk").Value = True
        Next
        Return list
    End Function

    <Fact>
    Public Sub PurchaseLinesMakeOnePayNoteOrOneEach()
        Dim supplier = NewSupplier("Prov PN")
        Dim po1 = NewPurchase(supplier, "PN-0001", 100D)
        Dim po2 = NewPurchase(supplier, "PN-0002", 50D)
        Dim main = Start()
        Dim list = SearchLines(main, supplier)
        Assert.Equal(2, list.DataGridView1.Rows.Count)
        list.ActionMerchantCB.SelectedItem = "CrearNotaPago"
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.Yes)
        list.Button2.PerformClick()
        Dim note = Db.Table("SELECT * FROM mu_v_paynote_header WHERE supplier_id = @p0", supplier)
        Assert.Equal(1, note.Rows.Count)
        Assert.Equal({150D, 1, "Abierta"}, {note.Rows(0)("extended_cost_tax_exc"), note.Rows(0)("current_status_id"), note.Rows(0)("status_name")})
        Assert.Contains("Las lineas seleccionadas fueron agregadas a la Nota de Pago: " & note.Rows(0)("paynote_id"), Ui.Messages)
        Assert.Equal(300D, CDec(Db.Scalar("SELECT SUM(extended_cost_tax_exc) FROM mu_v_paynote_detail WHERE paynote_id = @p0", note.Rows(0)("paynote_id"))))
        Assert.Equal(2L, Db.Scalar("SELECT COUNT(*) FROM purchase_order_detail WHERE paynote_id = @p0", note.Rows(0)("paynote_id")))

        ' Lines that already have a pay note are refused; freed, they get one note each.
        Ui.Messages.Clear()
        list.DataGridView1.Rows(0).Cells("chk").Value = True
        Ui.Answers.Enqueue(DialogResult.Yes)
        list.Button2.PerformClick()
        Assert.Equal("Una de las lineas seleccionada ya tiene Nota de Pago asignada: ", Ui.Messages.Last())
        Db.Exec("UPDATE purchase_order_detail SET paynote_id = NULL WHERE purchase_order_id IN (@p0, @p1)", po1, po2)
        list.Button3.PerformClick()
        For Each row As DataGridViewRow In list.DataGridView1.Rows
            row.Cells("chk").Value = True
        Next
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.No)
        list.Button2.PerformClick()
        Assert.Equal({"F-PN-0001", "F-PN-0002"}, Db.Table("SELECT invoice_code FROM paynote_header WHERE supplier_id = @p0 AND extended_cost_tax_exc < 150 ORDER BY invoice_code", supplier).Rows.Cast(Of DataRow).Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub PurchaseLinesMarkTheirSalesDelivered()
        Dim supplier = NewSupplier("Prov Entrega")
        NewPurchase(supplier, "PN-0101", 10D)
        Dim list = SearchLines(Start(), supplier)
        list.ActionMerchantCB.SelectedItem = "->delivered"
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.Yes)
        list.Button2.PerformClick()
        Assert.Equal("delivered", Db.Scalar("SELECT shipping_status FROM sale_order_header WHERE reference_order_number = 'PN-0101'"))
    End Sub

End Class
