''' <summary>
''' Lists the return labels (shipment_type 2) of the order open in SaleOrderDetailForm, newest
''' first, with the user who created each one. The caller sets nothing, so the order id is read
''' from the detail form; the form disposes itself on closing so the next call opens a fresh one.
''' </summary>
Public Class ShippmentReturnList

    Private Sub ShippmentReturnList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = ShippmentList._LabelList(SaleOrderDetailForm.SaleOrderIdTxt.Text, 2)
    End Sub

    Private Sub ShippmentReturnList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

End Class
