' Data-access routines for products, the kits built from them, and a log of product changes. Each
' routine builds its own parameterized MySqlCommand and passes it to a shared helper: _GetDataSet
' for row reads, _execScalar for a single value, and _InsertUpdateData for writes. Lookups and the
' existence check read the mu_v_productinfo view, while every write goes to the product,
' product_kit or product_change_log table. Error handling varies: _PrductSimpleUpdate turns
' failures into a status string, _ProductFullUpdate returns a Boolean, and the remaining routines
' let exceptions reach the caller.
Imports MySql.Data.MySqlClient

Module ModelProduct

    ''' <summary>
    ''' Returns the product_id of the first view row whose seller_sku matches, or 0 when no row
    ''' matches. The query has no ORDER BY, so if several rows share a SKU, which one comes first
    ''' depends on the database. seller_sku is untyped, so the value is handed to AddWithValue
    ''' exactly as the caller passed it.
    ''' </summary>
    Public Function _ProductSearchBySellerSku(ByVal seller_sku) As Integer
        Dim cmd As New MySqlCommand

        cmd.CommandText = "SELECT * FROM mu_v_productinfo WHERE	seller_sku = @seller_sku"
        cmd.Parameters.AddWithValue("@seller_sku", seller_sku)
        Dim ds As DataSet = _GetDataSet(cmd, "ds_productInfo")
        Dim num_rows As Integer = ds.Tables(0).Rows.Count

        If num_rows > 0 Then
            ' Item returns an Object that is converted to Integer on return; a NULL product_id
            ' (DBNull) cannot be converted and would raise an exception here.
            _ProductSearchBySellerSku = ds.Tables(0).Rows(0).Item("product_id")
        Else
            _ProductSearchBySellerSku = 0
        End If

    End Function

    ''' <summary>
    ''' Changes only cost_tax_inc and product_name and leaves the tax-exclusive, full-cost and
    ''' discount columns as they were. It returns "UPDATED" whenever no exception occurs, including
    ''' when no row has that product_id. Failures come back as "ERROR: " plus the exception message
    ''' instead of being thrown, so callers must check the returned string.
    ''' </summary>
    Public Function _PrductSimpleUpdate(ByVal product_id As Integer, ByVal cost_tax_inc As Decimal, ByVal product_name As String) As String
        Dim cmd As New MySqlCommand
        Try
            cmd.CommandText = "UPDATE product SET cost_tax_inc = @cost_tax_inc, product_name = @product_name WHERE product_id = @product_id"
            cmd.Parameters.AddWithValue("@cost_tax_inc", cost_tax_inc)
            cmd.Parameters.AddWithValue("@product_name", product_name)
            cmd.Parameters.AddWithValue("@product_id", product_id)
            _InsertUpdateData(cmd)
            Return "UPDATED"
        Catch ex As Exception
            Return "ERROR: " & ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Overwrites nearly every column of one product row with the supplied values. It returns True
    ''' when the write raises no exception and False on any exception, and the exception message is
    ''' not kept.
    ''' </summary>
    Public Function _ProductFullUpdate(ByVal product_name, ByVal product_type_id, ByVal model, ByVal partnumber, ByVal seller_sku, ByVal codebar,
                                    ByVal upc, ByVal active, ByVal category_id, ByVal supplier_id, ByVal cost_tax_inc, ByVal cost_tax_exc,
                                    ByVal default_price, ByVal v_weight, ByVal weight, ByVal height, ByVal lenght, ByVal width, ByVal user_id,
                                    ByVal product_id, ByVal full_cost_tax_inc, ByVal full_cost_tax_exc, ByVal discount, ByVal is_kit) As Boolean
        Dim cmd As New MySqlCommand

        ' Each @name in this statement needs a matching AddWithValue below. Named parameters bind
        ' by name, so the order of the calls does not matter. Adding a column means changing both
        ' the SQL and the parameter list. Here user_id comes from the argument, unlike in
        ' _addProduct.
        cmd.CommandText = "UPDATE `product` SET `supplier_id` = @supplier_id, `category_id` = @category_id, `product_type_id` = @product_type_id, `product_name` = @product_name, `seller_sku`= @seller_sku, `partnumber` = @partnumber, `cost_tax_inc` = @cost_tax_inc, `cost_tax_exc` = @cost_tax_exc, `default_price` = @default_price, `active` = @active, `codebar` = @codebar, `user_id` = @user_id,`weight` = @weight,`v_weight` = @v_weight, `height` = @height, `width` = @width, `length` = @length, `upc` = @upc, `discount` = @discount, `full_cost_tax_inc` = @full_cost_tax_inc, `full_cost_tax_exc` = @full_cost_tax_exc, is_kit = @is_kit  WHERE product_id = @product_id"
        cmd.Parameters.AddWithValue("@supplier_id", supplier_id)
        cmd.Parameters.AddWithValue("@category_id", category_id)
        cmd.Parameters.AddWithValue("@product_type_id", product_type_id)
        cmd.Parameters.AddWithValue("@product_name", product_name)
        cmd.Parameters.AddWithValue("@seller_sku", seller_sku)
        cmd.Parameters.AddWithValue("@partnumber", partnumber)
        cmd.Parameters.AddWithValue("@cost_tax_inc", cost_tax_inc)
        cmd.Parameters.AddWithValue("@cost_tax_exc", cost_tax_exc)
        cmd.Parameters.AddWithValue("@discount", discount)
        cmd.Parameters.AddWithValue("@full_cost_tax_inc", full_cost_tax_inc)
        cmd.Parameters.AddWithValue("@full_cost_tax_exc", full_cost_tax_exc)
        cmd.Parameters.AddWithValue("@default_price", default_price)
        cmd.Parameters.AddWithValue("@active", active)
        cmd.Parameters.AddWithValue("@codebar", codebar)
        cmd.Parameters.AddWithValue("@user_id", user_id)
        cmd.Parameters.AddWithValue("@weight", weight)
        cmd.Parameters.AddWithValue("@v_weight", v_weight)
        cmd.Parameters.AddWithValue("@height", height)
        cmd.Parameters.AddWithValue("@width", width)
        ' The argument spelled lenght supplies the @length placeholder that fills the length
        ' column.
        cmd.Parameters.AddWithValue("@length", lenght)
        cmd.Parameters.AddWithValue("@upc", upc)
        cmd.Parameters.AddWithValue("@is_kit", is_kit)
        cmd.Parameters.AddWithValue("@product_id", product_id)

        Try
            _InsertUpdateData(cmd)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function _addProduct(ByVal product_name, ByVal product_type_id, ByVal model, ByVal partnumber, ByVal seller_sku, ByVal codebar,
                                    ByVal upc, ByVal active, ByVal category_id, ByVal supplier_id, ByVal cost_tax_inc, ByVal cost_tax_exc,
                                    ByVal default_price, ByVal v_weight, ByVal weight, ByVal height, ByVal lenght, ByVal width, ByVal user_id,
                                    ByVal full_cost_tax_inc, ByVal full_cost_tax_exc, ByVal discount, ByVal is_kit) As Integer
        Dim cmd As New MySqlCommand

        ' The trailing SELECT LAST_INSERT_ID() makes this batch produce the id just generated on
        ' the same connection. That id is the value _execScalar reads back below.
        cmd.CommandText = "INSERT INTO `product`(
                            `supplier_id`, 
                            `category_id`, 
                            `product_type_id`, 
                            `product_name`, 
                            `seller_sku`, 
                            `reference`, 
                            `partnumber`, 
                            `cost_tax_inc`, 
                            `cost_tax_exc`, 
                            `discount`, 
                            `full_cost_tax_inc`, 
                            `full_cost_tax_exc`, 
                            `default_price`, 
                            `special_price`, 
                            `active`, 
                            `date_add`, 
                            `codebar`, 
                            `user_id`, 
                            `weight`, 
                            `v_weight`, 
                            `height`, 
                            `width`, 
                            `length`, 
                            `upc`,
                            `is_kit`
                            ) 
                            VALUES (
                            @supplier_id,
                            @category_id,
                            @product_type_id,
                            @product_name,
                            @seller_sku,
                            @seller_sku,
                            @seller_sku,
                            @cost_tax_inc,
                            @cost_tax_exc,
                            @discount,
                            @full_cost_tax_inc,
                            @full_cost_tax_exc,
                            @default_price,
                            @default_price,
                            @active,
                            NOW(),
                            @codebar,
                            @user_id,
                            @weight,
                            @v_weight,
                            @height,
                            @width,
                            @length,
                            @upc,
                            @is_kit
                            ); SELECT LAST_INSERT_ID()"

        cmd.Parameters.AddWithValue("@supplier_id", supplier_id)
        cmd.Parameters.AddWithValue("@category_id", category_id)
        cmd.Parameters.AddWithValue("@product_type_id", product_type_id)
        cmd.Parameters.AddWithValue("@product_name", product_name)
        cmd.Parameters.AddWithValue("@seller_sku", seller_sku)
        cmd.Parameters.AddWithValue("@cost_tax_inc", cost_tax_inc)
        cmd.Parameters.AddWithValue("@cost_tax_exc", cost_tax_exc)
        cmd.Parameters.AddWithValue("@discount", discount)
        cmd.Parameters.AddWithValue("@full_cost_tax_inc", full_cost_tax_inc)
        cmd.Parameters.AddWithValue("@full_cost_tax_exc", full_cost_tax_exc)
        cmd.Parameters.AddWithValue("@default_price", default_price)
        cmd.Parameters.AddWithValue("@active", active)
        cmd.Parameters.AddWithValue("@codebar", codebar)
        ' The recorded user is the text of the main form's UserID label, not the user_id argument,
        ' so that form must be loaded and its label filled.
        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
        cmd.Parameters.AddWithValue("@weight", weight)
        cmd.Parameters.AddWithValue("@v_weight", v_weight)
        cmd.Parameters.AddWithValue("@height", height)
        cmd.Parameters.AddWithValue("@width", width)
        cmd.Parameters.AddWithValue("@length", lenght)
        cmd.Parameters.AddWithValue("@upc", upc)

        cmd.Parameters.AddWithValue("@is_kit", is_kit)
        Dim prod_id As Integer
        ' The scalar result is converted to Integer on assignment, so the new id is returned as an
        ' Integer.
        prod_id = _execScalar(cmd)
        Return prod_id

    End Function

    ''' <summary>
    ''' Writes the five cost and discount columns together as given. No tax-inclusive or
    ''' tax-exclusive value is derived here, so the caller must supply figures that agree with each
    ''' other. Exceptions from the write reach the caller.
    ''' </summary>
    Public Sub _updProductCost(ByVal product_id, ByVal cost_tax_inc, ByVal cost_tax_exc,
                               ByVal full_cost_tax_inc, ByVal full_cost_tax_exc, ByVal discount)
        Dim cmd As New MySqlCommand

        cmd.CommandText = "UPDATE product SET cost_tax_inc = @cost_tax_inc, cost_tax_exc = @cost_tax_exc, full_cost_tax_inc = @full_cost_tax_inc, full_cost_tax_exc = @full_cost_tax_exc, discount = @discount WHERE product_id = @product_id"
        cmd.Parameters.AddWithValue("@cost_tax_inc", cost_tax_inc)
        cmd.Parameters.AddWithValue("@cost_tax_exc", cost_tax_exc)
        cmd.Parameters.AddWithValue("@full_cost_tax_inc", full_cost_tax_inc)
        cmd.Parameters.AddWithValue("@full_cost_tax_exc", full_cost_tax_exc)
        cmd.Parameters.AddWithValue("@discount", discount)
        cmd.Parameters.AddWithValue("@product_id", product_id)
        _InsertUpdateData(cmd)

    End Sub

    ''' <summary>
    ''' Updates weight, height, width and length only; v_weight and every other column are left
    ''' unchanged.
    ''' </summary>
    Public Sub _updProductDimension(ByVal weight, ByVal height, ByVal lenght, ByVal width, ByVal product_id)
        Dim cmd As New MySqlCommand

        ' Each concatenated fragment ends in a space so that column assignments and WHERE do not
        ' run together into invalid SQL.
        cmd.CommandText = "UPDATE `product` SET `weight` = @weight, " &
                          "`height` = @height, " &
                          "`width` = @width, " &
                          "`length` = @length " &
                          " WHERE product_id = @product_id"
        cmd.Parameters.AddWithValue("@weight", weight)
        cmd.Parameters.AddWithValue("@height", height)
        cmd.Parameters.AddWithValue("@width", width)
        cmd.Parameters.AddWithValue("@length", lenght)
        cmd.Parameters.AddWithValue("@product_id", product_id)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Adds one product_kit row making kit_product_id a component of product_id, with the given
    ''' quantity. date_created is set by NOW() and the user comes from the main form's label.
    ''' </summary>
    Public Sub _addKitProduct(ByVal product_id, ByVal kit_product_id, ByVal quantity)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "INSERT INTO `product_kit` (`product_id`, `kit_product_id`, `quantity`, `date_created`, `user_id`) " &
                          "VALUES ( @product_id, @kit_product_id, @quantity, NOW(), @user_id);"
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@kit_product_id", kit_product_id)
        cmd.Parameters.AddWithValue("@quantity", quantity)
        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' The WHERE clause requires kit_id, product_id and kit_product_id to all match. If the kit_id
    ''' belongs to a different pair, nothing is updated and no error is raised.
    ''' </summary>
    Public Sub _updKitProduct(ByVal kit_id, ByVal product_id, ByVal kit_product_id, ByVal quantity)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "UPDATE `product_kit` SET quantity = @quantity WHERE kit_id = @kit_id AND product_id = @product_id AND kit_product_id = @kit_product_id"
        cmd.Parameters.AddWithValue("@quantity", quantity)
        cmd.Parameters.AddWithValue("@kit_id", kit_id)
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@kit_product_id", kit_product_id)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Deletes by the product/component pair rather than by kit_id, so every row linking that pair
    ''' is removed, duplicates included.
    ''' </summary>
    Public Sub _delKitProduct(ByVal product_id, ByVal kit_product_id)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "DELETE FROM `product_kit` WHERE product_id = @product_id AND kit_product_id = @kit_product_id"
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@kit_product_id", kit_product_id)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Reports whether at least one product_kit row links this product and component.
    ''' </summary>
    Public Function _existKit(ByVal product_id, ByVal kit_product_id) As Boolean
        Dim cmd As New MySqlCommand
        Dim kit As Integer
        cmd.CommandText = "SELECT count(kit_id) FROM `product_kit` WHERE product_id = @product_id AND kit_product_id = @kit_product_id"
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@kit_product_id", kit_product_id)
        kit = _execScalar(cmd)
        ' The count is any number of matching rows. For example, two duplicate links give 2, which
        ' falls through to True; only 0 gives False.
        If kit <= 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Existence is judged against the mu_v_productinfo view, not the product table, so a product
    ''' row that the view does not return counts as absent.
    ''' </summary>
    Public Function _ProductExtist(ByVal product_id) As Boolean
        Dim cmd As New MySqlCommand
        Dim prd As Integer

        cmd.CommandText = "SELECT count(*) FROM mu_v_productinfo WHERE product_id = @product_id"
        cmd.Parameters.AddWithValue("@product_id", product_id)

        prd = _execScalar(cmd)
        If prd <= 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Appends one audit row holding the raw request and response strings for a product on a given
    ''' channel, stamped with NOW(). Unlike the other routines, it types its arguments and takes
    ''' user_id as an argument rather than reading the form label. Exceptions from the insert reach
    ''' the caller.
    ''' </summary>
    Public Sub _ProductChangeLog(ByVal product_id As Integer, ByVal request_str As String, ByVal response_str As String, ByVal channel_id As Integer, ByVal user_id As Integer)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "INSERT INTO `product_change_log` (`product_id`, `request_str`, `response_str` , `channel_id`, `user_id`, `date_created`) VALUES (@product_id, @request_str,  @response_str, @channel_id, @user_id, NOW());"
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@request_str", request_str)
        cmd.Parameters.AddWithValue("@response_str", response_str)
        cmd.Parameters.AddWithValue("@channel_id", channel_id)
        cmd.Parameters.AddWithValue("@user_id", user_id)
        _InsertUpdateData(cmd)
    End Sub

End Module
