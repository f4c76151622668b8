Module ModelSupplier
    Public Function _getSupplierList(activeFilter As String) As DataSet
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        If activeFilter = "Todos" Then
            command.CommandText = "SELECT * FROM v_supplierinfo WHERE 1=1 ORDER BY supplier_name"
        ElseIf activeFilter = "Activos" Then
            command.CommandText = "SELECT * FROM v_supplierinfo WHERE 1=1 AND active = 1 ORDER BY supplier_name"
        ElseIf activeFilter = "Inactivos" Then
            command.CommandText = "SELECT * FROM v_supplierinfo WHERE 1=1 AND active = 0 ORDER BY supplier_name"
        End If

        Dim ds_supplierinfo As DataSet = _GetDataSet(command, "ds_supplierlist")
        Return ds_supplierinfo
    End Function
End Module
