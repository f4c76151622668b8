Imports MySql.Data.MySqlClient
Public Class AsignarWarehouseList

    Private Sub AsignarWarehouseList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand


        ' ORDER BY 2 sorts by reference, the column shown in the list.
        cmd.CommandText = "SELECT warehouse_id, reference FROM warehouse WHERE warehouse_type_id = 1 AND active = 1 ORDER BY 2"
        Dim ds As DataSet = _GetDataSet(cmd, "ds_warehouse_list")

        With WarehouseIdCB
            .DataSource = ds.Tables(0)
            .DisplayMember = "reference"
            .ValueMember = "warehouse_id"
            ' With no matching warehouse the table is empty and index 0
            ' does not exist, so it is only set when there are rows.
            If ds.Tables(0).Rows.Count > 0 Then .SelectedIndex = 0
        End With

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim warehouse_id As String = WarehouseIdCB.SelectedValue.ToString


        BitacoraVentasCS.asignar_warehouse_id = CInt(warehouse_id)
        SaleOrderDetailForm.asignar_warehouse_id = CInt(warehouse_id)

        Me.Dispose()

    End Sub
End Class
