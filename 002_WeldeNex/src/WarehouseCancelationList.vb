' Lists cancellation reasons from the database in a drop-down and, on button click, passes the
' chosen one to BitacoraVentasCS and closes.
Imports MySql.Data.MySqlClient
Public Class WarehouseCancelationList

    Private Sub WarehouseCancelationList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        cmd.CommandText = "SELECT cancel_reason FROM sale_cancel_reason"
        Dim ds_list As DataSet = ModelMain._GetDataSet(cmd, "ds_list")
        With CBCancelationReason
            .DataSource = ds_list.Tables(0)
            .DisplayMember = "cancel_reason"
            ' Value and display use the same column, so SelectedValue returns the reason text
            ' itself.
            .ValueMember = "cancel_reason"
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cancel_reason As String = Me.CBCancelationReason.SelectedValue.ToString
        BitacoraVentasCS.cancel_reason = cancel_reason
        Me.Dispose()
    End Sub
End Class
