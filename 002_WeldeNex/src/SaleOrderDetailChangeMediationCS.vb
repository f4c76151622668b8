' Records a customer-service mediation entry for a sale order and refreshes the mediation view on
' the order detail form. The button gathers the order id and reference number from labels. It
' takes the status, reason and area from the user's inputs and the current user id from the main
' MDI window's label. It inserts one row stamped with the server time, reloads the detail form's
' mediation info by reference number, and closes.
Imports MySql.Data.MySqlClient
Public Class SaleOrderDetailChangeMediationCS
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cmd2 As New MySqlCommand
        Dim sale_order_id As Integer
        Dim reference_order_number As String
        Dim new_status_cs As String
        Dim new_real_reason As String
        Dim new_area_cs As String

        ' The label text is converted implicitly to Integer. An id of 0 means no order and only
        ' shows a notice.
        sale_order_id = SaleOrderIdLbl.Text
        reference_order_number = ReferenceOrderNumberLbl.Text
        new_status_cs = StatusCSCB.SelectedItem
        new_real_reason = RealReasonTxt.Text
        new_area_cs = AreaCB.SelectedItem

        If sale_order_id <> 0 Then
            ' Each click inserts a new row rather than updating one, so saving twice leaves two
            ' entries. date_created comes from the database server's NOW().
            cmd2.CommandText = "INSERT INTO sale_order_mediation_customer_service(sale_order_id,reference_order_number,status_cs,real_reason,area_cs,user_id,date_created) 
            VALUES(@sale_order_id,@reference_order_number,@status_cs, @real_reason, @area_cs, @user_id, NOW());"
            cmd2.Parameters.AddWithValue("@sale_order_id", sale_order_id)
            cmd2.Parameters.AddWithValue("@reference_order_number", If(reference_order_number, ""))
            ' Combo boxes with no selection yield Nothing, which is stored as an empty string.
            cmd2.Parameters.AddWithValue("@status_cs", If(new_status_cs, ""))
            cmd2.Parameters.AddWithValue("@real_reason", If(new_real_reason, ""))
            cmd2.Parameters.AddWithValue("@area_cs", If(new_area_cs, ""))
            ' The user id is passed as the label's text.
            cmd2.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
            _InsertUpdateData(cmd2)
            ' The reload runs after the insert so the new row appears. It is keyed by reference
            ' number, not order id.
            SaleOrderDetailForm._loadMediationCustomerServiceInfo(reference_order_number)
            Me.Close()
        Else
            MsgBox("No se seleccino un pedido de venta", MsgBoxStyle.Information, "Aviso")
        End If
    End Sub

    Private Sub SaleOrderDetailChangeMediationCS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub
End Class
