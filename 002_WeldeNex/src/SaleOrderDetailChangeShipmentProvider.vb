' Lets the user change a sale order's shipment provider. Loading fills a dropdown with carrier
' names; the button writes the chosen name to the order's header row, shows it on the detail form
' and closes.
Imports MySql.Data.MySqlClient

Public Class SaleOrderDetailChangeShipmentProvider

    Private Sub Button1_Click( sender As Object,  e As EventArgs) Handles Button1.Click

        Dim cmd As MySqlCommand = New MySqlCommand()
        Dim SaleOrderID As Integer
        Dim ShipmentProvider As String

        SaleOrderID = SaleOrderIDTxt.Text
        ShipmentProvider = NewShipmentProvider.SelectedValue.ToString()

        ' An ID of zero counts as no order selected, so nothing is written and a notice is shown
        ' instead.
        If (SaleOrderID <> 0) Then

            cmd.CommandText = "UPDATE sale_order_header SET shipment_provider = @shipment_provider WHERE sale_order_id = " & SaleOrderID
            cmd.Parameters.AddWithValue("@shipment_provider", ShipmentProvider)
            _InsertUpdateData(cmd)
            ' Updates the detail form's carrier box so it shows the new value without a reload.
            SaleOrderDetailForm.CarrierTxt.Text = ShipmentProvider
            Me.Close()
        Else
            MsgBox("No se seleccino un pedido de venta", vbInformation, "Aviso")
        End If

    End Sub

    Private Sub SaleOrderDetailChangeShipmentProvider_Load( sender As Object,  e As EventArgs) Handles Me.Load

        Dim cmd As MySqlCommand = New MySqlCommand()
        cmd.CommandText = "SELECT carrier_name FROM carrier order by carrier_name"
        Dim dsObj As DataSet = ModelMain._GetDataSet(cmd, "ds_list")
        With NewShipmentProvider
            .DataSource = dsObj.Tables(0)
            .DisplayMember = "carrier_name"
            ' The name is both the displayed text and the value, so the carrier name itself is
            ' what gets stored.
            .ValueMember = "carrier_name"
            .SelectedIndex = 0
        End With

    End Sub

    Private Sub SaleOrderDetailChangeShipmentProvider_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub
End Class
