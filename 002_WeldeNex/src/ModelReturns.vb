''' <summary>
''' Writes to the `return` table (one row per returned product). mu_v_returninfo reads it back.
''' Every caller passes the values in the positions of ReturnsForm: product, SKU, order, channel,
''' tracking number, carrier, status, reason, merchandise state, quantity, comments.
''' </summary>
Module ModelReturns

    ''' <summary>
    ''' Inserts one `return` row and returns its new id_return. sale_order_id is not passed in: the
    ''' subquery takes the highest sale_order_id among headers with the same reference_order_number.
    ''' For example, headers 40 and 52 with reference "A1" give 52. If no header matches, MAX yields
    ''' NULL and the return is stored with no order link. location_id always starts at 0, and
    ''' date_created comes from the server's NOW().
    ''' </summary>
    Public Function _addReturn(ByVal product_id, ByVal seller_sku, ByVal reference_order_number, ByVal channel_id, ByVal tracking_number, ByVal carrier_id,
                               ByVal return_status_id, ByVal reason_id, ByVal merchandise_state_id, ByVal quantity, ByVal comments) As Integer
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        ' The INSERT produces no result set, so the only value the command yields comes from
        ' SELECT LAST_INSERT_ID().
        cmd.CommandText = "INSERT INTO `return` (product_id, seller_sku, reference_order_number, sale_order_id, channel_id, tracking_number, carrier_id, current_status, reason_id, merchandise_state_id, quantity, comments, location_id, user_id, date_created)
                           VALUES (@product_id, @seller_sku, @reference_order_number, (SELECT MAX(sale_order_id) FROM sale_order_header WHERE reference_order_number = @reference_order_number), @channel_id, @tracking_number, @carrier_id, @current_status, @reason_id, @merchandise_state_id, @quantity, @comments, 0, @user_id, NOW());
                           SELECT LAST_INSERT_ID();"
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@seller_sku", seller_sku)
        cmd.Parameters.AddWithValue("@reference_order_number", reference_order_number)
        cmd.Parameters.AddWithValue("@channel_id", channel_id)
        cmd.Parameters.AddWithValue("@tracking_number", tracking_number)
        cmd.Parameters.AddWithValue("@carrier_id", carrier_id)
        ' The argument return_status_id fills the column current_status, so the parameter is named
        ' after the column, not the argument.
        cmd.Parameters.AddWithValue("@current_status", return_status_id)
        cmd.Parameters.AddWithValue("@reason_id", reason_id)
        cmd.Parameters.AddWithValue("@merchandise_state_id", merchandise_state_id)
        cmd.Parameters.AddWithValue("@quantity", quantity)
        cmd.Parameters.AddWithValue("@comments", comments)
        ' The signed-in user is read from the label text on MDIParent1, not passed by the caller.
        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
        ' The scalar is the LAST_INSERT_ID() value, returned through this function's Integer
        ' result.
        Return ModelMain._execScalar(cmd)
    End Function

    ''' <summary>
    ''' Overwrites every editable column, location_id included, for one id_return. sale_order_id,
    ''' user_id and date_created are not in the SET list. Changing reference_order_number here
    ''' therefore leaves the order link made at insert time as it was.
    ''' </summary>
    Public Sub _updReturn(ByVal id_return, ByVal product_id, ByVal seller_sku, ByVal reference_order_number, ByVal channel_id, ByVal tracking_number, ByVal carrier_id,
                          ByVal return_status_id, ByVal reason_id, ByVal merchandise_state_id, ByVal quantity, ByVal comments, ByVal location_id)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "UPDATE `return` SET product_id = @product_id, seller_sku = @seller_sku, reference_order_number = @reference_order_number, channel_id = @channel_id,
                           tracking_number = @tracking_number, carrier_id = @carrier_id, current_status = @current_status, reason_id = @reason_id,
                           merchandise_state_id = @merchandise_state_id, quantity = @quantity, comments = @comments, location_id = @location_id
                           WHERE id_return = @id_return"
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@seller_sku", seller_sku)
        cmd.Parameters.AddWithValue("@reference_order_number", reference_order_number)
        cmd.Parameters.AddWithValue("@channel_id", channel_id)
        cmd.Parameters.AddWithValue("@tracking_number", tracking_number)
        cmd.Parameters.AddWithValue("@carrier_id", carrier_id)
        cmd.Parameters.AddWithValue("@current_status", return_status_id)
        cmd.Parameters.AddWithValue("@reason_id", reason_id)
        cmd.Parameters.AddWithValue("@merchandise_state_id", merchandise_state_id)
        cmd.Parameters.AddWithValue("@quantity", quantity)
        cmd.Parameters.AddWithValue("@comments", comments)
        cmd.Parameters.AddWithValue("@location_id", location_id)
        ' id_return appears only in the WHERE clause. An id with no row changes nothing and raises
        ' no error here.
        cmd.Parameters.AddWithValue("@id_return", id_return)
        ModelMain._InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' True when a return already carries this tracking number.
    ''' </summary>
    Public Function _CountTrackingNumber(ByVal tracking_number As String) As Boolean
        ' Reports whether the tracking number is already in use, by exact match. Several returns
        ' may already share the number; any count above zero gives True.
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "SELECT COUNT(*) FROM `return` WHERE tracking_number = @tracking_number"
        cmd.Parameters.AddWithValue("@tracking_number", tracking_number)
        ' A count of 0 gives False; 1, 2 or more all give True.
        Return CInt(ModelMain._execScalar(cmd)) > 0
    End Function

    ''' <summary>
    ''' Changes only current_status of one return. The status comes first and the id second, the
    ''' reverse of _updReturn, where id_return leads.
    ''' </summary>
    Public Sub _updReturnStatus(ByVal return_status_id, ByVal id_return)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        cmd.CommandText = "UPDATE `return` SET current_status = @current_status WHERE id_return = @id_return"
        cmd.Parameters.AddWithValue("@current_status", return_status_id)
        cmd.Parameters.AddWithValue("@id_return", id_return)
        ModelMain._InsertUpdateData(cmd)
    End Sub

End Module
