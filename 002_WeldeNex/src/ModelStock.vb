' Keeps per-location stock, product totals and the stock-move log in step with each other in
' MySQL, and assigns sale-order stock to customers. Stock changes come in through
' _ProductStockAdjust or _ProductStockUpdate, which branch on a numeric move type. Each writes
' product_location rows and then records the change through _AddStockMove. _AddStockMove stamps
' every log row with a balance read after the location write, so callers must write the location
' first and log second. _AutomaticAssigment reads sale-order details, resolves source and customer
' locations and cost figures, and feeds each line into _ProductStockUpdate as a move of type 3.
' All SQL runs through _GetDataSet, _InsertUpdateData and _execScalar, each on its own command
' object.
Imports MySql.Data.MySqlClient

Module ModelStock

    ''' <summary>
    ''' Sets the destination location's quantity for a product, refreshes product.qty_onhand and
    ''' logs the net change. It returns False after showing a message box if either phase throws,
    ''' and True otherwise. qty_onhand is a target count for moves 1 to 4, and an amount to add for
    ''' move 5 when a row already exists.
    ''' </summary>
    Function _ProductStockAdjust(product_id, source_location_id, destination_location_id, move_type_id, qty_onhand, source, comments) As Boolean

        Dim command As New MySqlCommand
        Dim command1 As New MySqlCommand
        Dim command2 As New MySqlCommand
        Dim command3 As New MySqlCommand
        Dim dto As DataSet

        ' Step 0: Check if this product_id/location_id pair already exists In product_location
        command.CommandText = "SELECT * FROM product_location WHERE product_id = @product_id AND location_id = @location_id"

        command.Parameters.AddWithValue("@product_id", product_id)
        command.Parameters.AddWithValue("@location_id", destination_location_id)
        ' This lookup runs before the first Try, so an exception from it reaches the caller rather
        ' than the message box.
        dto = _GetDataSet(command, "ds1")

        ' Zero rows means the product has never been stocked at the destination, and selects the
        ' INSERT path below.
        Dim item_exist = dto.Tables(0).Rows.Count

        Dim quantity_location, adjusted_qty As Integer


        Dim _string As String
        Try
            ' New-row path: the location starts at qty_onhand, and the prior quantity counts as 0.
            ' Only this path prepares a change to product.inventory_qty.
            If item_exist <= 0 Then

                quantity_location = 0

                command1.CommandText = "INSERT INTO `product_location` (`location_id`, `product_id`, `quantity`, `date_creation`) VALUES (@location_id, @product_id, @quantity, NOW());"

                command1.Parameters.AddWithValue("@location_id", destination_location_id)
                command1.Parameters.AddWithValue("@product_id", product_id)
                command1.Parameters.AddWithValue("@quantity", qty_onhand)

                ' Moves 1 and 2 add to inventory_qty and move 3 subtracts. Moves 4 and 5 add only
                ' when the destination id is 1; otherwise command3 gets no SQL and is skipped.
                ' Example: move 3 with qty_onhand 4 lowers inventory_qty by 4, while move 4 to
                ' location 2 leaves it unchanged.
                If move_type_id = 1 Then
                    command3.CommandText = "UPDATE product SET inventory_qty = (inventory_qty + @quantity) WHERE product_id = @product_id"
                    command3.Parameters.AddWithValue("@quantity", qty_onhand)
                    command3.Parameters.AddWithValue("@product_id", product_id)
                ElseIf move_type_id = 2 Then
                    command3.CommandText = "UPDATE product SET inventory_qty = (inventory_qty + @quantity) WHERE product_id = @product_id"
                    command3.Parameters.AddWithValue("@quantity", qty_onhand)
                    command3.Parameters.AddWithValue("@product_id", product_id)
                ElseIf move_type_id = 3 Then
                    command3.CommandText = "UPDATE product SET inventory_qty = (inventory_qty - @quantity) WHERE product_id = @product_id"
                    command3.Parameters.AddWithValue("@quantity", qty_onhand)
                    command3.Parameters.AddWithValue("@product_id", product_id)

                ElseIf move_type_id = 4 Then
                    If destination_location_id = 1 Then
                        command3.CommandText = "UPDATE product SET inventory_qty = (inventory_qty + @quantity) WHERE product_id = @product_id"
                        command3.Parameters.AddWithValue("@quantity", qty_onhand)
                        command3.Parameters.AddWithValue("@product_id", product_id)
                    End If
                ElseIf move_type_id = 5 Then
                    If destination_location_id = 1 Then
                        command3.CommandText = "UPDATE product SET inventory_qty = (inventory_qty + @quantity) WHERE product_id = @product_id"
                        command3.Parameters.AddWithValue("@quantity", qty_onhand)
                        command3.Parameters.AddWithValue("@product_id", product_id)
                    End If
                End If
            Else
                ' The previous count is kept so the second phase can log the difference rather
                ' than the new total.
                quantity_location = dto.Tables(0).Rows(0).Item("quantity")

                ' For an existing row, moves 1 to 4 overwrite the count with qty_onhand, and move
                ' 5 adds to it. No inventory_qty statement is prepared on this path.
                If move_type_id = 1 Then
                    command1.CommandText = "UPDATE `product_location` SET `quantity` = @quantity, `date_updated` = NOW() WHERE location_id = @location_id AND product_id = @product_id;"
                ElseIf move_type_id = 2 Then
                    command1.CommandText = "UPDATE `product_location` SET `quantity` = @quantity, `date_updated` = NOW() WHERE location_id = @location_id AND product_id = @product_id;"
                ElseIf move_type_id = 3 Then
                    command1.CommandText = "UPDATE `product_location` SET `quantity` = @quantity, `date_updated` = NOW() WHERE location_id = @location_id AND product_id = @product_id;"

                ElseIf move_type_id = 4 Then
                    command1.CommandText = "UPDATE `product_location` SET `quantity` = @quantity, `date_updated` = NOW() WHERE location_id = @location_id AND product_id = @product_id;"
                ElseIf move_type_id = 5 Then
                    command1.CommandText = "UPDATE `product_location` SET `quantity` = (quantity + @quantity), `date_updated` = NOW() WHERE location_id = @location_id AND product_id = @product_id;"
                End If
                command1.Parameters.AddWithValue("@location_id", destination_location_id)
                command1.Parameters.AddWithValue("@product_id", product_id)
                command1.Parameters.AddWithValue("@quantity", qty_onhand)
            End If

            ' The location write runs before the optional inventory_qty change, and both finish
            ' before the totals are recalculated in the next Try block.
            _string = _InsertUpdateData(command1)
            ' command3 has SQL only when the new-row path picked a branch above, so this skips the
            ' call otherwise.
            If command3.CommandText <> "" Then _string = _InsertUpdateData(command3)
        Catch ex As Exception

            ' A failure here returns before qty_onhand is recalculated and before anything is
            ' logged.
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Critical, "Error")
            Return False
        End Try

        Try
            ' The logged change is the new count minus the previous count at the destination.
            ' Example: a row holding 7 set to 10 logs +3. With no prior row, quantity_location is
            ' 0 and the whole 10 is logged. Move 5 adds, so it logs the quantity added.
            adjusted_qty = qty_onhand - quantity_location
            If move_type_id = 5 Then adjusted_qty = qty_onhand
            ' Rebuilds qty_onhand from scratch by summing the view's quantities for
            ' location_type_id 1, rather than adding the delta. The same statement appears in
            ' _ProductStockRecalcByID. If the view has no matching rows, SQL SUM yields NULL, and
            ' that is what gets stored.
            command2.CommandText = "UPDATE `product` SET `qty_onhand` = (SELECT SUM(`quantity`) as quantity FROM `mu_v_product_to_location` WHERE `product_id` = @product_id AND location_type_id = 1) WHERE `product_id` = @product_id;"

            command2.Parameters.AddWithValue("@product_id", product_id)

            _string = _InsertUpdateData(command2)

            ' The move is logged after the recalculation, with status 2 and the current user id
            ' taken from the MDI parent's label. _AddStockMove reads its balance at that moment,
            ' so the balance includes this change.
            _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, source_location_id, destination_location_id, 2,
                          move_type_id,
                          source, adjusted_qty, comments)

            Return True
        Catch ex As Exception

            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Recomputes one product's qty_onhand as the sum of its location_type_id 1 quantities in the
    ''' view. It uses the same statement as _ProductStockAdjust, but writes no log row and returns
    ''' nothing.
    ''' </summary>
    Sub _ProductStockRecalcByID(product_id)

        Dim command As New MySqlCommand
        Dim command2 As New MySqlCommand
        Dim _string As String = ""

        command.CommandText = "UPDATE `product` SET `qty_onhand` = (SELECT SUM(`quantity`) as quantity FROM `mu_v_product_to_location` WHERE `product_id` = @product_id AND location_type_id = 1) WHERE `product_id` = @product_id;"

        command.Parameters.AddWithValue("@product_id", product_id)

        ' The returned text is only collected in a local variable and is gone when the sub ends.
        _string += " " & _InsertUpdateData(command)

    End Sub

    ''' <summary>
    ''' Applies a stock movement of type 1 to 8 to product_location and writes one or two stock_move
    ''' rows. Types 1, 4 and 5 act on the destination. Types 3 and 8 act on the source. Types 2, 6
    ''' and 7 move quantity from source to destination. The product table is not touched. Any
    ''' exception is swallowed and turned into False, with no message. The c, pedimento, cpp, dof
    ''' and tasa_interco values are only passed on to the log or to a new location row.
    ''' </summary>
    Function _ProductStockUpdate(product_id As Object, quantity As Object, move_type As Object, source_id As Object,
                                 comments As Object, source_location_id As Object, destination_location_id As Object,
                                 Optional c1 As Object = "0.00", Optional c2 As Object = "0.00", Optional c3 As Object = "0.00", Optional c4 As Object = "0.00", Optional c5 As Object = "0.00", Optional c6 As Object = "0.00",
                                 Optional pedimento_org As Object = "0", Optional pedimento_g1 As Object = "0", Optional cpp1 As Object = "0.00", Optional cpp2 As Object = "0.00",
                                 Optional cpp3 As Object = "0.00", Optional cpp4 As Object = "0.00", Optional dof As Object = "0.00", Optional tc1 As Object = "0.00",
                             Optional tasa_interco As Object = "0.00") As Boolean
        Dim command As New MySqlCommand
        Dim command1 As New MySqlCommand
        Dim command2 As New MySqlCommand
        Dim command3 As New MySqlCommand
        Dim adjusted_qty As Integer
        Dim source_type As Integer
        ' source_type is passed as the status_id of each log row, and some branches pass the
        ' literal 2 instead, which is the same value.
        source_type = 2

        Try
            ' Move 1 adds quantity at the destination, creating the row if needed.
            If move_type = 1 Then
                Dim dto As DataSet
                ' Step 0: Check if this product_id/location_id pair already exists In product_location
                command.CommandText = "SELECT * FROM product_location WHERE product_id = @product_id AND location_id = @location_id"

                command.Parameters.AddWithValue("@product_id", product_id)
                command.Parameters.AddWithValue("@location_id", destination_location_id)
                dto = _GetDataSet(command, "ds1")

                Dim item_exist = dto.Tables(0).Rows.Count
                ' The c1 to c6 values are stored on the location row only when it is first
                ' created. An existing row just has quantity added to it.
                If item_exist <= 0 Then
                    command2.CommandText = "INSERT INTO `product_location` (`location_id`, `product_id`, `quantity`, `c1`, `c2`, `c3`, `c4`, `c5`, `c6`, `date_creation`) VALUES " &
                    "(@location_id, @product_id, @quantity, @c1, @c2, @c3, @c4, @c5, @c6, NOW());"

                    command2.Parameters.AddWithValue("@location_id", destination_location_id)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@quantity", quantity)
                    command2.Parameters.AddWithValue("@c1", c1)
                    command2.Parameters.AddWithValue("@c2", c2)
                    command2.Parameters.AddWithValue("@c3", c3)
                    command2.Parameters.AddWithValue("@c4", c4)
                    command2.Parameters.AddWithValue("@c5", c5)
                    command2.Parameters.AddWithValue("@c6", c6)
                Else
                    command2.CommandText = "UPDATE `product_location` SET `quantity` = (quantity + @quantity), `date_updated` = NOW() WHERE location_id = @location_id AND product_id = @product_id;"

                    command2.Parameters.AddWithValue("@location_id", destination_location_id)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@quantity", quantity)
                End If

                _InsertUpdateData(command2)
                ' The log gets the positive quantity, plus c1 to c6, the pedimento values and
                ' tasa_interco. The cpp, dof and tc1 fields keep their "0.00" defaults.
                adjusted_qty = quantity

                'add to stock move
                _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, source_location_id, destination_location_id, source_type, move_type, source_id, adjusted_qty, comments, c1, c2, c3, c4, c5, c6, pedimento_org, pedimento_g1, tasa_interco:=tasa_interco)

            ElseIf move_type = 2 Then
                ' Move 2 is a transfer with two writes and two log rows: subtract at the source,
                ' then add at the destination.
                Dim dto As DataSet
                ' One - Substract to location
                command2.CommandText = "UPDATE product_location SET quantity = (quantity - @quantity) WHERE product_id = @product_id AND location_id = @location_id"
                ' The source row is not checked first. If it does not exist, the UPDATE changes
                ' nothing, but the negative log row is still written.
                command2.Parameters.AddWithValue("@quantity", quantity)
                command2.Parameters.AddWithValue("@product_id", product_id)
                command2.Parameters.AddWithValue("@location_id", source_location_id)

                _InsertUpdateData(command2)
                ' command2 is reused for the destination write. Without clearing, AddWithValue
                ' would add a second set of parameters with the same names.
                command2.Parameters.Clear()

                ' Example: quantity 5 logs -5 against the source here, and later +5 against the
                ' destination.
                adjusted_qty = quantity * -1
                ' add to stock move
                _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, source_location_id, destination_location_id, 2, move_type, source_id, adjusted_qty, comments)

                ' Second - Add
                ' Step 0: Check if this product_id/location_id pair already exists In product_location
                command.CommandText = "SELECT * FROM product_location WHERE product_id = @product_id AND location_id = @location_id"

                ' The SELECT uses its own command object, so its parameters do not clash with
                ' command2's.
                command.Parameters.AddWithValue("@product_id", product_id)
                command.Parameters.AddWithValue("@location_id", destination_location_id)
                dto = _GetDataSet(command, "ds1")

                Dim item_exist = dto.Tables(0).Rows.Count
                If item_exist <= 0 Then
                    command2.CommandText = "INSERT INTO `product_location` (`location_id`, `product_id`, `quantity`, `date_creation`) VALUES (@location_id, @product_id, @quantity, NOW());"

                    command2.Parameters.AddWithValue("@location_id", destination_location_id)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@quantity", quantity)
                Else
                    command2.CommandText = "UPDATE product_location SET quantity = (quantity + @quantity) WHERE product_id = @product_id AND location_id = @location_id"
                    command2.Parameters.AddWithValue("@quantity", quantity)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@location_id", destination_location_id)
                End If

                _InsertUpdateData(command2)
                ' The second log row passes destination and source in swapped order, so each log
                ' row names the location whose count changed first.
                adjusted_qty = quantity
                'add to stock move
                _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, destination_location_id, source_location_id, 2, move_type, source_id, adjusted_qty, comments)

            ElseIf move_type = 3 Then
                ' Move 3 takes quantity out of the source location and logs it with the cost
                ' fields. This is the path _AutomaticAssigment uses.
                Dim dto As DataSet
                ' Step 0: Check if this product_id/source_location_id pair already exists In product_location
                command.CommandText = "SELECT * FROM product_location WHERE product_id = @product_id AND location_id = @location_id"

                command.Parameters.AddWithValue("@product_id", product_id)
                command.Parameters.AddWithValue("@location_id", source_location_id)
                dto = _GetDataSet(command, "ds1")

                Dim item_exist = dto.Tables(0).Rows.Count
                ' With no source row, a row is created at 0 and no subtraction happens, so the
                ' count never goes below 0 on first use. The log below still records the full
                ' negative quantity.
                If item_exist <= 0 Then
                    command2.CommandText = "INSERT INTO `product_location` (`location_id`, `product_id`, `quantity`, `date_creation`) VALUES (@location_id, @product_id, @quantity, NOW());"

                    command2.Parameters.AddWithValue("@location_id", source_location_id)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@quantity", 0)
                Else
                    'Descuenta
                    ' One - Substract to location
                    command2.CommandText = "UPDATE product_location SET quantity = (quantity - @quantity) WHERE product_id = @product_id AND location_id = @location_id;"
                    command2.Parameters.AddWithValue("@quantity", quantity)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@location_id", source_location_id)
                End If

                _InsertUpdateData(command2)

                ' This is the only call that passes the cpp values and dof into the log. c5 and c6
                ' are forced to 0, and tc1 to "0.00".
                adjusted_qty = quantity * -1
                ' add to stock move
                _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, source_location_id, destination_location_id, source_type, move_type, source_id, adjusted_qty, comments, c1, c2, c3, c4, 0.00, 0.00, pedimento_org, pedimento_g1, cpp1, cpp2, cpp3, cpp4, dof, "0.00", tasa_interco)

            ElseIf move_type = 4 Then
                ' Move 4 overwrites the destination count with quantity and logs the difference
                ' from the previous count.
                Dim dto As DataSet
                ' Step 0: Check if this product_id/location_id pair already exists In product_location
                command.CommandText = "SELECT * FROM product_location WHERE product_id = @product_id AND location_id = @location_id"

                command.Parameters.AddWithValue("@product_id", product_id)
                command.Parameters.AddWithValue("@location_id", destination_location_id)
                dto = _GetDataSet(command, "ds1")

                Dim item_exist = dto.Tables(0).Rows.Count
                Dim quantity_location As Integer = 0
                If item_exist <= 0 Then
                    command2.CommandText = "INSERT INTO `product_location` (`location_id`, `product_id`, `quantity`, `date_creation`) VALUES (@location_id, @product_id, @quantity, NOW());"

                    command2.Parameters.AddWithValue("@location_id", destination_location_id)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@quantity", quantity)

                Else
                    ' The previous count stays 0 when the row is new, so the whole quantity is
                    ' logged.
                    quantity_location = dto.Tables(0).Rows(0).Item("quantity")
                    command2.CommandText = "UPDATE `product_location` SET `quantity` = @quantity, `date_updated` = NOW() WHERE location_id = @location_id AND product_id = @product_id;"

                    command2.Parameters.AddWithValue("@location_id", destination_location_id)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@quantity", quantity)
                End If

                _InsertUpdateData(command2)
                ' Example: a row holding 12 set to 5 logs -7, and a new row set to 5 logs +5.
                adjusted_qty = quantity - quantity_location
                _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, source_location_id, destination_location_id, 2, move_type, source_id, adjusted_qty, comments)


            ElseIf move_type = 5 Then
                ' Move 5 adds quantity at the destination, like move 1, but stores no c values on
                ' a new row and logs only c1.
                Dim dto As DataSet
                ' Step 0: Check if this product_id/location_id pair already exists In product_location
                command.CommandText = "SELECT * FROM product_location WHERE product_id = @product_id AND location_id = @location_id"

                command.Parameters.AddWithValue("@product_id", product_id)
                command.Parameters.AddWithValue("@location_id", destination_location_id)
                dto = _GetDataSet(command, "ds1")

                Dim item_exist = dto.Tables(0).Rows.Count
                If item_exist <= 0 Then
                    command2.CommandText = "INSERT INTO `product_location` (`location_id`, `product_id`, `quantity`, `date_creation`) VALUES (@location_id, @product_id, @quantity, NOW());"

                    command2.Parameters.AddWithValue("@location_id", destination_location_id)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@quantity", quantity)
                Else
                    command2.CommandText = "UPDATE `product_location` SET `quantity` = (quantity + @quantity), `date_updated` = NOW() WHERE location_id = @location_id AND product_id = @product_id;"

                    command2.Parameters.AddWithValue("@location_id", destination_location_id)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@quantity", quantity)
                End If

                _InsertUpdateData(command2)
                ' The log gets the positive amount added, not the resulting total.
                adjusted_qty = quantity
                _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, source_location_id, destination_location_id, 2, move_type, source_id, adjusted_qty, comments, c1)

            ElseIf move_type = 6 Then
                ' One - Substract to location
                command2.CommandText = "UPDATE product_location SET quantity = (quantity - @quantity) WHERE product_id = @product_id AND location_id = @location_id"
                ' Move 6 is the same two-sided transfer as move 2. Only the second log row carries
                ' c1.
                command2.Parameters.AddWithValue("@quantity", quantity)
                command2.Parameters.AddWithValue("@product_id", product_id)
                command2.Parameters.AddWithValue("@location_id", source_location_id)

                _InsertUpdateData(command2)
                ' Cleared for the same reason as in move 2: the destination write reuses command2.
                command2.Parameters.Clear()

                adjusted_qty = quantity * -1
                ' add to stock move
                _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, source_location_id, destination_location_id, source_type, move_type, source_id, adjusted_qty, comments)

                ' Second - Add
                ' Step 0: Check if this product_id/location_id pair already exists In product_location
                Dim dto As DataSet
                command.CommandText = "SELECT * FROM product_location WHERE product_id = @product_id AND location_id = @location_id"

                command.Parameters.AddWithValue("@product_id", product_id)
                command.Parameters.AddWithValue("@location_id", destination_location_id)
                dto = _GetDataSet(command, "ds1")

                Dim item_exist = dto.Tables(0).Rows.Count
                If item_exist <= 0 Then
                    command2.CommandText = "INSERT INTO `product_location` (`location_id`, `product_id`, `quantity`, `date_creation`) VALUES (@location_id, @product_id, @quantity, NOW());"

                    command2.Parameters.AddWithValue("@location_id", destination_location_id)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@quantity", quantity)
                Else
                    command2.CommandText = "UPDATE product_location SET quantity = (quantity + @quantity) WHERE product_id = @product_id AND location_id = @location_id"
                    command2.Parameters.AddWithValue("@quantity", quantity)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@location_id", destination_location_id)

                End If

                _InsertUpdateData(command2)
                ' The locations are swapped again so this log row names the destination first.
                adjusted_qty = quantity
                'add to stock move
                _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, destination_location_id, source_location_id, source_type, move_type, source_id, adjusted_qty, comments, c1)

            ElseIf move_type = 7 Then
                ' One - Substract to location
                command2.CommandText = "UPDATE product_location SET quantity = (quantity - @quantity) WHERE product_id = @product_id AND location_id = @location_id"
                ' Move 7 is the same transfer as move 6, except that both log rows carry c1.
                command2.Parameters.AddWithValue("@quantity", quantity)
                command2.Parameters.AddWithValue("@product_id", product_id)
                command2.Parameters.AddWithValue("@location_id", source_location_id)

                _InsertUpdateData(command2)
                command2.Parameters.Clear()

                adjusted_qty = quantity * -1
                ' add to stock move
                _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, source_location_id, destination_location_id, source_type, move_type, source_id, adjusted_qty, comments, c1)

                ' Second - Add
                ' Step 0: Check if this product_id/location_id pair already exists In product_location
                Dim dto As DataSet
                command.CommandText = "SELECT * FROM product_location WHERE product_id = @product_id AND location_id = @location_id"

                command.Parameters.AddWithValue("@product_id", product_id)
                command.Parameters.AddWithValue("@location_id", destination_location_id)
                dto = _GetDataSet(command, "ds1")

                Dim item_exist = dto.Tables(0).Rows.Count
                If item_exist <= 0 Then
                    command2.CommandText = "INSERT INTO `product_location` (`location_id`, `product_id`, `quantity`, `date_creation`) VALUES (@location_id, @product_id, @quantity, NOW());"

                    command2.Parameters.AddWithValue("@location_id", destination_location_id)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@quantity", quantity)
                Else
                    command2.CommandText = "UPDATE product_location SET quantity = (quantity + @quantity) WHERE product_id = @product_id AND location_id = @location_id"
                    command2.Parameters.AddWithValue("@quantity", quantity)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@location_id", destination_location_id)

                End If

                _InsertUpdateData(command2)
                adjusted_qty = quantity
                'add to stock move
                _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, destination_location_id, source_location_id, 2, move_type, source_id, adjusted_qty, comments, c1)

            ElseIf move_type = 8 Then
                ' Move 8 repeats move 3's source deduction and zero-row creation, but logs only c1
                ' and not the cost fields.
                Dim dto As DataSet
                ' Step 0: Check if this product_id/source_location_id pair already exists In product_location
                command.CommandText = "SELECT * FROM product_location WHERE product_id = @product_id AND location_id = @location_id"

                command.Parameters.AddWithValue("@product_id", product_id)
                command.Parameters.AddWithValue("@location_id", source_location_id)
                dto = _GetDataSet(command, "ds1")

                Dim item_exist = dto.Tables(0).Rows.Count
                If item_exist <= 0 Then
                    command2.CommandText = "INSERT INTO `product_location` (`location_id`, `product_id`, `quantity`, `date_creation`) VALUES (@location_id, @product_id, @quantity, NOW());"

                    command2.Parameters.AddWithValue("@location_id", source_location_id)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@quantity", 0)
                Else
                    'Descuenta
                    ' One - Substract to location
                    command2.CommandText = "UPDATE product_location SET quantity = (quantity - @quantity) WHERE product_id = @product_id AND location_id = @location_id;"
                    command2.Parameters.AddWithValue("@quantity", quantity)
                    command2.Parameters.AddWithValue("@product_id", product_id)
                    command2.Parameters.AddWithValue("@location_id", source_location_id)
                End If

                _InsertUpdateData(command2)

                adjusted_qty = quantity * -1
                ' add to stock move
                _AddStockMove(MDIParent1.UserID_lbl.Text, product_id, source_location_id, destination_location_id, source_type, move_type, source_id, adjusted_qty, comments, c1)
            End If
            ' True is returned whenever nothing threw, including when move_type matches none of
            ' the branches and nothing is written.
            Return True
        Catch ex As Exception
            ' The exception is dropped without a message, so a False result is the caller's only
            ' sign of failure. Writes made before the failing step are not undone here.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Appends one row to stock_move and returns True, or shows a message box and returns False if
    ''' the insert throws. Every optional cost or pedimento value left out is stored as its string
    ''' default. The balance column is not taken from the caller but read from the database at call
    ''' time.
    ''' </summary>
    Function _AddStockMove(user_id As Object, product_id As Object, source_location_id As Object, destination_location_id As Object, status_id As Object, move_type_id As Object, source As Object, quantity As Object, comments As Object, Optional c1 As Object = "0.00", Optional c2 As Object = "0.00", Optional c3 As Object = "0.00", Optional c4 As Object = "0.00", Optional c5 As Object = "0.00", Optional c6 As Object = "0.00", Optional pedimento_org As Object = "0", Optional pedimento_g1 As Object = "0", Optional cpp1 As Object = "0.00", Optional cpp2 As Object = "0.00", Optional cpp3 As Object = "0.00", Optional cpp4 As Object = "0.00", Optional dof As Object = "0.00", Optional tc1 As Object = "0.00", Optional tasa_interco As Object = "0.00") As Boolean
        Dim command As New MySqlCommand
        Dim command1 As New MySqlCommand

        ' The balance is a product-wide total over the view, not the count at either location. It
        ' covers warehouse_type_id 1, location types 1 and 6, and warehouses 1 and 3.
        command1.CommandText = "SELECT	" &
                                        "sum( `pi_x6`.`quantity` ) " &
                                    "FROM	" &
                                        "`mu_v_product_to_location` `pi_x6` " &
                                    "WHERE `pi_x6`.`warehouse_type_id` = 1 " &
                                        "AND `pi_x6`.`location_type_id` IN ( 1, 6 ) " &
                                        "AND `pi_x6`.`warehouse_id` IN ( 1, 3 ) " &
                                        "AND `pi_x6`.`product_id` = @product_id"
        command1.Parameters.AddWithValue("@product_id", product_id)

        ' The scalar query runs before the Try, so its exceptions reach the caller rather than the
        ' message box. Because callers write product_location first, the value already reflects
        ' the move being logged.
        Dim _scl_onhand = _execScalar(command1)

        Try
            command.CommandText = "INSERT INTO `stock_move` (`user_id`, `product_id`, `source_location_id`, `destination_location_id`, `status_id`, `move_type_id`, `source`, `quantity`, `balance`, `c1`, `c2`, `c3`, `c4`, `c5`, `c6`, `tasa_interco`, `cpp1`, `cpp2`, `cpp3`, `cpp4`, `pedimento_org`, `pedimento_g1`, `comments`, `dof`, `tc1`, `date_created`) VALUES " &
                "(@user_id, @product_id, @source_location_id, @destination_location_id, @status_id, @move_type_id, @source, @quantity, @balance, " &
                "@c1, @c2, @c3, @c4, @c5, @c6, @tasa_interco, @cpp1, @cpp2, @cpp3, @cpp4, @pedimento_org, @pedimento_g1, @comments, @dof, @tc1, NOW() );"
            command.Parameters.AddWithValue("@user_id", user_id)
            command.Parameters.AddWithValue("@product_id", product_id)
            command.Parameters.AddWithValue("@source_location_id", source_location_id)
            command.Parameters.AddWithValue("@destination_location_id", destination_location_id)
            command.Parameters.AddWithValue("@status_id", status_id)
            command.Parameters.AddWithValue("@move_type_id", move_type_id)
            command.Parameters.AddWithValue("@source", source)
            command.Parameters.AddWithValue("@quantity", quantity)
            ' When no view rows match, the SUM is NULL and the balance is stored as NULL.
            command.Parameters.AddWithValue("@balance", _scl_onhand)
            command.Parameters.AddWithValue("@c1", c1)
            command.Parameters.AddWithValue("@c2", c2)
            command.Parameters.AddWithValue("@c3", c3)
            command.Parameters.AddWithValue("@c4", c4)
            command.Parameters.AddWithValue("@c5", c5)
            command.Parameters.AddWithValue("@c6", c6)
            command.Parameters.AddWithValue("@tasa_interco", tasa_interco)
            command.Parameters.AddWithValue("@cpp1", cpp1)
            command.Parameters.AddWithValue("@cpp2", cpp2)
            command.Parameters.AddWithValue("@cpp3", cpp3)
            command.Parameters.AddWithValue("@cpp4", cpp4)
            command.Parameters.AddWithValue("@pedimento_org", pedimento_org)
            command.Parameters.AddWithValue("@pedimento_g1", pedimento_g1)
            command.Parameters.AddWithValue("@comments", comments)
            command.Parameters.AddWithValue("@dof", dof)
            command.Parameters.AddWithValue("@tc1", tc1)
            Dim _string As String

            _string = _InsertUpdateData(command)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the newest product_avg_cost row for the product, ordered by date_created, as a
    ''' DataSet. Its table is empty when the product has no cost history, so callers must check the
    ''' row count before reading a row.
    ''' </summary>
    Function _getLastCPP(product_id) As DataSet

        Dim command As New MySqlCommand
        Dim dto As DataSet

        command.CommandText = "SELECT * FROM product_avg_cost WHERE product_id = @product_id ORDER BY date_created DESC LIMIT 1;"
        command.Parameters.AddWithValue("@product_id", product_id)
        dto = _GetDataSet(command, "ds_lastcpp")

        Return dto

    End Function

    ''' <summary>
    ''' Sets inv_new to 0 on every product row, since the UPDATE has no WHERE clause.
    ''' </summary>
    Sub _CleanFreeColumn()

        Dim command As New MySqlCommand
        Dim _string As String

        command.CommandText = "UPDATE product Set inv_new = 0;"
        _string = _InsertUpdateData(command)

    End Sub

    ''' <summary>
    ''' Writes the invoice amount and number onto the single purchase_order_detail row with the
    ''' given id, and touches no cost table.
    ''' </summary>
    Sub _cost_Avg_Update_Int(purchase_order_detail_id, invoice_nbr, invoice_amount)
        Dim command As New MySqlCommand
        Dim _string As String

        command.CommandText = "UPDATE purchase_order_detail Set invoice_amount = @invoice_amount, invoice_nbr = @invoice_nbr WHERE purchase_order_detail_id = @purchase_order_detail_id"
        command.Parameters.AddWithValue("@invoice_amount", invoice_amount)
        command.Parameters.AddWithValue("@invoice_nbr", invoice_nbr)
        command.Parameters.AddWithValue("@purchase_order_detail_id", purchase_order_detail_id)
        _string = _InsertUpdateData(command)

    End Sub

    ''' <summary>
    ''' Loads one sale order's detail lines, or one line, and for each line moves the product from a
    ''' reference location to the customer's location. The move goes through _ProductStockUpdate as
    ''' type 3 with the latest average-cost figures, and each line is then marked with status 6.
    ''' </summary>
    Sub _AutomaticAssigment(sale_order_id, sale_order_detail_id)

        Dim command As New MySqlCommand
        Dim dto As DataSet

        command.CommandText = "SELECT
	                            soh.sale_order_id,
	                            sod.sale_order_status_id,
	                            sos.status_name,
	                            soh.customer_id,
	                            cust.customer_name,
	                            soh.sale_order_type_id,
	                            sot.order_sale_name,
	                            soh.reference_order_number,
	                            soh.pedimento_original,
	                            soh.pedimento_g1,
	                            soh.igi,
	                            soh.dta,
	                            soh.iva,
	                            soh.pedimento_tc,
	                            sod.sale_order_detail_id,
	                            sod.product_id,
	                            p.seller_sku,
	                            p.product_name,
	                            sod.quantity,
	                            sod.unit_price_tax_exc,
	                            sod.unit_cost_tax_exc,
	                            soh.user_id,
	                            `user`.user_fullname,
	                            sod.date_created,
                                sod.c1,
                                sod.c2,
                                sod.c3,
                                sod.c4,
                                sod.tasa_interco,
                                sod.dof
                            FROM
	                            sale_order_detail AS sod
	                            LEFT JOIN sale_order_header AS soh ON soh.sale_order_id = sod.sale_order_id
	                            LEFT JOIN customer AS cust ON soh.customer_id = cust.customer_id
	                            LEFT JOIN `user` AS `user` ON soh.user_id = `user`.user_id
	                            LEFT JOIN sale_order_type AS sot ON soh.sale_order_type_id = sot.sale_order_type_id
	                            LEFT JOIN product AS p ON sod.product_id = p.product_id
	                            LEFT JOIN sale_order_status AS sos ON sod.sale_order_status_id = sos.sale_order_status_id 
	                            AND soh.sale_order_status_id = sos.sale_order_status_id WHERE soh.sale_order_id = @sale_order_id "
        command.Parameters.AddWithValue("@sale_order_id", sale_order_id)

        ' A detail id of 0 means every line of the order. Any other value narrows the result to
        ' that one line by appending to the WHERE clause.
        If sale_order_detail_id <> 0 Then
            command.CommandText = command.CommandText & " AND sod.sale_order_detail_id = @sale_order_detail_id"
            command.Parameters.AddWithValue("@sale_order_detail_id", sale_order_detail_id)
        End If

        dto = _GetDataSet(command, "ds_sale_order_info")

        Dim product_id, quantity, ref_location, customer_location, sale_order_type_id As Integer
        Dim pedimento_original As String
        Dim pedimento_g1 As String = ""
        Dim customer_name, reference_order_number As String
        Dim _c1, _c2, _c3, _c4 As Decimal
        Dim _tasa_interco, _dof As Decimal


        ' Each row is handled independently. A thrown exception, for example from a failed
        ' location lookup, stops the remaining rows.
        For i As Integer = 0 To dto.Tables(0).Rows.Count - 1
            ' The parameter is reused as the current row's detail id, which is safe to overwrite
            ' because the query has already been built.
            sale_order_detail_id = dto.Tables(0).Rows(i).Item("sale_order_detail_id")
            product_id = dto.Tables(0).Rows(i).Item("product_id")
            quantity = dto.Tables(0).Rows(i).Item("quantity")
            sale_order_type_id = dto.Tables(0).Rows(i).Item("sale_order_type_id")

            ' A NULL pedimento becomes an empty string, so the log stores "" rather than NULL.
            If IsDBNull(dto.Tables(0).Rows(i).Item("pedimento_original")) Then
                pedimento_original = ""
            Else
                pedimento_original = dto.Tables(0).Rows(i).Item("pedimento_original")
            End If

            If IsDBNull(dto.Tables(0).Rows(i).Item("pedimento_g1")) Then
                pedimento_g1 = ""
            Else
                pedimento_g1 = dto.Tables(0).Rows(i).Item("pedimento_g1")
            End If

            customer_name = dto.Tables(0).Rows(i).Item("customer_name")

            ' Type 7 orders use the fixed location ids 4197 and 460 instead of name lookups.
            If sale_order_type_id = 7 Then
                'Ref Location - Destruccion
                ref_location = 4197
                customer_location = 460
            Else
                reference_order_number = dto.Tables(0).Rows(i).Item("reference_order_number")

                Dim dto_ref_loc As DataSet
                Dim dto_dest_loc As DataSet
                ' Both locations are looked up by name: the source by the order's reference number
                ' and the destination by the customer's name. Row 0 is read directly, so a lookup
                ' that returns no rows throws.
                dto_ref_loc = ModelWarehouse._getLocationIdbyName(reference_order_number, 0)
                dto_dest_loc = ModelWarehouse._getLocationIdbyName(customer_name, 0)
                ref_location = dto_ref_loc.Tables(0).Rows(0).Item("location_id") 'Location Ref
                customer_location = dto_dest_loc.Tables(0).Rows(0).Item("location_id") 'Location_Customer
            End If

            ' Assigning Nothing to a Decimal in VB gives 0, so a NULL c1 to c4, tasa_interco or
            ' dof is passed on as 0.
            If IsDBNull(dto.Tables(0).Rows(i).Item("c1")) Then
                _c1 = Nothing
            Else
                If IsNothing(dto.Tables(0).Rows(i).Item("c1")) Then
                    _c1 = Nothing
                Else
                    _c1 = dto.Tables(0).Rows(i).Item("c1")
                End If
            End If
            If IsDBNull(dto.Tables(0).Rows(i).Item("c2")) Then
                _c2 = Nothing
            Else
                If IsNothing(dto.Tables(0).Rows(i).Item("c2")) Then
                    _c2 = Nothing
                Else
                    _c2 = dto.Tables(0).Rows(i).Item("c2")
                End If
            End If
            If IsDBNull(dto.Tables(0).Rows(i).Item("c3")) Then
                _c3 = Nothing
            Else
                If IsNothing(dto.Tables(0).Rows(i).Item("c3")) Then
                    _c3 = Nothing
                Else
                    _c3 = dto.Tables(0).Rows(i).Item("c3")
                End If
            End If
            If IsDBNull(dto.Tables(0).Rows(i).Item("c4")) Then
                _c4 = Nothing
            Else
                If IsNothing(dto.Tables(0).Rows(i).Item("c4")) Then
                    _c4 = Nothing
                Else
                    _c4 = dto.Tables(0).Rows(i).Item("c4")
                End If
            End If
            If IsDBNull(dto.Tables(0).Rows(i).Item("tasa_interco")) Then
                _tasa_interco = Nothing
            Else
                If IsNothing(dto.Tables(0).Rows(i).Item("tasa_interco")) Then
                    _tasa_interco = Nothing
                Else
                    _tasa_interco = dto.Tables(0).Rows(i).Item("tasa_interco")
                End If
            End If
            If IsDBNull(dto.Tables(0).Rows(i).Item("dof")) Then
                _dof = Nothing
            Else
                If IsNothing(dto.Tables(0).Rows(i).Item("dof")) Then
                    _dof = Nothing
                Else
                    _dof = dto.Tables(0).Rows(i).Item("dof")
                End If
            End If

            ' The cpp values are reset for each row so a line with no cost history does not
            ' inherit the previous line's figures.
            Dim cpp1, cpp2, cpp3, cpp4 As Decimal
            cpp1 = 0
            cpp2 = 0
            cpp3 = 0
            cpp4 = 0

            ' A location id of 0 on either side skips the line completely, with no stock change
            ' and no status update.
            If ref_location = 0 Then
            ElseIf customer_location = 0 Then
            Else
                'lastCPP use case
                Dim pdata = _getLastCPP(product_id)

                Dim item_exist = pdata.Tables(0).Rows.Count

                ' With no product_avg_cost row, the cost fields stay 0 and the move is still made.
                If item_exist <= 0 Then
                    cpp1 = 0
                    cpp2 = 0
                    cpp3 = 0
                    cpp4 = 0
                Else
                    cpp1 = pdata.Tables(0).Rows(0).Item("cpp1")
                    cpp2 = pdata.Tables(0).Rows(0).Item("cpp2")
                    cpp3 = pdata.Tables(0).Rows(0).Item("cpp3")
                    cpp4 = pdata.Tables(0).Rows(0).Item("cpp4")
                End If
                'Add Location
                _ProductStockUpdate(product_id, quantity, 3, sale_order_id, sale_order_detail_id, ref_location, customer_location, _c1, _c2, _c3, _c4, 0.00, 0.00, pedimento_original, pedimento_g1, cpp1, cpp2, cpp3, cpp4, _dof, "0.00", _tasa_interco)
                ' The preceding move-3 call passes the sale order id as source_id and the detail
                ' id in the comments slot. It sends ref_location as the source and
                ' customer_location as the destination. The status update here runs whether that
                ' call returned True or False.
                _updSaleOrderStatus(sale_order_id, sale_order_detail_id, 6)

            End If

        Next

    End Sub

End Module
