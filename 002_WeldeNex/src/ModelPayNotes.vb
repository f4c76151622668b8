''' <summary>
''' Pay notes (paynote_header + paynote_detail lines), the account payable created when a note is
''' invoiced, and the link of a payment note to purchase orders (payment_note_purchase).
''' Status ids of paynote_status: 1 open, 2 cancelled, 3 invoiced.
''' </summary>
Module ModelPayNotes

    ''' <summary>
    ''' Creates an open pay note and returns its id; 0 when nothing was created.
    ''' </summary>
    Public Function _addPayNote(ByVal supplier_id, ByVal amount, ByVal invoice_code) As Integer
        ' The command starts with no connection; ModelMain._execScalar attaches the shared
        ' merchantdao connection before running it.
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Try
            ' The INSERT and SELECT LAST_INSERT_ID() are one command on the same connection, so
            ' the scalar read back is the id of this new header. The INSERT yields no rows, so
            ' ExecuteScalar returns the SELECT's single value. The literal 1 creates the note as
            ' open.
            cmd.CommandText = "INSERT INTO paynote_header (supplier_id, extended_cost_tax_exc, invoice_code, current_status_id, user_id, date_created)
                               VALUES (@supplier_id, @extended_cost_tax_exc, @invoice_code, 1, @user_id, NOW()); SELECT LAST_INSERT_ID();"
            cmd.Parameters.AddWithValue("@supplier_id", supplier_id)
            cmd.Parameters.AddWithValue("@extended_cost_tax_exc", amount)
            cmd.Parameters.AddWithValue("@invoice_code", invoice_code)
            ' The user recorded is whatever text MDIParent1's UserID_lbl shows, so that window
            ' must already exist when a note is created.
            cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
            ' The Object from _execScalar is converted to Integer on return. A database error or a
            ' failed conversion both land in the Catch below. Unlike _InsertUpdateData, no message
            ' box is shown.
            Return ModelMain._execScalar(cmd)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Adds one purchase-order line; its total is quantity * cost without tax less the discount
    ''' percentage, as AccountingPayNotesForm computes it.
    ''' </summary>
    Public Sub _addPayNoteLine(ByVal paynote_id, ByVal product_id, ByVal quantity, ByVal cost_tax_inc, ByVal cost_tax_exc, ByVal purchase_order_id,
                               ByVal purchase_order_detail_id, ByVal reference_order_number, ByVal discount, ByVal sale_order_id, ByVal sale_order_detail_id,
                               ByVal supplier_id, ByVal seller_sku, ByVal supplier_name)
        ' A missing discount, whether Nothing or DBNull, becomes 0, so the SQL factor (1 - 0 /
        ' 100) keeps the full cost. Or evaluates both tests, which is harmless here because
        ' neither can throw.
        If IsDBNull(discount) Or IsNothing(discount) Then discount = 0
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        ' MySQL computes extended_cost_tax_exc from the same parameters stored in the row. For
        ' example, quantity 3, cost_tax_exc 100 and discount 10 give 3 * 100 * (1 - 10 / 100) =
        ' 270.
        cmd.CommandText = "INSERT INTO paynote_detail (paynote_id, product_id, quantity, cost_tax_inc, cost_tax_exc, discount, extended_cost_tax_exc, purchase_order_id,
                           purchase_order_detail_id, reference_order_number, sale_order_id, sale_order_detail_id, supplier_id, seller_sku, supplier_name, date_created)
                           VALUES (@paynote_id, @product_id, @quantity, @cost_tax_inc, @cost_tax_exc, @discount, @quantity * @cost_tax_exc * (1 - @discount / 100), @purchase_order_id,
                           @purchase_order_detail_id, @reference_order_number, @sale_order_id, @sale_order_detail_id, @supplier_id, @seller_sku, @supplier_name, NOW())"
        cmd.Parameters.AddWithValue("@paynote_id", paynote_id)
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@quantity", quantity)
        cmd.Parameters.AddWithValue("@cost_tax_inc", cost_tax_inc)
        cmd.Parameters.AddWithValue("@cost_tax_exc", cost_tax_exc)
        cmd.Parameters.AddWithValue("@discount", discount)
        cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        cmd.Parameters.AddWithValue("@purchase_order_detail_id", purchase_order_detail_id)
        cmd.Parameters.AddWithValue("@reference_order_number", reference_order_number)
        cmd.Parameters.AddWithValue("@sale_order_id", sale_order_id)
        cmd.Parameters.AddWithValue("@sale_order_detail_id", sale_order_detail_id)
        cmd.Parameters.AddWithValue("@supplier_id", supplier_id)
        cmd.Parameters.AddWithValue("@seller_sku", seller_sku)
        cmd.Parameters.AddWithValue("@supplier_name", supplier_name)
        ' The Boolean from _InsertUpdateData is not used, so a failed insert surfaces only as the
        ' message box that method shows.
        ModelMain._InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Removes the note's lines of this purchase order and frees the purchase lines for another note.
    ''' </summary>
    Public Sub _delPayNoteLine(ByVal paynote_id, ByVal purchase_order_id)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        ' Both statements run in one ExecuteNonQuery. After the DELETE, the UPDATE clears
        ' paynote_id only on purchase_order_detail rows of this order that point to this note, so
        ' rows already tied to another note stay untouched.
        cmd.CommandText = "DELETE FROM paynote_detail WHERE paynote_id = @paynote_id AND purchase_order_id = @purchase_order_id;
                           UPDATE purchase_order_detail SET paynote_id = NULL WHERE paynote_id = @paynote_id AND purchase_order_id = @purchase_order_id"
        cmd.Parameters.AddWithValue("@paynote_id", paynote_id)
        cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        ModelMain._InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Any status_id is written as given, with no check of the current status. Setting 3 (invoiced)
    ''' is what makes this note's invoice_nbr count in _PayNoteIsValidInvoiceNbr.
    ''' </summary>
    Public Sub _updPayNoteStatus(ByVal paynote_id, ByVal status_id)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "UPDATE paynote_header SET current_status_id = @status_id WHERE paynote_id = @paynote_id"
        cmd.Parameters.AddWithValue("@status_id", status_id)
        cmd.Parameters.AddWithValue("@paynote_id", paynote_id)
        ModelMain._InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' The new text replaces the whole comments column rather than appending to it.
    ''' </summary>
    Public Sub _updPayNoteHeader(ByVal paynote_id, ByVal comments)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "UPDATE paynote_header SET comments = @comments WHERE paynote_id = @paynote_id"
        cmd.Parameters.AddWithValue("@comments", comments)
        cmd.Parameters.AddWithValue("@paynote_id", paynote_id)
        ModelMain._InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Stores the invoice (PDF and XML as Base64) on the pay note.
    ''' </summary>
    Public Sub _updPayNoteInvoice(ByVal paynote_id, ByVal invoice_pdf, ByVal invoice_xml, ByVal invoice_date, ByVal invoice_nbr)
        ' The invoice number stored here blocks reuse in _PayNoteIsValidInvoiceNbr only once the
        ' note's status is 3. Until then, another note can still take the same number.
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "UPDATE paynote_header SET invoice_pdf = @invoice_pdf, invoice_xml = @invoice_xml, invoice_date = @invoice_date, invoice_nbr = @invoice_nbr WHERE paynote_id = @paynote_id"
        cmd.Parameters.AddWithValue("@invoice_pdf", invoice_pdf)
        cmd.Parameters.AddWithValue("@invoice_xml", invoice_xml)
        cmd.Parameters.AddWithValue("@invoice_date", invoice_date)
        cmd.Parameters.AddWithValue("@invoice_nbr", invoice_nbr)
        cmd.Parameters.AddWithValue("@paynote_id", paynote_id)
        ModelMain._InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' The line is recomputed from its stored quantity with the same formula as _addPayNoteLine.
    ''' The row must match line_id, paynote_id and product_id together, so a mismatch updates
    ''' nothing without any error. Discount is not defaulted here: a DBNull discount makes the SQL
    ''' product NULL, and extended_cost_tax_exc becomes NULL.
    ''' </summary>
    Public Sub _updPayNoteDetailCost(ByVal paynote_id, ByVal product_id, ByVal cost_tax_exc, ByVal discount, ByVal line_id)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "UPDATE paynote_detail SET cost_tax_exc = @cost_tax_exc, discount = @discount, extended_cost_tax_exc = quantity * @cost_tax_exc * (1 - @discount / 100)
                           WHERE line_id = @line_id AND paynote_id = @paynote_id AND product_id = @product_id"
        cmd.Parameters.AddWithValue("@cost_tax_exc", cost_tax_exc)
        cmd.Parameters.AddWithValue("@discount", discount)
        cmd.Parameters.AddWithValue("@line_id", line_id)
        cmd.Parameters.AddWithValue("@paynote_id", paynote_id)
        cmd.Parameters.AddWithValue("@product_id", product_id)
        ModelMain._InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' False when an invoiced pay note already carries this invoice number.
    ''' </summary>
    Public Function _PayNoteIsValidInvoiceNbr(ByVal invoice_nbr As String) As Boolean
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        ' Only notes in status 3 are counted, so the same number on an open or cancelled note does
        ' not make it invalid.
        cmd.CommandText = "SELECT COUNT(*) FROM paynote_header WHERE invoice_nbr = @invoice_nbr AND current_status_id = 3"
        cmd.Parameters.AddWithValue("@invoice_nbr", invoice_nbr)
        ' COUNT(*) always returns one row, so the scalar is never Nothing. Zero matches means the
        ' number is free.
        Return CInt(ModelMain._execScalar(cmd)) = 0
    End Function

    ''' <summary>
    ''' Records the supplier invoice as an account payable (status 1, pending), with its source
    ''' ("PN" = pay note) and source id.
    ''' </summary>
    Public Function _addAccountPayable(ByVal invoice_nbr, ByVal invoice_date, ByVal invoice_pdf, ByVal invoice_xml, ByVal extended_cost_tax_exc,
                                       ByVal source_id, ByVal source, ByVal supplier_id, ByVal paynote_id) As Integer
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        ' This follows the same LAST_INSERT_ID pattern as _addPayNote, inserting the payable as
        ' status 1. There is no Try here, so a database error or a failed Integer conversion is
        ' thrown to the caller instead of returning 0.
        cmd.CommandText = "INSERT INTO accounts_payable (invoice_nbr, invoice_date, invoice_pdf, invoice_xml, extended_cost_tax_exc, source_id, source, supplier_id, paynote_id, current_status_id, user_id, date_created)
                           VALUES (@invoice_nbr, @invoice_date, @invoice_pdf, @invoice_xml, @extended_cost_tax_exc, @source_id, @source, @supplier_id, @paynote_id, 1, @user_id, NOW()); SELECT LAST_INSERT_ID();"
        cmd.Parameters.AddWithValue("@invoice_nbr", invoice_nbr)
        cmd.Parameters.AddWithValue("@invoice_date", invoice_date)
        cmd.Parameters.AddWithValue("@invoice_pdf", invoice_pdf)
        cmd.Parameters.AddWithValue("@invoice_xml", invoice_xml)
        cmd.Parameters.AddWithValue("@extended_cost_tax_exc", extended_cost_tax_exc)
        cmd.Parameters.AddWithValue("@source_id", source_id)
        cmd.Parameters.AddWithValue("@source", source)
        cmd.Parameters.AddWithValue("@supplier_id", supplier_id)
        cmd.Parameters.AddWithValue("@paynote_id", paynote_id)
        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
        Return ModelMain._execScalar(cmd)
    End Function

    ''' <summary>
    ''' Applies part of a payment note to a purchase order (source "PO"); product_id 0 marks it as
    ''' paid on the whole order, as ContainerPayment marks a container payment.
    ''' </summary>
    Public Sub _addPayNotetoPurchaseOrder(ByVal payment_note_id, ByVal purchase_order_id, ByVal amount_payed_usd, ByVal payment_type_id)
        ' product_id is fixed at 0 and source at 'PO', with source_id carrying the purchase order
        ' id. Each call adds a new row, so calling twice for the same order records two payments.
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "INSERT INTO payment_note_purchase (payment_note_id, product_id, source_id, source, amount_payed_usd, payment_type_id, date_created)
                           VALUES (@payment_note_id, 0, @source_id, 'PO', @amount_payed_usd, @payment_type_id, NOW())"
        cmd.Parameters.AddWithValue("@payment_note_id", payment_note_id)
        cmd.Parameters.AddWithValue("@source_id", purchase_order_id)
        cmd.Parameters.AddWithValue("@amount_payed_usd", amount_payed_usd)
        cmd.Parameters.AddWithValue("@payment_type_id", payment_type_id)
        ModelMain._InsertUpdateData(cmd)
    End Sub

End Module
