' Changes the shipping status of one sale order header and shows the new value on the order detail
' form. The button reads the order id from the text box and writes the status chosen in the list.
' It then updates SaleOrderDetailForm's label and closes. Closing always disposes the form.
Imports MySql.Data.MySqlClient
Public Class SaleOrderDetailChangeChannelStatus
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim cmd2 As New MySqlCommand
        Dim sale_order_id As Integer
        Dim new_shipping_status As String

        sale_order_id = SaleOrderIDTxt.Text
        new_shipping_status = NewChannelStatus.SelectedItem

        ' The text is converted implicitly to Integer. An id of 0 counts as no order selected and
        ' only shows a notice.
        If sale_order_id <> 0 Then
            cmd2.CommandText = "UPDATE sale_order_header SET shipping_status = @shipping_status WHERE sale_order_id = @sale_order_id"
            ' When no status is selected, an empty string is stored instead of a null.
            cmd2.Parameters.AddWithValue("@shipping_status", If(new_shipping_status, ""))
            cmd2.Parameters.AddWithValue("@sale_order_id", sale_order_id)
            _InsertUpdateData(cmd2)
            ' The detail form's label is set from the same value, so it matches the saved status
            ' without a reload.
            SaleOrderDetailForm.ShippingStatus.Text = new_shipping_status
            Me.Close()
        Else
            MsgBox("No se seleccino un pedido de venta", MsgBoxStyle.Information, "Aviso")
        End If
    End Sub

    Private Sub SaleOrderDetailChangeChannelStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub SaleOrderDetailChangeChannelStatus_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub
End Class
