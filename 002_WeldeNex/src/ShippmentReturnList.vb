''' <summary>
''' Lists the return labels (shipment_type 2) of the order open in SaleOrderDetailForm, newest
''' first, with the user who created each one. The caller sets nothing, so the order id is read
''' from the detail form; the form disposes itself on closing so the next call opens a fresh one.
''' </summary>
Public Class ShippmentReturnList

    Private Sub ShippmentReturnList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sqlComm As New MySql.Data.MySqlClient.MySqlCommand
        sqlComm.CommandText = "SELECT a.carrier_name AS Paqueteria, a.service_type AS Servicio, a.tracking_number AS NoGuia, a.shipment_cost AS Costo, a.date_created AS Fecha, c.user_fullname AS Usuario " &
            " FROM shipping_label_info AS a INNER JOIN `user` AS c ON a.user_id = c.user_id " &
            " WHERE a.sale_order_id = @sale_order_id AND a.shipment_type = 2 ORDER BY a.date_created DESC"
        sqlComm.Parameters.AddWithValue("@sale_order_id", SaleOrderDetailForm.SaleOrderIdTxt.Text)
        DataGridView1.DataSource = _GetDataSet(sqlComm, "ds_shippment_return_list").Tables(0)
    End Sub

    Private Sub ShippmentReturnList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

End Class
