''' <summary>
''' Lists the forward (shipment_type 1) labels of the order in SaleOrderIdLbl, newest first, with the user who created
''' each one. The caller sets SaleOrderIdLbl and ProductIdLbl on the default instance before
''' ShowDialog; the form disposes itself on closing so the next call opens a fresh one.
''' ShipmentWarranty is this list for the warranty labels (shipment_type 3).
''' </summary>
Public Class ShippmentList

    Protected ShipmentType As Integer = 1

    Private Sub ShippmentList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = _LabelList(SaleOrderIdLbl.Text, ShipmentType)
    End Sub

    ''' <summary>The labels of one shipment_type of an order, newest first, with the user who created each one.</summary>
    Public Shared Function _LabelList(ByVal sale_order_id As String, ByVal shipment_type As Integer) As DataTable
        Dim sqlComm As New MySql.Data.MySqlClient.MySqlCommand
        sqlComm.CommandText = "SELECT a.carrier_name AS Paqueteria, a.service_type AS Servicio, a.tracking_number AS NoGuia, a.shipment_cost AS Costo, a.date_created AS Fecha, c.user_fullname AS Usuario " &
            " FROM shipping_label_info AS a INNER JOIN `user` AS c ON a.user_id = c.user_id " &
            " WHERE a.sale_order_id = @sale_order_id AND a.shipment_type = @shipment_type ORDER BY a.date_created DESC"
        sqlComm.Parameters.AddWithValue("@sale_order_id", sale_order_id)
        sqlComm.Parameters.AddWithValue("@shipment_type", shipment_type)
        Return _GetDataSet(sqlComm, "ds_shippment_list").Tables(0)
    End Function

    Private Sub ShippmentList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

End Class
