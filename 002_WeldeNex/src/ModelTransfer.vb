Imports MySql.Data.MySqlClient

''' <summary>
''' Transfers between locations: one transfer_header row and its transfer_detail lines. The stock
''' itself is moved by WarehouseTransferForm through ModelStock._ProductStockUpdate (move type 2).
''' </summary>
Module ModelTransfer

    ''' <summary>
    ''' Creates a header in status 1 (abierta) for the signed-in user. Returns the new transfer_id.
    ''' </summary>
    Public Function _addTransferHeader(ByVal reference, ByVal comments, ByVal source_location_id, ByVal destination_location_id) As Integer
        ' Every new header starts with current_status 1, written as a literal in the SQL. The user
        ' comes from the label on MDIParent1 and the time from the server's NOW().
        Dim cmd As New MySqlCommand
        cmd.CommandText = "INSERT INTO `transfer_header` (`reference`, `comments`, `source_location_id`, `destination_location_id`, `current_status`, `user_id`, `date_created`) " &
            "VALUES (@reference, @comments, @source_location_id, @destination_location_id, 1, @user_id, NOW());SELECT LAST_INSERT_ID();"
        cmd.Parameters.AddWithValue("@reference", reference)
        cmd.Parameters.AddWithValue("@comments", comments)
        cmd.Parameters.AddWithValue("@source_location_id", source_location_id)
        cmd.Parameters.AddWithValue("@destination_location_id", destination_location_id)
        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
        ' The scalar from LAST_INSERT_ID() is stored as an Integer and becomes the transfer_id
        ' that later detail rows must carry.
        Dim transfer_id As Integer = _execScalar(cmd)
        Return transfer_id
    End Function

    ''' <summary>
    ''' Rewrites reference, comments and both locations, but leaves current_status, user_id and
    ''' date_created untouched. Each detail line keeps its own copy of source and destination, so
    ''' new locations reach the lines only when they are deleted and written again.
    ''' </summary>
    Public Sub _updTransferHeader(ByVal transfer_id, ByVal reference, ByVal comments, ByVal source_location_id, ByVal destination_location_id)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "UPDATE `transfer_header` SET reference = @reference, comments = @comments, " &
            "source_location_id = @source_location_id, destination_location_id = @destination_location_id " &
            "WHERE transfer_id = @transfer_id"
        cmd.Parameters.AddWithValue("@reference", reference)
        cmd.Parameters.AddWithValue("@comments", comments)
        cmd.Parameters.AddWithValue("@source_location_id", source_location_id)
        cmd.Parameters.AddWithValue("@destination_location_id", destination_location_id)
        cmd.Parameters.AddWithValue("@transfer_id", transfer_id)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Removes every line of the transfer; the caller writes the grid back line by line.
    ''' </summary>
    Public Sub _cleanTransferDetailRows(ByVal transfer_id)
        Dim cmd As New MySqlCommand
        ' Deletes all lines of the transfer at once. A transfer with no lines is simply left with
        ' none, so the delete-then-reinsert cycle also works on a first save.
        cmd.CommandText = "DELETE FROM `transfer_detail` WHERE transfer_id = @transfer_id"
        cmd.Parameters.AddWithValue("@transfer_id", transfer_id)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Inserts one line with its own source and destination locations. Nothing merges lines, so the
    ''' same product added twice gives two rows.
    ''' </summary>
    Public Sub _addTransferDetailRow(ByVal transfer_id, ByVal product_id, ByVal quantity, ByVal source_location_id, ByVal destination_location_id)
        Dim cmd As New MySqlCommand
        cmd.CommandText = "INSERT INTO `transfer_detail` (`transfer_id`, `product_id`, `quantity`, `source_location_id`, `destination_location_id`, `date_created`) " &
            "VALUES (@transfer_id, @product_id, @quantity, @source_location_id, @destination_location_id, NOW())"
        cmd.Parameters.AddWithValue("@transfer_id", transfer_id)
        cmd.Parameters.AddWithValue("@product_id", product_id)
        cmd.Parameters.AddWithValue("@quantity", quantity)
        cmd.Parameters.AddWithValue("@source_location_id", source_location_id)
        cmd.Parameters.AddWithValue("@destination_location_id", destination_location_id)
        _InsertUpdateData(cmd)
    End Sub

End Module
