''' <summary>
''' Sale order data access: order headers, lines, status changes and comments. Each method builds
''' parameterised MySQL commands and hands them to the shared executors of ModelMain.
''' </summary>
Module ModelSales

    ''' <summary>
    ''' Sets the status of one sale line, gives the order header the same status, and appends a
    ''' row to sale_order_tracking with the signed-in user and server time. That gives one history
    ''' entry per call, even if the status is unchanged.
    ''' </summary>
    Public Sub _updSaleOrderStatus(ByVal sale_order_id, ByVal sale_order_detail_id, ByVal sale_order_status_id)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand

        ' All four parameters are added once and reused by the three statements below.
        cmd.Parameters.AddWithValue("@sale_order_id", sale_order_id)
        cmd.Parameters.AddWithValue("@sale_order_detail_id", sale_order_detail_id)
        cmd.Parameters.AddWithValue("@sale_order_status_id", sale_order_status_id)
        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)

        cmd.CommandText = "UPDATE sale_order_detail SET " & _
        "sale_order_status_id = @sale_order_status_id" & _
        " WHERE sale_order_id = @sale_order_id AND sale_order_detail_id = @sale_order_detail_id"
        _InsertUpdateData(cmd)

        ' The header follows its latest changed line, so detail and header status stay equal.
        cmd.CommandText = "UPDATE sale_order_header SET " & _
        "sale_order_status_id = @sale_order_status_id" & _
        " WHERE sale_order_id = @sale_order_id"
        _InsertUpdateData(cmd)

        cmd.CommandText = "INSERT INTO `sale_order_tracking` (`sale_order_id`, `sale_order_detail_id`, `sale_order_status_id`, `user_id`, `date_created`) " & _
        "VALUES (@sale_order_id, @sale_order_detail_id, @sale_order_status_id, @user_id, NOW());"
        _InsertUpdateData(cmd)

    End Sub

    ''' <summary>
    ''' Sends the whole order out of the dropshipping warehouse chosen for it.
    ''' </summary>
    Public Sub _updSaleOrderDropshipping(ByVal sale_order_id, ByVal warehouse_id)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "UPDATE sale_order_header SET warehouse_id = @warehouse_id WHERE sale_order_id = @sale_order_id"
        cmd.Parameters.AddWithValue("@warehouse_id", warehouse_id)
        cmd.Parameters.AddWithValue("@sale_order_id", sale_order_id)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Creates a header stamped with the database server's NOW() and the signed-in user. Returns
    ''' the new sale_order_id. The extraction screen passes the order type, container number,
    ''' customs declaration and receiving warehouse; the manufacturing screen passes its own
    ''' values (7, "", "") in the same places.
    ''' </summary>
    Public Function _addSaleOrderHeader(ByVal customer_id, ByVal sale_order_type_id, ByVal sale_order_status_id, ByVal reference_order_number, ByVal num_contenedor, ByVal pedimento_original, ByVal warehouse_id) As Integer
        Dim sale_order_id As Integer
        Dim cmdSOH As New MySql.Data.MySqlClient.MySqlCommand

        cmdSOH.CommandText = "INSERT INTO `sale_order_header` " & _
        "(`customer_id`, `sale_order_type_id`, `sale_order_status_id`, `reference_order_number`, `num_contenedor`, `pedimento_original`, `warehouse_id`, `user_id`, `date_add`) " & _
        "VALUES (@customer_id, @sale_order_type_id, @sale_order_status_id, @reference_order_number, @num_contenedor, @pedimento_original, @warehouse_id, @user_id, NOW());" & _
        "SELECT LAST_INSERT_ID()"

        cmdSOH.Parameters.AddWithValue("@customer_id", customer_id)
        cmdSOH.Parameters.AddWithValue("@sale_order_type_id", sale_order_type_id)
        cmdSOH.Parameters.AddWithValue("@sale_order_status_id", sale_order_status_id)
        cmdSOH.Parameters.AddWithValue("@reference_order_number", reference_order_number)
        cmdSOH.Parameters.AddWithValue("@num_contenedor", num_contenedor)
        cmdSOH.Parameters.AddWithValue("@pedimento_original", pedimento_original)
        cmdSOH.Parameters.AddWithValue("@warehouse_id", warehouse_id)
        cmdSOH.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)

        ' The INSERT and SELECT LAST_INSERT_ID() run as one command, so the id read back is the
        ' one from this insert.
        sale_order_id = _execScalar(cmdSOH)

        Return sale_order_id

    End Function

    ''' <summary>
    ''' Adds one line to an order. The four costs come first, then two charges, the InterCo rate,
    ''' the line status and the two prices; the last two values are the quotation and product ids
    ''' the line is known by elsewhere (Zoho for extractions).
    ''' </summary>
    Public Sub _addSaleOrderDetail(ByVal sale_order_id, ByVal product_id, ByVal quantity, ByVal c1, ByVal c2, ByVal c3, ByVal c4, ByVal freight_cost, ByVal insurance_cost, ByVal tasa_interco, ByVal sale_order_status_id, ByVal unit_price_tax_inc, ByVal unit_price_tax_exc, ByVal zoho_quote_id, ByVal zoho_product_id)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand

        cmd.CommandText = "INSERT INTO `sale_order_detail` " & _
        "(`sale_order_id`, `product_id`, `quantity`, `c1`, `c2`, `c3`, `c4`, `freight_cost`, `insurance_cost`, `tasa_interco`, `sale_order_status_id`, `unit_price_tax_inc`, `unit_price_tax_exc`, `zoho_quote_id`, `zoho_product_id`, `date_created`) " & _
        "VALUES (@sale_order_id, @product_id, @quantity, @c1, @c2, @c3, @c4, @freight_cost, @insurance_cost, @tasa_interco, @sale_order_status_id, @unit_price_tax_inc, @unit_price_tax_exc, @zoho_quote_id, @zoho_product_id, NOW());"

        cmd.Parameters.AddWithValue("@sale_order_id", sale_order_id)
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@quantity", quantity)
        cmd.Parameters.AddWithValue("@c1", c1)
        cmd.Parameters.AddWithValue("@c2", c2)
        cmd.Parameters.AddWithValue("@c3", c3)
        cmd.Parameters.AddWithValue("@c4", c4)
        cmd.Parameters.AddWithValue("@freight_cost", freight_cost)
        cmd.Parameters.AddWithValue("@insurance_cost", insurance_cost)
        cmd.Parameters.AddWithValue("@tasa_interco", tasa_interco)
        cmd.Parameters.AddWithValue("@sale_order_status_id", sale_order_status_id)
        cmd.Parameters.AddWithValue("@unit_price_tax_inc", unit_price_tax_inc)
        cmd.Parameters.AddWithValue("@unit_price_tax_exc", unit_price_tax_exc)
        cmd.Parameters.AddWithValue("@zoho_quote_id", zoho_quote_id)
        cmd.Parameters.AddWithValue("@zoho_product_id", zoho_product_id)

        _InsertUpdateData(cmd)

    End Sub

    ''' <summary>
    ''' Appends a comment of the given type to the order, stamped with the signed-in user and the
    ''' database server's NOW().
    ''' </summary>
    Public Sub _addSaleOrderComments(ByVal sale_order_id, ByVal comments, ByVal comment_type_id)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "INSERT INTO sale_order_comments (sale_order_id, comments, comment_type_id, user_id, date_created) " & _
        "VALUES (@sale_order_id, @comments, @comment_type_id, @user_id, NOW());"
        cmd.Parameters.AddWithValue("@sale_order_id", sale_order_id)
        cmd.Parameters.AddWithValue("@comments", comments)
        cmd.Parameters.AddWithValue("@comment_type_id", comment_type_id)
        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Overwrites the shipping address of the order. The order id is the eighth value.
    ''' </summary>
    Public Sub _updSaleOrderHeaderShippingInfo(ByVal shipping_recipient, ByVal shipping_address1, ByVal shipping_address2, ByVal shipping_city, ByVal shipping_zipcode, ByVal shipping_phone, ByVal comments, ByVal sale_order_id, ByVal shipping_state, ByVal shipping_neighborhood, ByVal shippinig_statecode)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "UPDATE sale_order_header SET " & _
        "shipping_recipient = @shipping_recipient, " & _
        "shipping_address1 = @shipping_address1, " & _
        "shipping_address2 = @shipping_address2, " & _
        "shipping_city = @shipping_city, " & _
        "shipping_zipcode = @shipping_zipcode, " & _
        "shipping_phone = @shipping_phone, " & _
        "comments = @comments, " & _
        "shipping_state = @shipping_state, " & _
        "shipping_neighborhood = @shipping_neighborhood, " & _
        "shippinig_statecode = @shippinig_statecode " & _
        "WHERE sale_order_id = @sale_order_id"
        cmd.Parameters.AddWithValue("@shipping_recipient", shipping_recipient)
        cmd.Parameters.AddWithValue("@shipping_address1", shipping_address1)
        cmd.Parameters.AddWithValue("@shipping_address2", shipping_address2)
        cmd.Parameters.AddWithValue("@shipping_city", shipping_city)
        cmd.Parameters.AddWithValue("@shipping_zipcode", shipping_zipcode)
        cmd.Parameters.AddWithValue("@shipping_phone", shipping_phone)
        cmd.Parameters.AddWithValue("@comments", comments)
        cmd.Parameters.AddWithValue("@shipping_state", shipping_state)
        cmd.Parameters.AddWithValue("@shipping_neighborhood", shipping_neighborhood)
        cmd.Parameters.AddWithValue("@shippinig_statecode", shippinig_statecode)
        cmd.Parameters.AddWithValue("@sale_order_id", sale_order_id)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Rewrites quantity, prices and costs of one existing line. The utility value is taken for
    ''' the caller's sake only: it arrives as the text "---" and is not stored.
    ''' </summary>
    Public Sub _updSaleOrderDetail(ByVal sale_order_detail_id, ByVal quantity, ByVal unit_price_tax_inc, ByVal unit_price_tax_exc, ByVal unit_cost_tax_inc, ByVal unit_cost_tax_exc, ByVal unit_utility_tax_inc)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "UPDATE sale_order_detail SET " & _
        "quantity = @quantity, " & _
        "unit_price_tax_inc = @unit_price_tax_inc, " & _
        "unit_price_tax_exc = @unit_price_tax_exc, " & _
        "unit_cost_tax_inc = @unit_cost_tax_inc, " & _
        "unit_cost_tax_exc = @unit_cost_tax_exc " & _
        "WHERE sale_order_detail_id = @sale_order_detail_id"
        cmd.Parameters.AddWithValue("@quantity", quantity)
        cmd.Parameters.AddWithValue("@unit_price_tax_inc", unit_price_tax_inc)
        cmd.Parameters.AddWithValue("@unit_price_tax_exc", unit_price_tax_exc)
        cmd.Parameters.AddWithValue("@unit_cost_tax_inc", unit_cost_tax_inc)
        cmd.Parameters.AddWithValue("@unit_cost_tax_exc", unit_cost_tax_exc)
        cmd.Parameters.AddWithValue("@sale_order_detail_id", sale_order_detail_id)
        _InsertUpdateData(cmd)
    End Sub

End Module
