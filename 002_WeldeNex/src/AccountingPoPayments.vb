''' <summary>
''' Controls and layout are defined in this class's designer partial.
''' AccountingAP fills InvoiceNbrTXT, PayNoteiDLBL and Ap_IdTxt before showing it: the Pagos tab lists
''' the payments applied to that account payable, the Notas de Pago tab the lines of its pay note.
''' </summary>
Public Class AccountingPoPayments
    Private Sub AccountingPoPayments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        ' A payment is a payment note applied to the account payable (payment_note_purchase with source
        ' 'AP', as purchase orders use 'PO' and containers 'CONT').
        cmd.CommandText = "SELECT a.payment_note_id, a.amount_payed_usd, b.bank_name, c.type_name, n.date_payment, IFNULL(n.comments, n.commentary) AS comments, u.user_name
                           FROM payment_note_purchase AS a JOIN payment_note AS n ON n.payment_note_id = a.payment_note_id
                           LEFT JOIN bank_name AS b ON b.bank_id = n.bank_type_id LEFT JOIN payment_type AS c ON c.payment_type_id = a.payment_type_id
                           LEFT JOIN `user` AS u ON u.user_id = n.user_id WHERE a.source = 'AP' AND a.source_id = @ap_id ORDER BY n.date_payment"
        cmd.Parameters.AddWithValue("@ap_id", Ap_IdTxt.Text)
        For Each row As DataRow In _GetDataSet(cmd, "ds_payments").Tables(0).Rows
            DataGridView1.Rows.Add(row("payment_note_id"), InvoiceNbrTXT.Text, row("amount_payed_usd"), row("bank_name"), row("type_name"), row("date_payment"), row("comments"), row("user_name"))
        Next

        cmd.CommandText = "SELECT * FROM mu_v_paynote_detail WHERE paynote_id = @paynote_id"
        cmd.Parameters.AddWithValue("@paynote_id", PayNoteiDLBL.Text)
        DataGridView2.DataSource = _GetDataSet(cmd, "ds_paynote_detail").Tables(0)
    End Sub
End Class
