' Lets the user pick an active warehouse from a fixed set of locations and passes its id to both
' purchase order forms.
Imports MySql.Data.MySqlClient
Public Class WarehousePurchaseOrderRecLocationList

    Private Sub WarehousePurchaseOrderRecLocationList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim command As New MySqlCommand
        ' Ordering by column 2 sorts the entries by the joined "reference/name" text.
        command.CommandText = "SELECT location_id, CONCAT(reference,'/',location_name) AS location_ref_name FROM mu_v_locationinfo WHERE location_id in (36,4, 397) AND warehouse_active = 1 order by 2;"
        Dim ds As DataSet = ModelMain._GetDataSet(command, "ds_warehouse_list")
        With WarehouseIdCB
            .DataSource = ds.Tables(0)
            .DisplayMember = "location_ref_name"
            .ValueMember = "location_id"
            ' Preselecting the first row gives SelectedValue a value before the button is clicked.
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim id As String
        id = WarehouseIdCB.SelectedValue.ToString
        WarehousePurchaseOrderFormOLD.location_id = CInt(id)
        WarehousePurchaseOrderForm.location_id = CInt(id)
        Me.Close()
        Me.Dispose()
    End Sub
End Class
