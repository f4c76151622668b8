' Fills a combo box with warehouses of type 3 when the form loads, then on the button click copies
' the chosen warehouse_id into shared fields on two other forms and disposes itself.
Imports MySql.Data.MySqlClient



Public Class WarehouseDeliveryOrderListDropshippingWarehouseList

    Private Sub WarehouseDeliveryOrderListDropshippingWarehouseList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand

        ' ORDER BY 2 sorts by the second selected column, reference.
        cmd.CommandText = "SELECT warehouse_id, reference FROM warehouse WHERE warehouse_type_id = 3 ORDER BY 2"
        Dim ds As DataSet = _GetDataSet(cmd, "ds_warehouse_list")


        With WarehouseIdCB
            .DataSource = ds.Tables(0)
            .DisplayMember = "reference"
            .ValueMember = "warehouse_id"
            ' Preselects the first row so that SelectedValue already holds an id before the button
            ' is clicked.
            .SelectedIndex = 0

        End With
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim dropshipping_warehouse_id = CStr(Me.WarehouseIdCB.SelectedValue.ToString)
        ' PurchaseSaleOrderList (Dropshipping action) opens this picker too and reads its warehouse_id.
        PurchaseSaleOrderList.warehouse_id = CInt(dropshipping_warehouse_id)

        ' Both fields get the same id before the form is disposed.
        BitacoraVentasCS.dropshipping_warehouse_id = CInt(dropshipping_warehouse_id)
        Me.Dispose()
    End Sub
End Class
