''' <summary>
''' Confirmation dialog that centers Label1 and shows nbr_pedimentConfirm, which the caller sets
''' before loading. It reports the choice by setting WarehousePurchaseOrderFormOLD.result to 1 for
''' Button1 or 0 for Button2, then disposes itself.
''' </summary>
Public Class WarehousePurchaseOrderConfirmReception
    Public nbr_pedimentConfirm As String
    Private Sub WarehousePurchaseOrderConfirmReception_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Left = (Me.Width - Label1.Width) / 2

        Label2.Text = nbr_pedimentConfirm
        Label2.Left = (Me.Width - Label2.Width) / 2
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        WarehousePurchaseOrderFormOLD.result = 0
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        WarehousePurchaseOrderFormOLD.result = 1
        Me.Dispose()
    End Sub
End Class
