' Data access for purchase orders on MySQL: each method builds a parameterized MySqlCommand and
' hands it to a shared executor (_InsertUpdateData, _execScalar or _CallSPMerchMX) rather than
' opening a connection itself. Headers live in purchase_order_header, lines in
' purchase_order_detail, and status changes are logged in purchase_order_track.
' _addPurchaseOderHeader returns the new order id, which the row methods then take as
' purchase_order_id. _updPurchaseOrderRow and _addPurchaseOrderRow follow their write by pushing
' the line's costs to ModelProduct._updProductCost. Quote conversion must run
' _InsertPurchaseOrderHeader before _InsertPurchaseOrderDetail, because the detail insert looks up
' the supplier's status-10 header.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Reflection
Imports MySql.Data.MySqlClient

Module ModelPurchase

    ''' <summary>
    ''' Rewrites the editable header fields of one order by id. Status, user_id and date_add are not
    ''' touched, so a status change has to go through _updPurchaseOrderHeaderStatus. Parameters are
    ''' untyped, so AddWithValue infers each MySQL type from the runtime value passed in.
    ''' </summary>
    Public Sub _updPurchaseOrderHeader(ByVal company_id, ByVal total_tax_inc, ByVal total_tax_exc, ByVal supplier_id, ByVal reference, ByVal comments, ByVal purchase_type_id, ByVal purchase_order_id, payment_form, appointment_date, appointment_contact)
        Dim cmdSOH As New MySqlCommand
        cmdSOH.CommandText = "UPDATE purchase_order_header SET " & _
        "company_id = @company_id ," & _
        "total_tax_inc = @total_tax_inc ," & _
        "total_tax_exc = @total_tax_exc ," & _
        "supplier_id = @supplier_id, " & _
        "reference = @reference, " & _
        "purchase_type_id = @purchase_type_id, " & _
        "comments = @comments, " & _
        "payment_form = @payment_form, " & _
        "appointment_date = @appointment_date, " & _
        "appointment_contact = @appointment_contact " & _
        "WHERE purchase_order_id = @purchase_order_id"

        cmdSOH.Parameters.AddWithValue("@company_id", company_id)
        cmdSOH.Parameters.AddWithValue("@total_tax_inc", total_tax_inc)
        cmdSOH.Parameters.AddWithValue("@total_tax_exc", total_tax_exc)
        cmdSOH.Parameters.AddWithValue("@supplier_id", supplier_id)
        cmdSOH.Parameters.AddWithValue("@reference", reference)
        cmdSOH.Parameters.AddWithValue("@purchase_type_id", purchase_type_id)
        cmdSOH.Parameters.AddWithValue("@comments", comments)
        cmdSOH.Parameters.AddWithValue("@payment_form", payment_form)
        cmdSOH.Parameters.AddWithValue("@appointment_date", appointment_date)
        cmdSOH.Parameters.AddWithValue("@appointment_contact", appointment_contact)
        cmdSOH.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)

        _InsertUpdateData(cmdSOH)

    End Sub

    ''' <summary>
    ''' Creates a header that always starts in status 1, stamps date_add with the server's NOW(),
    ''' and returns the new purchase_order_id for use when adding lines.
    ''' </summary>
    Public Function _addPurchaseOderHeader(ByVal company_id, ByVal total_tax_inc, ByVal total_tax_exc, ByVal supplier_id, ByVal reference, ByVal comments, ByVal purchase_type_id, ByVal payment_form, ByVal date_appointment, ByVal contact_appointment)
        Dim purchase_order_id As Integer

        Dim cmdSOH As New MySqlCommand

        ' The trailing SELECT LAST_INSERT_ID() runs in the same command and on the same connection
        ' as the INSERT, so the scalar read back is the key just generated rather than one from
        ' another session.
        cmdSOH.CommandText = "INSERT INTO `purchase_order_header` " & _
        "(`company_id`, `purchase_order_status_id`, `user_id`, `total_tax_inc`, `total_tax_exc`, `date_add`, supplier_id, reference, comments, payment_form, appointment_date, purchase_type_id, appointment_contact)" & _
        "VALUES (@company_id, " & _
        "1, " & _
        "@user_id, " & _
        "@total_tax_inc, " & _
        "@total_tax_exc, " & _
        "NOW(), " & _
        "@supplier_id, " & _
        "@reference," & _
        "@comments," & _
        "@payment_form," & _
        "@appointment_date," & _
        "@purchase_type_id," & _
        "@appointment_contact" & _
        ");SELECT LAST_INSERT_ID()"

        cmdSOH.Parameters.AddWithValue("@company_id", company_id)
        ' The creating user comes from the main form's label, not from an argument, so the value
        ' is whatever that label shows when the call is made.
        cmdSOH.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
        cmdSOH.Parameters.AddWithValue("@total_tax_inc", total_tax_inc)
        cmdSOH.Parameters.AddWithValue("@total_tax_exc", total_tax_exc)
        cmdSOH.Parameters.AddWithValue("@supplier_id", supplier_id)
        cmdSOH.Parameters.AddWithValue("@reference", reference)
        cmdSOH.Parameters.AddWithValue("@comments", comments)
        cmdSOH.Parameters.AddWithValue("@payment_form", payment_form)
        cmdSOH.Parameters.AddWithValue("@appointment_date", date_appointment)
        cmdSOH.Parameters.AddWithValue("@purchase_type_id", purchase_type_id)
        cmdSOH.Parameters.AddWithValue("@appointment_contact", contact_appointment)

        purchase_order_id = _execScalar(cmdSOH)

        Return purchase_order_id

    End Function

    ''' <summary>
    ''' Edits one existing line, matched on order, product and detail id together. A detail id that
    ''' belongs to another order or product updates nothing. Both quantity and expected_quantity are
    ''' set to the new quantity.
    ''' </summary>
    Public Sub _updPurchaseOrderRow(ByVal quantity, ByVal unit_cost_tax_inc, ByVal unit_cost_tax_exc, ByVal purchase_type, ByVal purchase_order_id, ByVal product_id, ByVal purchase_order_detail_id, ByVal discount, ByVal line_order_reference)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "UPDATE purchase_order_detail SET " & _
        "quantity = @quantity," & _
        "expected_quantity = @quantity," & _
        "unit_cost_tax_inc = @unit_cost_tax_inc," & _
        "unit_cost_tax_exc = @unit_cost_tax_exc," & _
        "purchase_type = @purchase_type," & _
        "discount = @discount," & _
        "linio_order_number = @line_order_reference " & _
        "WHERE purchase_order_id = @purchase_order_id AND product_id = @product_id AND purchase_order_detail_id = @purchase_order_detail_id"

        Dim unit_cost_tax_exc_noDisc As Object
        Dim unit_cost_tax_inc_noDisc As Object

        cmd.Parameters.AddWithValue("@quantity", quantity)
        cmd.Parameters.AddWithValue("@unit_cost_tax_inc", unit_cost_tax_inc)
        cmd.Parameters.AddWithValue("@unit_cost_tax_exc", unit_cost_tax_exc)
        cmd.Parameters.AddWithValue("@purchase_type", purchase_type)
        cmd.Parameters.AddWithValue("@discount", discount)
        cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@line_order_reference", line_order_reference)
        cmd.Parameters.AddWithValue("@purchase_order_detail_id", purchase_order_detail_id)

        _InsertUpdateData(cmd)

        ' The product cost is refreshed after every line edit. When the discount is numeric and
        ' positive, the discounted costs go first and the list costs second; otherwise both pairs
        ' are the same and the discount is 0.
        If IsNumeric(discount) And discount > 0 Then

            unit_cost_tax_inc_noDisc = unit_cost_tax_inc
            unit_cost_tax_exc_noDisc = unit_cost_tax_exc

            ' Here the discount is taken off the cost as a percentage. For example, a cost of 100
            ' with discount 10 gives 100 * (1 - 0.10) = 90.
            unit_cost_tax_inc = unit_cost_tax_inc * (1 - (discount / 100))
            unit_cost_tax_exc = unit_cost_tax_exc * (1 - (discount / 100))

            ModelProduct._updProductCost(product_id, unit_cost_tax_inc, unit_cost_tax_exc, unit_cost_tax_inc_noDisc, unit_cost_tax_exc_noDisc, discount)

        Else

            ModelProduct._updProductCost(product_id, unit_cost_tax_inc, unit_cost_tax_exc, unit_cost_tax_inc, unit_cost_tax_exc, 0)

        End If


    End Sub

    ''' <summary>
    ''' Adds a product to an order, or folds it into the existing line when the product is already
    ''' there. purchase_order_status_id is used only when a new row is inserted; a merged line keeps
    ''' its current status.
    ''' </summary>
    Public Sub _addPurchaseOrderRow(ByVal quantity, ByVal unit_cost_tax_inc, ByVal unit_cost_tax_exc, ByVal purchase_type, ByVal purchase_order_id, ByVal product_id, ByVal purchase_order_detail_id, ByVal order_reference, ByVal combination, ByVal discount, ByVal purchase_order_status_id)
        Dim cmd As New MySqlCommand

        If _itemINPurchaseRow(product_id, purchase_order_id) Then

            ' Merge path: the new quantity is added to the stored one, while expected_quantity is
            ' overwritten with the new amount only. For example, stored 5 plus 3 gives quantity 8
            ' and expected_quantity 3. The new reference and combination are prepended with '|',
            ' so an existing "A" becomes "B|A". The WHERE matches every line of that product on
            ' the order.
            cmd.CommandText = "UPDATE purchase_order_detail SET " & _
            "quantity = (quantity + @quantity) " & _
            ", unit_cost_tax_inc=@unit_cost_tax_inc" & _
            ", unit_cost_tax_exc=@unit_cost_tax_exc" & _
            ", linio_order_number = CONCAT(@order_reference,'|',linio_order_number)" & _
            ", combination = CONCAT(@combination,'|',combination) " & _
            ", expected_quantity = @quantity" & _
            ", purchase_type = @purchase_type" & _
            ", discount = @discount" & _
            " WHERE product_id = @product_id AND purchase_order_id = @purchase_order_id"

        Else

            cmd.CommandText = "INSERT INTO `purchase_order_detail` (`purchase_order_id`, `product_id`, `quantity`, `unit_cost_tax_inc`, `unit_cost_tax_exc`, `date_add`,linio_order_number,combination, " & _
                    "expected_quantity,purchase_type,discount,purchase_order_status_id)" & _
                    "VALUES (@purchase_order_id, " & _
                    "@product_id, " & _
                    "@quantity, " & _
                    "@unit_cost_tax_inc, " & _
                    "@unit_cost_tax_exc, " & _
                    "NOW(), " & _
                    "@order_reference," & _
                    "@combination," & _
                    "@quantity," & _
                    "@purchase_type, " & _
                    "@discount, " & _
                    "@purchase_order_status_id" & _
                    ");"

        End If

        cmd.Parameters.AddWithValue("@quantity", quantity)
        cmd.Parameters.AddWithValue("@unit_cost_tax_inc", unit_cost_tax_inc)
        cmd.Parameters.AddWithValue("@unit_cost_tax_exc", unit_cost_tax_exc)
        cmd.Parameters.AddWithValue("@order_reference", order_reference)
        cmd.Parameters.AddWithValue("@combination", combination)
        cmd.Parameters.AddWithValue("@purchase_type", purchase_type)
        cmd.Parameters.AddWithValue("@discount", discount)
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        cmd.Parameters.AddWithValue("@purchase_order_status_id", purchase_order_status_id)

        _InsertUpdateData(cmd)

        Dim unit_cost_tax_exc_noDisc As Object
        Dim unit_cost_tax_inc_noDisc As Object

        ' Same cost push as in _updPurchaseOrderRow, but here the list cost is divided by (1 +
        ' discount/100). For example, 100 with discount 10 gives 100 / 1.10 ≈ 90.91.
        If IsNumeric(discount) And discount > 0 Then

            unit_cost_tax_inc_noDisc = unit_cost_tax_inc
            unit_cost_tax_exc_noDisc = unit_cost_tax_exc
            unit_cost_tax_inc = unit_cost_tax_inc / ((discount / 100) + 1)
            unit_cost_tax_exc = unit_cost_tax_exc / ((discount / 100) + 1)

            ModelProduct._updProductCost(product_id, unit_cost_tax_inc, unit_cost_tax_exc, unit_cost_tax_inc_noDisc, unit_cost_tax_exc_noDisc, discount)
        Else
            ModelProduct._updProductCost(product_id, unit_cost_tax_inc, unit_cost_tax_exc, unit_cost_tax_inc, unit_cost_tax_exc, 0)
        End If


    End Sub

    ''' <summary>
    ''' Decides between merge and insert in _addPurchaseOrderRow by counting the lines for this
    ''' product on the order. A count of 0 gives False, and any count of 1 or more gives True.
    ''' </summary>
    Public Function _itemINPurchaseRow(ByVal product_id As String, ByVal purchase_order_id As String) As Boolean

        Dim cont As String
        Dim cmd As New MySqlCommand
        cmd.CommandText = "SELECT count(purchase_order_detail_id) as cont FROM purchase_order_detail WHERE product_id = @product_id AND purchase_order_id = @purchase_order_id"
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        cont = _execScalar(cmd)

        If cont <= 0 Then

            Return False

        Else

            Return True

        End If

    End Function

    ''' <summary>
    ''' Sets the header status and then appends a history row. One command and one parameter set
    ''' serve both statements, which is why the parameters are bound before any CommandText is
    ''' assigned.
    ''' </summary>
    Public Sub _updPurchaseOrderHeaderStatus(ByVal purchase_order_id, ByVal status_id)
        Dim cmd As New MySqlCommand

        cmd.Parameters.AddWithValue("@status_id", status_id)
        cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)

        cmd.CommandText = "UPDATE purchase_order_header SET " & _
        "purchase_order_status_id = @status_id" & _
        " WHERE purchase_order_id = @purchase_order_id"
        _InsertUpdateData(cmd)

        ' The track row records the new status, the user from the main form's label and the server
        ' time. It is written only after the header update has been issued.
        cmd.CommandText = "INSERT INTO `purchase_order_track` (`purchase_order_id`, `purchase_order_status_id`, `user_id`, `date_created`) " & _
        "VALUES (@purchase_order_id, " & _
        "@status_id, " & _
        "@user_id" & _
        ", NOW());"
        _InsertUpdateData(cmd)

    End Sub

    ''' <summary>
    ''' Stores who cancelled the order, how and why. It leaves purchase_order_status_id untouched
    ''' and writes no track row, unlike _updPurchaseOrderHeaderStatus.
    ''' </summary>
    Public Sub _cancelPurchaseOrderHeaderStatus(ByVal purchase_order_id, ByVal cancel_type, ByVal canceled_by, ByVal cancel_reason)

        Dim cmd As New MySqlCommand

        cmd.CommandText = "UPDATE purchase_order_header SET " & _
        "cancel_type = @cancel_type," & _
        "canceled_by = @canceled_by," & _
        "cancel_reason = @cancel_reason" & _
        " WHERE purchase_order_id = @purchase_order_id"
        cmd.Parameters.AddWithValue("@cancel_type", cancel_type)
        cmd.Parameters.AddWithValue("@canceled_by", canceled_by)
        cmd.Parameters.AddWithValue("@cancel_reason", cancel_reason)
        cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        _InsertUpdateData(cmd)

    End Sub

    ''' <summary>
    ''' Applies one status to every line of the order at once, with no per-line filter and no track
    ''' entry.
    ''' </summary>
    Public Sub _updPurchaseOrderRowStatus(ByVal purchase_order_id, ByVal status_id)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "UPDATE purchase_order_detail SET " & _
        "purchase_order_status_id = @status_id" & _
        " WHERE purchase_order_id = @purchase_order_id"
        cmd.Parameters.AddWithValue("@status_id", status_id)
        cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Marks a single line as received: it sets the status and the received quantity and stamps
    ''' reception_date with the server's NOW(). The line is matched by purchase_order_detail_id
    ''' alone.
    ''' </summary>
    Public Sub _updReceptionPurchaseOrderRowStatus(ByVal purchase_order_id, purchase_order_detail_id, ByVal status_id, quantity_rec)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "UPDATE purchase_order_detail SET " & _
        "purchase_order_status_id = @status_id," & _
        "quantity_rec = @quantity_rec," & _
        "reception_date = NOW()" & _
        " WHERE purchase_order_detail_id = @purchase_order_detail_id"
        cmd.Parameters.AddWithValue("@status_id", status_id)
        cmd.Parameters.AddWithValue("@quantity_rec", quantity_rec)
        cmd.Parameters.AddWithValue("@purchase_order_detail_id", purchase_order_detail_id)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Links sale lines to a purchase order through sale_order_detail.flag, which holds the
    ''' purchase order id.
    ''' </summary>
    Public Sub _updSaleRowtoPurchase(ByVal purchase_order_id, ByVal sale_order_detail_id, ByVal is_cancel)

        Dim cmd As New MySqlCommand

        ' Cancel path: every sale line whose flag equals this order id is cleared, whatever
        ' sale_order_detail_id was passed. The link path sets the flag on only the one sale line
        ' given.
        If is_cancel Then

            cmd.CommandText = "UPDATE sale_order_detail SET flag = NULL WHERE flag = @purchase_order_id"

        Else

            cmd.CommandText = "UPDATE sale_order_detail SET " & _
            "flag = @purchase_order_id WHERE sale_order_detail_id = @sale_order_detail_id"

        End If

        cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        cmd.Parameters.AddWithValue("@sale_order_detail_id", sale_order_detail_id)

        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Assigns the operator on the header. There is no status change and no track row.
    ''' </summary>
    Public Sub _updPurchaseOrderOperator(ByVal purchase_order_id, ByVal operator_id)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "UPDATE purchase_order_header SET " & _
        "operator_id = @operator_id" & _
        " WHERE purchase_order_id = @purchase_order_id"
        cmd.Parameters.AddWithValue("@operator_id", operator_id)
        cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' QuoteList "CrearOC": opens one pre-order header (status 10) per supplier. A supplier that
    ''' already has a header in status 10 keeps it, so its quotes land on one order; QuoteList then
    ''' moves every status-10 header to 1.
    ''' </summary>
    Public Sub _InsertPurchaseOrderHeader(ByVal user_id, ByVal supplier_id)
        Dim cmd As New MySqlCommand
        ' The INSERT ... SELECT FROM DUAL WHERE NOT EXISTS returns zero rows when a status-10
        ' header already exists for the supplier, so the check and the insert happen in one
        ' statement and a repeated call adds nothing.
        cmd.CommandText = "INSERT INTO purchase_order_header (purchase_order_status_id, user_id, supplier_id, date_add, date_created) " &
            "SELECT 10, @user_id, @supplier_id, NOW(), NOW() FROM DUAL WHERE NOT EXISTS " &
            "(SELECT 1 FROM purchase_order_header WHERE purchase_order_status_id = 10 AND supplier_id = @supplier_id)"
        ' user_id is taken from the caller here, unlike the other header writers, which read it
        ' from the main form.
        cmd.Parameters.AddWithValue("@user_id", user_id)
        cmd.Parameters.AddWithValue("@supplier_id", supplier_id)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' QuoteList "CrearOC": adds the quote as a line (status 1) of the supplier's status-10 header
    ''' made by _InsertPurchaseOrderHeader, carrying the quote's costs.
    ''' </summary>
    Public Sub _InsertPurchaseOrderDetail(ByVal quote_id, ByVal date_production, ByVal product_id, ByVal supplier_id, ByVal quantity, ByVal unit_cost, ByVal special_price, ByVal exchange_type, ByVal cbm, ByVal m3, ByVal arancel, ByVal dta, ByVal seafreight, ByVal landfreight, ByVal aduana, ByVal nom, ByVal aditional_cost, ByVal production_days)
        Dim cmd As New MySqlCommand
        ' The quote's freight, duty and production figures stay on quotation_items and reach the
        ' order through quote_id; the line keeps quantity, cost, special price, exchange type and CBM.
        cmd.CommandText = "INSERT INTO purchase_order_detail (purchase_order_id, quote_id, product_id, quantity, expected_quantity, " &
            "unit_cost_tax_exc, special_price, exchange_type, cbm, date_add, purchase_order_status_id) " &
            "SELECT purchase_order_id, @quote_id, @product_id, @quantity, @quantity, @unit_cost, @special_price, @exchange_type, @cbm, NOW(), 1 " &
            "FROM purchase_order_header WHERE purchase_order_status_id = 10 AND supplier_id = @supplier_id " &
            "ORDER BY purchase_order_id DESC LIMIT 1"
        cmd.Parameters.AddWithValue("@quote_id", quote_id)
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@supplier_id", supplier_id)
        cmd.Parameters.AddWithValue("@quantity", quantity)
        cmd.Parameters.AddWithValue("@unit_cost", unit_cost)
        cmd.Parameters.AddWithValue("@special_price", special_price)
        cmd.Parameters.AddWithValue("@exchange_type", exchange_type)
        cmd.Parameters.AddWithValue("@cbm", cbm)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Sends a fixed message over SMTP. Host and port are read from the SmtpHost and SmtpPort app
    ''' settings, and the port string is converted implicitly to an integer. Success or any
    ''' exception, including the full exception text, is shown in a message box, and nothing is
    ''' thrown to the caller.
    ''' </summary>
    Public Sub _sendEmail()

        Try
            Dim SmtpServer As New System.Net.Mail.SmtpClient()
            Dim Mail As New System.Net.Mail.MailMessage()
            SmtpServer.Credentials = New Net.NetworkCredential("sender@company.example", "SMTP_PASSWORD_PLACEHOLDER")
            SmtpServer.Port = System.Configuration.ConfigurationManager.AppSettings("SmtpPort")
            SmtpServer.Host = System.Configuration.ConfigurationManager.AppSettings("SmtpHost")

            Mail = New System.Net.Mail.MailMessage()
            Mail.From = New System.Net.Mail.MailAddress("sender@company.example")
            Mail.To.Add("recipient@mail.example")
            Mail.Subject = "Test Mail"
            Mail.Body = "This is for testing SMTP mail from ZOHO"
            SmtpServer.Send(Mail)
            MsgBox("mail send")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Posts received stock by calling the stored procedure SP_ProductStockUpdate_POReception with
    ''' all fourteen values in the order written in the CALL list, so that order must match the
    ''' procedure's signature. It runs through _CallSPMerchMX rather than _InsertUpdateData.
    ''' </summary>
    Public Sub _Call_SP_ProductStockUpdate_POReception(ByVal purchase_order_id, ByVal product_id, ByVal quantity_rec, ByVal source_location_id, destination_location_id, c1, c2, c3, c4, dof, tasa_interco, tc1, pedimento, pedimento_g1)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "CALL SP_ProductStockUpdate_POReception(@purchase_order_id, @product_id, @quantity_rec, " & _
            "@source_location_id, @destination_location_id, @c1, @c2, @c3, @c4, @dof, @tasa_interco, @tc1, @pedimento, @pedimento_g1);"
        cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@quantity_rec", quantity_rec)
        cmd.Parameters.AddWithValue("@source_location_id", source_location_id)
        cmd.Parameters.AddWithValue("@destination_location_id", destination_location_id)
        cmd.Parameters.AddWithValue("@c1", c1)
        cmd.Parameters.AddWithValue("@c2", c2)
        cmd.Parameters.AddWithValue("@c3", c3)
        cmd.Parameters.AddWithValue("@c4", c4)
        cmd.Parameters.AddWithValue("@dof", dof)
        cmd.Parameters.AddWithValue("@tasa_interco", tasa_interco)
        cmd.Parameters.AddWithValue("@tc1", tc1)
        cmd.Parameters.AddWithValue("@pedimento", pedimento)
        cmd.Parameters.AddWithValue("@pedimento_g1", pedimento_g1)
        _CallSPMerchMX(cmd)
    End Sub

End Module
