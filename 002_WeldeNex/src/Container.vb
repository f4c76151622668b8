Imports MySql.Data.MySqlClient

''' <summary>
''' Container data access used by ContainerForm (as WeldeNex.Container). Each method builds one
''' parameterised MySQL command and hands it to the shared executor.
''' </summary>
Module Container

    ''' <summary>
    ''' Creates a container stamped with the server's NOW(), with no customs declaration yet (nbr_pediment
    ''' '0', which ContainerForm's first document upload replaces). Returns the executor's result.
    ''' </summary>
    Public Function _SaveContainer(ByVal container_name, ByVal departure_city, ByVal container_type_id, ByVal cbm, ByVal date_production, ByVal date_delivery, ByVal date_arrival, ByVal status_id, ByVal user_id, ByVal warehouse_id, ByVal company_id) As Boolean
        ' The command is created with no connection or transaction, so it can only run once
        ' whatever executes it attaches a connection, as ADO.NET requires.
        Dim cmd As New MySqlCommand
        ' MySQL named parameters are matched by name, so the AddWithValue calls below need not
        ' follow the column order. nbr_pediment and date_created are fixed in the SQL text, so no
        ' caller value can set them on insert.
        cmd.CommandText = "INSERT INTO container (container_name, departure_city, container_type_id, CBM, date_production, date_delivery, " &
            "date_arrival, status_id, user_id, warehouse_id, company_id, nbr_pediment, date_created) VALUES (@container_name, @departure_city, " &
            "@container_type_id, @cbm, @date_production, @date_delivery, @date_arrival, @status_id, @user_id, @warehouse_id, @company_id, '0', NOW())"
        ' The parameters are untyped Object values, so AddWithValue infers each MySQL type from
        ' the runtime value it receives. For example, a Date passed for date_production binds as a
        ' date/time and a String binds as text.
        cmd.Parameters.AddWithValue("@container_name", container_name)
        cmd.Parameters.AddWithValue("@departure_city", departure_city)
        cmd.Parameters.AddWithValue("@container_type_id", container_type_id)
        cmd.Parameters.AddWithValue("@cbm", cbm)
        cmd.Parameters.AddWithValue("@date_production", date_production)
        cmd.Parameters.AddWithValue("@date_delivery", date_delivery)
        cmd.Parameters.AddWithValue("@date_arrival", date_arrival)
        cmd.Parameters.AddWithValue("@status_id", status_id)
        cmd.Parameters.AddWithValue("@user_id", user_id)
        cmd.Parameters.AddWithValue("@warehouse_id", warehouse_id)
        cmd.Parameters.AddWithValue("@company_id", company_id)
        ' The Boolean comes straight from _InsertUpdateData; this method adds no check of its own
        ' on the insert.
        Return _InsertUpdateData(cmd)
    End Function

    ''' <summary>
    ''' Overwrites the editable fields of one container, company_id included, found by container_id.
    ''' </summary>
    Public Function _UpdContainer(ByVal container_name, ByVal departure_city, ByVal container_type_id, ByVal cbm, ByVal date_production, ByVal date_delivery, ByVal date_arrival, ByVal status_id, ByVal user_id, ByVal warehouse_id, ByVal company_id, ByVal container_id) As Boolean
        ' Builds the command the same way as _SaveContainer, with container_id added as the row
        ' key and no connection attached here.
        Dim cmd As New MySqlCommand
        ' nbr_pediment and date_created are not in the SET list, so an update keeps the
        ' declaration number written by uploads and the original creation stamp.
        cmd.CommandText = "UPDATE container SET container_name = @container_name, departure_city = @departure_city, " &
            "container_type_id = @container_type_id, CBM = @cbm, date_production = @date_production, date_delivery = @date_delivery, " &
            "date_arrival = @date_arrival, status_id = @status_id, user_id = @user_id, warehouse_id = @warehouse_id, company_id = @company_id " &
            "WHERE container_id = @container_id"
        cmd.Parameters.AddWithValue("@container_name", container_name)
        cmd.Parameters.AddWithValue("@departure_city", departure_city)
        cmd.Parameters.AddWithValue("@container_type_id", container_type_id)
        cmd.Parameters.AddWithValue("@cbm", cbm)
        cmd.Parameters.AddWithValue("@date_production", date_production)
        cmd.Parameters.AddWithValue("@date_delivery", date_delivery)
        cmd.Parameters.AddWithValue("@date_arrival", date_arrival)
        cmd.Parameters.AddWithValue("@status_id", status_id)
        cmd.Parameters.AddWithValue("@user_id", user_id)
        cmd.Parameters.AddWithValue("@warehouse_id", warehouse_id)
        cmd.Parameters.AddWithValue("@company_id", company_id)
        ' If no row has this container_id, MySQL runs the UPDATE without error and changes zero
        ' rows; the WHERE clause is the only thing limiting the update to one container.
        cmd.Parameters.AddWithValue("@container_id", container_id)
        Return _InsertUpdateData(cmd)
    End Function

End Module
