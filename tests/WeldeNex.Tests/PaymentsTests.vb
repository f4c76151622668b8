Imports WeldeNex

''' <summary>Payments: pay notes from PO lines, pay-note editor, accounts payable, payment notes, quotations.</summary>
Public Class PaymentsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test and disposes it afterwards, so every
    ''' test ends with the program closed even when an assertion fails midway.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>
    ''' Forwards to ReturnsTests.Handler, which these tests use to call a form's event handler by
    ''' its method name with the given sender and event arguments, instead of going through a real
    ''' mouse or keyboard event.
    ''' </summary>
    Private Shared Sub Handler(form As Object, name As String, ParamArray args() As Object)
        ReturnsTests.Handler(form, name, args)
    End Sub

    ''' <summary>
    ''' The default flags turn on the payment menus; the test for applying payments to purchase
    ''' orders passes its own string that adds menu_purchase. The user is added before StartProgram
    ''' logs in with the same address and password.
    ''' </summary>
    Private Function Start(Optional flags As String = "menu_payment=1, menu_payment_edit=1") As MDIParent1
        Db.AddUser("pagos@test.local", "pagos", flags)
        Return StartProgram("pagos@test.local", "pagos")
    End Function

    ''' <summary>Runs an "Exportar" button: returns the lines of the file it wrote, after checking it opened the folder.</summary>
    Private Function Export(button As Button, prefix As String) As String()
        ' The log read below must show the export folder was opened, and the single message must
        ' confirm success. The lines returned come from the newest file in that folder whose name
        ' starts with the prefix, ordered by LastWriteTime, so files left by earlier runs are not
        ' read.
        Dim log = ReturnsTests.Opened()
        Ui.Messages.Clear()
        button.PerformClick()
        Pump(300)
        Assert.Equal({"Se exporto correctamente"}, Ui.Messages)
        Assert.Matches("^/+MerchantExportRALVENOR$", IO.File.ReadAllText(log).Trim())
        Return IO.File.ReadAllLines(New IO.DirectoryInfo("/MerchantExportRALVENOR").GetFiles(prefix & "*.txt").OrderBy(Function(f) f.LastWriteTime).Last().FullName)
    End Function

    Private Function NewSupplier(name As String) As Integer
        ' The value Db.Exec returns is used throughout as the new row's id.
        Return Db.Exec("INSERT INTO supplier (supplier_name, active) VALUES (@p0, 1)", name)
    End Function

    ''' <summary>A delivered dropshipping PO line (2 units at cost) for a sale order; returns the PO id.</summary>
    Private Function NewPurchase(supplier As Integer, order As String, cost As Decimal) As Integer
        ' Rows left by an earlier run for the same order number are removed first. The multi-table
        ' DELETE uses a LEFT JOIN so a sale header with no detail lines is deleted too.
        Db.Exec("DELETE h, d FROM sale_order_header h LEFT JOIN sale_order_detail d ON d.sale_order_id = h.sale_order_id WHERE h.reference_order_number = @p0", order)
        Db.Exec("DELETE FROM purchase_order_detail WHERE linio_order_number = @p0", order)
        ' The product gets the given cost as its tax-exclusive cost. The PO line built from it is
        ' status 2 with 2 units ordered and 2 received. Its tax-inclusive cost is cost × 1.16, so
        ' 100 gives 116. Its invoice number is "F-" plus the order, which later shows up as the
        ' pay note's invoice_code.
        Dim product = Db.Exec("INSERT INTO product (product_name, seller_sku, supplier_id, active, cost_tax_exc) VALUES (@p0, @p0, @p1, 1, @p2)", "SKU-" & order, supplier, cost)
        Dim po = Db.Exec("INSERT INTO purchase_order_header (supplier_id, purchase_order_status_id, date_add) VALUES (@p0, 2, NOW())", supplier)
        Db.Exec("INSERT INTO purchase_order_detail (purchase_order_id, product_id, quantity, quantity_rec, unit_cost_tax_exc, unit_cost_tax_inc, discount, linio_order_number, invoice_nbr, purchase_type, purchase_order_status_id, date_add)
                 VALUES (@p0, @p1, 2, 2, @p2, @p2 * 1.16, 0, @p3, CONCAT('F-', @p3), 10, 2, NOW())", po, product, cost, order)
        ' The sale detail's flag column holds the PO id, which ties the sale to the purchase line;
        ' the sale starts as 'shipped'.
        Dim sale = Db.Exec("INSERT INTO sale_order_header (reference_order_number, customer_id, shipping_status, date_add) VALUES (@p0, 27, 'shipped', NOW())", order)
        Db.Exec("INSERT INTO sale_order_detail (sale_order_id, product_id, quantity, flag) VALUES (@p0, @p1, 2, @p2)", sale, product, po)
        Return po
    End Function

    Private Function SearchLines(main As MDIParent1, supplier As Integer) As AccountingPurchaseOrderList
        ' Button3 runs the search for the chosen supplier, and every row it returns is checked so
        ' the next action applies to all of them.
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
        ' Each PO has one line of 2 units, at 100 and at 50. The note's detail lines then sum to
        ' 2×100 + 2×50 = 300, while the note's header shows 150, as asserted below.
        Dim supplier = NewSupplier("Prov PN")
        Dim po1 = NewPurchase(supplier, "PN-0001", 100D)
        Dim po2 = NewPurchase(supplier, "PN-0002", 50D)
        Dim main = Start()
        Dim list = SearchLines(main, supplier)
        Assert.Equal(2, list.DataGridView1.Rows.Count)
        ' An empty result from Unreadable is taken as every grid cell displaying properly.
        Assert.Equal("", Unreadable(list.DataGridView1))
        list.ActionMerchantCB.SelectedItem = "CrearNotaPago"
        ' Two Yes answers are queued for the prompts the click raises. With Yes for the second,
        ' all checked lines go into one note. When the second is No, each line gets its own note.
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.Yes)
        list.Button2.PerformClick()
        Dim note = Db.Table("SELECT * FROM mu_v_paynote_header WHERE supplier_id = @p0", supplier)
        Assert.Equal(1, note.Rows.Count)
        Assert.Equal({150D, 1, "Abierta"}, {note.Rows(0)("extended_cost_tax_exc"), note.Rows(0)("current_status_id"), note.Rows(0)("status_name")})
        Assert.Contains("Las lineas seleccionadas fueron agregadas a la Nota de Pago: " & note.Rows(0)("paynote_id"), Ui.Messages)
        Assert.Equal(300D, CDec(Db.Scalar("SELECT SUM(extended_cost_tax_exc) FROM mu_v_paynote_detail WHERE paynote_id = @p0", note.Rows(0)("paynote_id"))))
        ' Both PO lines now carry the new note's id, which is what makes the next attempt on them
        ' be refused.
        Assert.Equal(2L, Db.Scalar("SELECT COUNT(*) FROM purchase_order_detail WHERE paynote_id = @p0", note.Rows(0)("paynote_id")))

        ' Lines that already have a pay note are refused; freed, they get one note each.
        Ui.Messages.Clear()
        ' The grid still shows the same lines; re-checking one that already has a note triggers
        ' the refusal.
        list.DataGridView1.Rows(0).Cells("chk").Value = True
        Ui.Answers.Enqueue(DialogResult.Yes)
        list.Button2.PerformClick()
        Assert.Equal("Una de las lineas seleccionada ya tiene Nota de Pago asignada: ", Ui.Messages.Last())
        ' Clearing paynote_id frees both lines; searching again reloads them before they are
        ' checked once more.
        Db.Exec("UPDATE purchase_order_detail SET paynote_id = NULL WHERE purchase_order_id IN (@p0, @p1)", po1, po2)
        list.Button3.PerformClick()
        For Each row As DataGridViewRow In list.DataGridView1.Rows
            row.Cells("chk").Value = True
        Next
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.No)
        list.Button2.PerformClick()
        ' The per-line notes are picked out by totals under 150, the combined note's total. Each
        ' takes its invoice_code from its own PO line, "F-PN-0001" and "F-PN-0002".
        Assert.Equal({"F-PN-0001", "F-PN-0002"}, Db.Table("SELECT invoice_code FROM paynote_header WHERE supplier_id = @p0 AND extended_cost_tax_exc < 150 ORDER BY invoice_code", supplier).Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        ' With no line checked, the combined note is not made.
        Dim notes = Db.Scalar("SELECT COUNT(*) FROM paynote_header")
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.Yes)
        list.Button2.PerformClick()
        Assert.Equal(notes, Db.Scalar("SELECT COUNT(*) FROM paynote_header"))
    End Sub

    <Fact>
    Public Sub PurchaseLinesMarkTheirSalesDelivered()
        Dim supplier = NewSupplier("Prov Entrega")
        NewPurchase(supplier, "PN-0101", 10D)
        ' A line whose sale is gone is passed over.
        NewPurchase(supplier, "PN-0102", 10D)
        ' PN-0102 keeps its PO line but loses its sale. Its line's date_add is moved a minute
        ' ahead so its time differs from the other line's.
        Db.Exec("DELETE FROM sale_order_header WHERE reference_order_number = 'PN-0102'")
        Db.Exec("UPDATE purchase_order_detail SET date_add = NOW() + INTERVAL 1 MINUTE WHERE linio_order_number = 'PN-0102'")
        Dim list = SearchLines(Start(), supplier)
        ' The "->delivered" action sets the linked sale's shipping_status from 'shipped' to
        ' 'delivered', as checked for PN-0101 just below.
        list.ActionMerchantCB.SelectedItem = "->delivered"
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.Yes)
        list.Button2.PerformClick()
        Assert.Equal("delivered", Db.Scalar("SELECT shipping_status FROM sale_order_header WHERE reference_order_number = 'PN-0101'"))
        list.DataGridView1.Rows(0).Cells("chk").Value = True
        ' With only the first row checked, the export holds two lines, and the second carries the
        ' PN-0101 order between semicolons.
        Dim lines = Export(list.Button5, "bitacora_compras_")
        Assert.Equal(2, lines.Length)
        Assert.Contains(";PN-0101;", lines(1))
    End Sub

    ''' <summary>An open pay note of the supplier, with one line of the PO when given.</summary>
    Private Function NewPayNote(supplier As Integer, Optional po As Integer = 0) As Integer
        ' The header starts at total 0 with status 1, the open status. When a PO id is given, each
        ' of its lines is copied as a note line with extended cost = quantity × unit cost and no
        ' discount. The PO lines' own paynote_id is left untouched.
        Dim note = Db.Exec("INSERT INTO paynote_header (supplier_id, extended_cost_tax_exc, current_status_id, date_created) VALUES (@p0, 0, 1, NOW())", supplier)
        If po <> 0 Then Db.Exec("INSERT INTO paynote_detail (paynote_id, product_id, quantity, cost_tax_exc, discount, extended_cost_tax_exc, purchase_order_id, purchase_order_detail_id, supplier_id)
                                 SELECT @p0, product_id, quantity, unit_cost_tax_exc, 0, quantity * unit_cost_tax_exc, purchase_order_id, purchase_order_detail_id, @p1 FROM purchase_order_detail WHERE purchase_order_id = @p2", note, supplier, po)
        Return note
    End Function

    Private Function OpenPayNote(main As MDIParent1, supplier As Integer) As AccountingPayNotesForm
        ' The supplier's notes are searched and the first row is double-clicked. The current cell
        ' is set to that same cell before the handler runs, so either one the handler reads points
        ' at row 0.
        Dim list = DirectCast(OpenMenu(main.AccountingPayNotesListMenuItem), AccountingPayNotesList)
        list.CBSupplier_id.SelectedValue = supplier
        list.Button3.PerformClick()
        list.DataGridView1.CurrentCell = list.DataGridView1.Rows(0).Cells(1)
        Handler(list, "DataGridView1_CellDoubleClick", list.DataGridView1, New DataGridViewCellEventArgs(1, 0))
        Pump()
        ' The double-click opens the note editor as the active MDI child, which is returned.
        Return DirectCast(main.ActiveMdiChild, AccountingPayNotesForm)
    End Function

    <Fact>
    Public Sub PayNoteLinesAreAddedCostedAndDeleted()
        Dim supplier = NewSupplier("Prov Lineas")
        Dim po = NewPurchase(supplier, "PN-0201", 80D)
        ' The note is made with no lines, which is why the editor opens with the no-results
        ' message asserted below.
        Dim note = NewPayNote(supplier)
        Dim f = OpenPayNote(Start(), supplier)
        Assert.Contains("Sin resultados en la busqueda", Ui.Messages)
        Assert.Equal(CStr(note), f.PayNoteIdTxt.Text)
        ' Typing the PO id and confirming Button2 pulls in its one line: 2 units × 80 = 160.00.
        ' The PO line is also stamped with this note's id.
        f.NewOCTxt.Text = po
        Ui.Answers.Enqueue(DialogResult.Yes)
        f.Button2.PerformClick()
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        Assert.Equal("160.00", f.ExtendedCostTaxExcTXT.Text)
        Assert.Equal(note, Db.Scalar("SELECT paynote_id FROM purchase_order_detail WHERE purchase_order_id = @p0", po))

        ' 2 units at 70 less 10 % = 126, on the line, the note's total and the product's cost.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("cost_tax_exc")
        ' The new cost is 70 with a 10 % discount: 2 × 70 = 140, less 14, gives 126. The
        ' cell-end-edit handler must recompute this on the line, on the note header and in the
        ' form's total. It also writes 70 back to the product as its cost.
        f.DataGridView1.CurrentRow.Cells("cost_tax_exc").Value = 70D
        f.DataGridView1.CurrentRow.Cells("discount").Value = 10D
        Handler(f, "DataGridView1_CellEndEdit", f.DataGridView1, New DataGridViewCellEventArgs(12, 0))
        Assert.Equal("126.00", f.ExtendedCostTaxExcTXT.Text)
        Assert.Equal({126D, 126D}, {CDec(Db.Scalar("SELECT extended_cost_tax_exc FROM paynote_detail WHERE paynote_id = @p0", note)),
                                    CDec(Db.Scalar("SELECT extended_cost_tax_exc FROM paynote_header WHERE paynote_id = @p0", note))})
        Assert.Equal(70D, CDec(Db.Scalar("SELECT p.cost_tax_exc FROM product p JOIN purchase_order_detail d ON d.product_id = p.product_id WHERE d.purchase_order_id = @p0", po)))

        ' Deleting the row after one Yes removes the note line and clears paynote_id on the PO
        ' line, so that line can be put on another note.
        Ui.Answers.Enqueue(DialogResult.Yes)
        Handler(f, "DataGridView1_UserDeletingRow", f.DataGridView1, New DataGridViewRowCancelEventArgs(f.DataGridView1.Rows(0)))
        Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM paynote_detail WHERE paynote_id = @p0", note))
        Assert.Equal(DBNull.Value, Db.Scalar("SELECT paynote_id FROM purchase_order_detail WHERE purchase_order_id = @p0", po))
    End Sub

    Private Function Invoice(f As AccountingPayNotesForm, nbr As String) As String
        ' Temporary files with a PDF header and a minimal XML body stand in for the invoice
        ' attachments. Status 3 with an invoice number and date is what saving as invoiced
        ' requires here. The message returned is the last one raised by the save.
        Dim pdf = IO.Path.GetTempFileName(), xml = IO.Path.GetTempFileName()
        IO.File.WriteAllText(pdf, "%PDF-1.4") : IO.File.WriteAllText(xml, "<cfdi/>")
        f.PayNoteStatusCB.SelectedValue = 3
        f.InvoiceNbrTxt.Text = nbr
        f.InvoiceDateTxt.Value = New Date(2026, 3, 2)
        f.InvoicePDFPathTxt.Text = pdf
        f.InvoiceXMLPathTxt.Text = xml
        Ui.Messages.Clear()
        Ui.Answers.Enqueue(DialogResult.Yes)
        f.Button1.PerformClick()
        Return Ui.Messages.Last()
    End Function

    <Fact>
    Public Sub InvoicedPayNoteBecomesAnAccountPayableAndIsLocked()
        Dim supplier = NewSupplier("Prov Factura")
        Dim nbr = "FAC-" & supplier
        ' The PO is 2 units at 25, so the payable below comes to 50.
        Dim note = NewPayNote(supplier, NewPurchase(supplier, "PN-0301", 25D))
        Dim main = Start()
        Dim f = OpenPayNote(main, supplier)
        Assert.Equal("Los cambios se guardaron", Invoice(f, nbr))
        Assert.Equal({3, nbr}, Db.Table("SELECT current_status_id, invoice_nbr FROM paynote_header WHERE paynote_id = @p0", note).Rows(0).ItemArray)
        Dim ap = Db.Table("SELECT * FROM mu_v_accounts_payable WHERE paynote_id = @p0", note).Rows(0)
        ' The payable is created with source "PN", status "Pendiente" and the invoice date typed
        ' in the form.
        Assert.Equal({nbr, 50D, supplier, "PN", "Pendiente", New Date(2026, 3, 2)}, {ap("invoice_nbr"), CDec(ap("extended_cost_tax_exc")), ap("supplier_id"), ap("source"), ap("accounts_payable_status_name"), ap("invoice_date")})
        ' The PDF is stored as Base64 text; decoding it gives back the file's "%PDF-1.4" content.
        Assert.Equal("%PDF-1.4", Text.Encoding.ASCII.GetString(Convert.FromBase64String(Db.Scalar("SELECT invoice_pdf FROM accounts_payable WHERE paynote_id = @p0", note))))

        ' Once invoiced the note is read-only and its lines cannot be deleted.
        CloseProgram()
        f = OpenPayNote(Start(), supplier)
        Assert.False(f.Button1.Enabled Or f.Button2.Enabled Or f.PayNoteStatusCB.Enabled)
        Ui.Messages.Clear()
        ' The handler sets Cancel on the same args object, so the grid would keep the row, and it
        ' explains with a single message.
        Dim args = New DataGridViewRowCancelEventArgs(f.DataGridView1.Rows(0))
        Handler(f, "DataGridView1_UserDeletingRow", f.DataGridView1, args)
        Assert.True(args.Cancel)
        Assert.Equal({"Esta nota de pago ya esta facturada, no se pueden modificar lineas"}, Ui.Messages)
    End Sub

    <Fact>
    Public Sub InvoiceNumberIsUsedOnceAndCancellingNeedsNoInvoice()
        Dim supplier = NewSupplier("Prov Duplicada")
        Dim nbr = "FAC-" & supplier
        ' The first note is made invoiced directly in the database with the number the second note
        ' will try to use.
        Dim first = NewPayNote(supplier, NewPurchase(supplier, "PN-0401", 10D))
        Db.Exec("UPDATE paynote_header SET invoice_nbr = @p0, current_status_id = 3 WHERE paynote_id = @p1", nbr, first)
        Dim second = NewPayNote(supplier, NewPurchase(supplier, "PN-0402", 10D))
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.AccountingPayNotesListMenuItem), AccountingPayNotesList)
        list.CBSupplier_id.SelectedValue = supplier
        list.Button3.PerformClick()
        Assert.Equal(2, list.DataGridView1.Rows.Count)
        Assert.Equal("", Unreadable(list.DataGridView1))
        Dim row = list.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("paynote_id").Value = second)
        list.DataGridView1.CurrentCell = row.Cells(1)
        Handler(list, "DataGridView1_CellDoubleClick", list.DataGridView1, New DataGridViewCellEventArgs(1, row.Index))
        Pump()
        Dim f = DirectCast(main.ActiveMdiChild, AccountingPayNotesForm)
        ' Saving the second note with the same number is refused. Its status stays 1 and no
        ' payable is made for it.
        Assert.Equal("Esta factura ya fue ingresada a otra Nota de Pago", Invoice(f, nbr))
        Assert.Equal(1, Db.Scalar("SELECT current_status_id FROM paynote_header WHERE paynote_id = @p0", second))
        Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM accounts_payable WHERE paynote_id = @p0", second))

        ' Status 2 saves without any invoice data; the two queued Yes answers cover the prompts
        ' this save raises.
        f.PayNoteStatusCB.SelectedValue = 2
        f.CommentsTXT.Text = "Sin factura"
        Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Answers.Enqueue(DialogResult.Yes)
        f.Button1.PerformClick()
        Assert.Equal({2, "Sin factura"}, Db.Table("SELECT current_status_id, comments FROM paynote_header WHERE paynote_id = @p0", second).Rows(0).ItemArray)
        ' The Estatus filter lists the notes of that status only.
        list.StatusIdCB.SelectedValue = 2
        list.Button3.PerformClick()
        Assert.Equal({CStr(second)}, list.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("paynote_id").Value)))
        ' A short id finds that note alone; a range of days takes in the whole end day.
        list.StatusIdCB.SelectedValue = 0
        list.SearchTxt.Text = CStr(first)
        list.Button3.PerformClick()
        Assert.Equal({CStr(first)}, list.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("paynote_id").Value)))
        list.SearchTxt.Text = ""
        list.chb_FilterByDate.Checked = True
        ' Both notes were created at NOW(). Today's picker value is midnight, so they only match
        ' if the end day is taken in whole.
        list.DateTimePicker1.Value = Today.AddDays(-1) : list.DateTimePicker2.Value = Today
        list.Button3.PerformClick()
        Assert.Equal(2, list.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub AccountsPayableListAndTheInvoicePayments()
        Dim supplier = NewSupplier("Prov CxP")
        Dim note = NewPayNote(supplier, NewPurchase(supplier, "PN-0501", 30D))
        ' A "PN" payable of 60 for the note, and a bare payable "X" of 15.5 with status 3 and no
        ' note. The list total is 60 + 15.5 = 75.50.
        Dim ap = Db.Exec("INSERT INTO accounts_payable (invoice_nbr, invoice_date, extended_cost_tax_exc, source, source_id, supplier_id, paynote_id, current_status_id, date_created)
                          VALUES (@p0, '2026-03-02', 60, 'PN', @p1, @p2, @p1, 1, NOW())", "FAC-" & supplier, note, supplier)
        Db.Exec("INSERT INTO accounts_payable (invoice_nbr, extended_cost_tax_exc, supplier_id, current_status_id, date_created) VALUES ('X', 15.5, @p0, 3, NOW())", supplier)
        ' The payment note for 60 is tied to the payable by a payment_note_purchase row with
        ' source 'AP' and the payable's id.
        Dim payment = Db.Exec("INSERT INTO payment_note (supplier_id, amount_usd, bank_type_id, payment_type_id, comments, date_payment, date_created) VALUES (@p0, 60, 1, 1, 'Transferencia', NOW(), NOW())", supplier)
        Db.Exec("INSERT INTO payment_note_purchase (payment_note_id, source, source_id, amount_payed_usd, payment_type_id) VALUES (@p0, 'AP', @p1, 60, 1)", payment, ap)
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.AccountingAPMenuItem), AccountingAP)
        list.CBSupplier_id.SelectedValue = supplier
        list.Button3.PerformClick()
        Assert.Equal(2, list.DataGridView1.Rows.Count)
        Assert.Equal("75.50", list.TXTTotalAmount.Text)
        Assert.Equal("", Unreadable(list.DataGridView1))
        list.StatusIdCB.SelectedValue = 1
        list.Button3.PerformClick()
        Assert.Equal(1, list.DataGridView1.Rows.Count)
        list.DataGridView1.CurrentCell = list.DataGridView1.Rows(0).Cells(2)
        Handler(list, "DataGridView1_CellDoubleClick", list.DataGridView1, New DataGridViewCellEventArgs(2, 0))
        Pump()
        ' The payments form is read through its My.Forms default instance, the one the
        ' double-click opened.
        Dim f = Global.WeldeNex.My.MyProject.Forms.AccountingPoPayments
        Assert.Equal({"FAC-" & supplier, CStr(note), CStr(ap)}, {f.InvoiceNbrTXT.Text, f.PayNoteiDLBL.Text, f.Ap_IdTxt.Text})
        ' The bank and payment type ids of 1 are shown by name, "BBVA" and "Pago unico"; the
        ' reference column shows the invoice number.
        Assert.Equal({CStr(payment), "FAC-" & supplier, "BBVA", "Pago unico", "Transferencia"},
                     {"payment_id", "invoice_nbr", "reference", "payment_form_name", "comments"}.Select(Function(c) CStr(f.DataGridView1.Rows(0).Cells(c).Value)))
        Assert.Equal(1, f.DataGridView2.Rows.Count)
        ' The single note line is the PO's 2 units × 30 = 60.
        Assert.Equal(60D, CDec(f.DataGridView2.Rows(0).Cells("extended_cost_tax_exc").Value))
        ' A payable without a pay note opens too, with no note lines.
        f.Close()
        list.StatusIdCB.SelectedValue = 3
        list.Button3.PerformClick()
        list.DataGridView1.CurrentCell = list.DataGridView1.Rows(0).Cells(2)
        Handler(list, "DataGridView1_CellDoubleClick", list.DataGridView1, New DataGridViewCellEventArgs(2, 0))
        Pump()
        f = Global.WeldeNex.My.MyProject.Forms.AccountingPoPayments
        Assert.Equal({"X", "", 0}, {f.InvoiceNbrTXT.Text, f.PayNoteiDLBL.Text, f.DataGridView2.Rows.Count})
    End Sub

    <Fact>
    Public Sub PaymentNoteIsCreatedAppliedAndEdited()
        Dim supplier = NewSupplier("Prov Pago")
        Dim po1 = NewPurchase(supplier, "PN-0601", 500D)
        Dim po2 = NewPurchase(supplier, "PN-0602", 100D)
        Dim pdf = IO.Path.GetTempFileName()
        IO.File.WriteAllText(pdf, "%PDF-1.4")
        Dim main = Start()
        Dim list = DirectCast(OpenMenu(main.AccountingPaymentNoteListMenuItem), AccountingPaymentNoteList)
        ' The queued action fills in the new-payment dialog when it is shown. Leaving the USD box
        ' computes pesos: 1500 × 17.5 = 26,250.00. The combo values are set as strings "1" and
        ' "2".
        Ui.Dialogs.Enqueue(Sub(d)
                               Dim f = DirectCast(d, AccountingPaymentNoteForm)
                               f.SupplierCBx.SelectedValue = supplier
                               f.paymentTypeCBX.SelectedValue = "1"
                               f.bankTypeCbx.SelectedValue = "2"
                               f.amountUsdTxt.Text = "1500"
                               f.exchangeTypeTxt.Text = "17.5"
                               Handler(f, "amountUsdTxt_Leave", f.amountUsdTxt, EventArgs.Empty)
                               Assert.Equal("26,250.00", f.amountMxnTtx.Text)
                               f.attachmentTxt.Text = pdf
                               f.commentaryTxt.Text = "Pago OC"
                               f.savePaymentNoteBtn.PerformClick()
                           End Sub)
        list.Button1.PerformClick()
        Pump()
        ' The id is taken as the supplier's highest payment note, which is the one just saved.
        Dim note = CInt(Db.Scalar("SELECT MAX(payment_note_id) FROM payment_note WHERE supplier_id = @p0", supplier))
        Assert.Equal({"Se creo la nota de pago: " & note}, Ui.Messages)
        ' Decimal columns are passed through CDec so their values compare equal to the expected
        ' literals.
        Assert.Equal({1500D, 17.5D, 1, 2, "Pago OC"}, Db.Table("SELECT amount_usd, exchange_type, payment_type_id, bank_type_id, comments FROM payment_note WHERE payment_note_id = @p0", note).Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v), v)))
        ' Applying 1000 and 200 to the two POs leaves a balance of 1500 − 1200 = 300, shown in the
        ' list below.
        ModelPayNotes._addPayNotetoPurchaseOrder(note, po1, 1000D, 1)
        ModelPayNotes._addPayNotetoPurchaseOrder(note, po2, 200D, 1)

        list.SearchTxt.Text = "0,0," & note
        list.Button3.PerformClick()
        Assert.Equal(note, list.DataGridView1.Rows(0).Cells("payment_note_id").Value)
        Assert.Equal(300D, CDec(list.DataGridView1.Rows(0).Cells("balance").Value))
        Dim seen As New List(Of String)
        ' The detail dialog first shows 1,500 paid against 1,200 in 2 rows. Changing the second
        ' row to 150 and saving the rows gives 1500 − (1000 + 150) = 350. Raising the amount to
        ' 1600 and saving the header gives 1600 − 1150 = 450. Finally always closes the dialog.
        Ui.Dialogs.Enqueue(Sub(d)
                               Dim f = DirectCast(d, AccountingPaymentNoteDetail)
                               Try
                                   seen.AddRange({f.PaymentNoteAmuntTxt.Text, f.TotalAmountPayedTxt.Text, f.BalanceTxt.Text, CStr(f.DataGridView4.Rows.Count)})
                                   f.DataGridView4.Rows(1).Cells("amount_payed_usd").Value = "150"
                                   f.BtnSave2.PerformClick()
                                   seen.Add(f.BalanceTxt.Text)
                                   f.PaymentNoteAmuntTxt.Text = "1600"
                                   f.DatePaymentTxt.Value = New Date(2026, 3, 2, 15, 30, 0)
                                   Ui.Answers.Enqueue(DialogResult.Yes)
                                   f.BtnSave1.PerformClick()
                                   seen.Add(f.BalanceTxt.Text)
                               Finally
                                   f.Close()
                               End Try
                           End Sub)
        list.DataGridView1.CurrentCell = list.DataGridView1.Rows(0).Cells(1)
        Handler(list, "DataGridView1_CellDoubleClick", list.DataGridView1, New DataGridViewCellEventArgs(1, 0))
        Assert.Equal({"1,500.00", "1,200.00", "300.00", "2", "350.00", "450.00"}, seen)
        ' The edited row is the one for the second PO, now 150 instead of 200.
        Assert.Equal(150D, CDec(Db.Scalar("SELECT amount_payed_usd FROM payment_note_purchase WHERE payment_note_id = @p0 AND source_id = @p1", note, po2)))
        Assert.Equal({1600D, New Date(2026, 3, 2, 15, 30, 0)}, Db.Table("SELECT amount_usd, date_payment FROM payment_note WHERE payment_note_id = @p0", note).Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v), v)))
        ' Select-all checks every row, so the first exported data line begins with "True;" and the
        ' note id.
        Handler(list, "LinkSelectAll_LinkClicked", list.LinkSelectAll, Nothing)
        Assert.StartsWith("True;" & note & ";", Export(list.Button5, "paynotes_list_")(1))
        ' An empty amount is refused with a message.
        Dim form As New AccountingPaymentNoteForm()
        form.Show()
        form.amountUsdTxt.Text = ""
        form.savePaymentNoteBtn.PerformClick()
        Assert.StartsWith("CALMA", Ui.Messages.Last())
    End Sub

    <Fact>
    Public Sub QuotationsToPayAreListedWithTheirTotals()
        Dim supplier = NewSupplier("Prov Cotiza")
        Dim product = Db.Exec("INSERT INTO product (product_name, seller_sku, supplier_id, active) VALUES ('Cotizado', 'COT-1', @p0, 1)", supplier)
        ' Two quotes of 10 units each, at 20 and at 10, with exchange type 17 and seafreight 50.
        ' The three totals asserted below are computed from these rows.
        For Each cost In {20D, 10D}
            Db.Exec("INSERT INTO quotation_items (supplier_id, product_id, quantity, unit_cost, exchange_type, seafreight, current_status_id, date_production, date_created)
                     VALUES (@p0, @p1, 10, @p2, 17, 50, 2, NOW(), NOW())", supplier, product, cost)
        Next
        Dim list = DirectCast(OpenMenu(Start().PaymentQuoteListMenuItem), PaymentQuoteList)
        ' Any preselected suppliers are cleared first so the search covers only this supplier.
        list.SupplierIdLB.ClearSelected()
        list.SupplierIdLB.SelectedValue = supplier
        list.Button3.PerformClick()
        Assert.Equal(2, list.DataGridView1.Rows.Count)
        Assert.Equal({"90.00", "210.00", "100.00"}, {list.AdvanceUSDTxt.Text, list.SubTotalUSDTxt.Text, list.PaymentFinalWOSubUSDTxt.Text})
        Handler(list, "LinkSelectAll_LinkClicked", list.LinkSelectAll, Nothing)
        ' With both rows checked, the export has three lines.
        Assert.Equal(3, Export(list.Button5, "quote_list_").Length)
        ' A quote searched by its id.
        Db.Exec("DELETE FROM quotation_items WHERE quote_id = 990301")
        Db.Exec("INSERT INTO quotation_items (quote_id, supplier_id, product_id, quantity, unit_cost, current_status_id, date_production, date_created) VALUES (990301, @p0, @p1, 1, 5, 2, NOW(), NOW())", supplier, product)
        list.SearchTxt.Text = "990301"
        list.Button3.PerformClick()
        Assert.Equal({"990301"}, list.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("quote_id").Value)))
    End Sub

    <Fact>
    Public Sub APaymentNoteIsAppliedToPurchaseOrdersUpToItsBalance()
        Dim supplier = NewSupplier("Prov Aplica")
        Dim pos = {NewPurchase(supplier, "PN-0701", 100D), NewPurchase(supplier, "PN-0702", 100D)}
        ' The payment note is for 500 with payment type 2. That type is copied to each row it is
        ' applied to, as the check after the second attempt shows.
        Dim note = Db.Exec("INSERT INTO payment_note (supplier_id, amount_usd, payment_type_id, bank_type_id, date_payment, date_created) VALUES (@p0, 500, 2, 1, NOW(), NOW())", supplier)
        Dim list = DirectCast(OpenMenu(Start("menu_purchase=1, menu_payment=1").PurchaseOrderListMenuItem), PurchaseOrderList)
        list.CBSupplier_id.SelectedValue = supplier
        list.Button3.PerformClick()
        Handler(list, "LinkSelectAll_LinkClicked", list.LinkSelectAll, Nothing)
        list.ActionMerchantCB.SelectedItem = "AplicarPago"
        ' Each attempt queues a dialog action before clicking. It picks the note and types one
        ' amount per selected PO row, then clicks Btn1. It disposes the dialog if that is still
        ' open, so a refused attempt does not leave it behind.
        Dim apply = Sub(amounts As String())
                        Ui.Dialogs.Enqueue(Sub(d)
                                               Dim f = DirectCast(d, PurchaseSelectPaymentNote)
                                               f.PaymentNoteListLBx.SelectedValue = CInt(note)
                                               For i = 0 To amounts.Length - 1
                                                   f.DataGridView1.Rows(i).Cells("amount_payed").Value = amounts(i)
                                               Next
                                               f.Btn1.PerformClick()
                                               If Not f.IsDisposed Then f.Dispose()
                                           End Sub)
                        Ui.Messages.Clear()
                        Ui.Answers.Enqueue(DialogResult.Yes)
                        list.Button2.PerformClick()
                        Pump()
                    End Sub
        ' 300 + 250 = 550 is over the note's 500, so nothing is written.
        apply({"300", "250"})
        Assert.Equal("El monto aplicado es mayor al sado de la nota de pago. No se puede aplicar pago", Ui.Messages.Last())
        Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM payment_note_purchase WHERE payment_note_id = @p0", note))
        ' 300 + 200 = 500 exactly uses the whole note. Each PO gets a 'PO' row with its amount,
        ' and the note's balance drops to 0.
        apply({"300", "200"})
        Assert.Equal("Se aplicaron cambios", Ui.Messages.Last())
        Assert.Equal({pos(0) & ":300:2:PO", pos(1) & ":200:2:PO"}, Db.Table("SELECT CONCAT(source_id, ':', ROUND(amount_payed_usd), ':', payment_type_id, ':', source) FROM payment_note_purchase WHERE payment_note_id = @p0 ORDER BY source_id", note).Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Assert.Equal(0D, CDec(Db.Scalar("SELECT balance FROM ralvenor_v_bitacora_payment_notes WHERE payment_note_id = @p0", note)))
        ' The order's line (PurchaseOrderFormOLD, the Bitacora) shows the advance paid.
        Dim line = Db.Table("SELECT status_advance_payment, advance_payment_usd FROM ralvenor_v_purchase_order_detail WHERE purchase_order_id = @p0", pos(0))
        ' The first PO's line is reported as "Pagado" with the 300 paid as its advance payment.
        Assert.Equal("Pagado", CStr(line.Rows(0)("status_advance_payment")))
        Assert.Equal(300D, CDec(line.Rows(0)("advance_payment_usd")))
    End Sub

End Class
