' Loads cancellation types from purchase_cancel_type into a combo box, then on the button click
' checks the typed reason and stores the chosen id and reason in PurchaseOrderList's fields before
' disposing the form.
Imports MySql.Data.MySqlClient

Public Class PurchaseOrderCancelList

    Private Sub PurchaseOrderCancelList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd = New MySqlCommand
        cmd.CommandText = "SELECT cancel_type_id, cancel_type_name " +
                          "FROM purchase_cancel_type"

        Dim DT = _GetDataSet(cmd, "ds_list")
        With Me.CancelationTypeCB
            .DataSource = DT.Tables(0)
            .DisplayMember = "cancel_type_name"
            .ValueMember = "cancel_type_id"
            ' Preselects the first type so SelectedValue already holds an id.
            .SelectedIndex = 0
        End With

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cancel_type_id As Integer = CInt(Me.CancelationTypeCB.SelectedValue)
        Dim cancel_reason As String = Me.CancelationReasonTXT.Text
        ' Rejects reasons of four characters or fewer: "none" (4) fails, but "error" (5) passes.
        If Len(cancel_reason) <= 4 Or IsNothing(cancel_reason) Then
            MsgBox("Escriba la razon de la cancelación.", MsgBoxStyle.Exclamation, "Error")
            Me.CancelationReasonTXT.Focus()
            Exit Sub
        End If
        ' These fields are written only after the reason passes the check.
        PurchaseOrderList.ex_cancel_type_id = cancel_type_id
        PurchaseOrderList.ex_cancel_reason = cancel_reason
        Me.Dispose()
    End Sub
End Class
