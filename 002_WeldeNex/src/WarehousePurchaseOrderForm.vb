Imports MySql.Data.MySqlClient
''' <summary>
''' Receiving screen for one purchase order. WarehousePurchaseOrderList sets PurchaseOrderIdTxt before
''' Show. Each pending line goes into the location picked in WarehousePurchaseOrderRecLocationList
''' through SP_ProductStockUpdate_POReception (stock, kardex and average cost), then its line status
''' becomes 2 when all that was ordered has arrived, or 3 when partial (the procedure sets the order's own
''' status the same way).
''' </summary>
Public Class WarehousePurchaseOrderForm
    ''' <summary>
    ''' Read after WarehousePurchaseOrderRecLocationList closes, as the receiving location; 0 means
    ''' none was picked, so Button1 resets it before opening that dialog.
    ''' </summary>
    Public location_id As Integer

    Private Sub WarehousePurchaseOrderForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim _command As New MySqlCommand
        _command.CommandText = "SELECT a.purchase_order_id, b.supplier_name, a.reference, c.status_name FROM purchase_order_header AS a " &
            "LEFT JOIN supplier AS b ON a.supplier_id = b.supplier_id " &
            "LEFT JOIN purchase_order_status AS c ON a.purchase_order_status_id = c.purchase_order_status_id " &
            "WHERE a.purchase_order_id = @purchase_order_id"
        ' This parameter is added once and serves both the header query and the detail query,
        ' which reuses the same command below.
        _command.Parameters.AddWithValue("@purchase_order_id", PurchaseOrderIdTxt.Text)
        Dim ds_header As DataSet = ModelMain._GetDataSet(_command, "ds_header")
        ' Without a header row the load stops here, leaving the grid unbound.
        If ds_header.Tables(0).Rows.Count <= 0 Then
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Exit Sub
        End If
        SupplierTxt.Text = ds_header.Tables(0).Rows(0)("supplier_name").ToString()
        ReferenceTxt.Text = ds_header.Tables(0).Rows(0)("reference").ToString()
        StatusTxt.Text = ds_header.Tables(0).Rows(0)("status_name").ToString()

        ' Unbinding and clearing columns first keeps no column from an earlier binding in the
        ' grid.
        DataGridView1.DataSource = Nothing
        DataGridView1.Columns.Clear()
        ' qty_to_rec starts at what is still pending and is the only column the user edits.
        _command.CommandText = "SELECT d.purchase_order_detail_id, d.product_id, p.seller_sku, p.product_name, d.quantity, " &
            "IFNULL(d.quantity_rec, 0) AS quantity_rec, GREATEST(d.quantity - IFNULL(d.quantity_rec, 0), 0) AS qty_to_rec, " &
            "d.unit_cost_tax_exc, d.c1, d.c2, d.c3, d.c4, d.dof, d.exchange_type, d.pedimento, d.purchase_order_status_id, s.status_name " &
            "FROM purchase_order_detail AS d LEFT JOIN product AS p ON d.product_id = p.product_id " &
            "LEFT JOIN purchase_order_status AS s ON d.purchase_order_status_id = s.purchase_order_status_id " &
            "WHERE d.purchase_order_id = @purchase_order_id"
        ' For qty_to_rec, quantity 10 and quantity_rec 4 give 6; GREATEST keeps it at 0 when more
        ' than was ordered has already arrived.
        Dim ds_detail As DataSet = ModelMain._GetDataSet(_command, "ds_detail")
        GroupBox3.Text = ds_detail.Tables(0).Rows.Count & " Items"
        DataGridView1.DataSource = ds_detail.Tables(0)
        For Each col As DataGridViewColumn In DataGridView1.Columns
            col.ReadOnly = (col.Name <> "qty_to_rec")
        Next
        ' Lines already complete (status 2) are green and cannot be edited.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            ' The status is compared as text, so it matches whatever numeric type the column
            ' arrives as.
            If DataGridView1.Rows(i).Cells("purchase_order_status_id").Value.ToString() = "2" Then
                DataGridView1.Rows(i).ReadOnly = True
                DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
            End If
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The order id is converted implicitly from the text box.
        Dim po_id As Integer = PurchaseOrderIdTxt.Text
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            ' Every line, complete ones included, is checked before anything is asked or posted,
            ' so one negative entry stops the whole reception.
            If DataGridView1.Rows(i).Cells("qty_to_rec").Value < 0 Then
                MsgBox("No puede recibir cantidades negativas", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
        Next
        If MessageBox.Show("¿Desea recibir la orden de compra " & po_id & "?", "Aviso", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If
        ' The reset stops a location left from an earlier run from being taken as a new choice
        ' when the dialog closes without one.
        location_id = 0
        WarehousePurchaseOrderRecLocationList.ShowDialog()
        If location_id = 0 Then
            MsgBox("No se selecciono ningun almacen", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        Dim received As Integer = 0
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            Dim r As DataGridViewRow = DataGridView1.Rows(i)
            Dim qty As Integer = r.Cells("qty_to_rec").Value
            ' Lines with nothing to receive, or already complete, are skipped, so they get no
            ' stock movement, no status update and no count in received.
            If qty = 0 Or r.Cells("purchase_order_status_id").Value.ToString() = "2" Then Continue For
            ' Source 19 is the purchase-entry location the container reception also uses.
            ModelPurchase._Call_SP_ProductStockUpdate_POReception(po_id, r.Cells("product_id").Value, qty, 19, location_id,
                r.Cells("c1").Value, r.Cells("c2").Value, r.Cells("c3").Value, r.Cells("c4").Value, r.Cells("dof").Value, "0.00",
                r.Cells("exchange_type").Value, r.Cells("pedimento").Value, "0")
            ' For example, quantity 10, quantity_rec 4 and qty 6 give total_rec 10, equal to
            ' quantity, so status 2; qty 3 gives 7 and status 3. Any total other than exactly
            ' quantity, above or below it, gets 3.
            Dim total_rec As Integer = r.Cells("quantity_rec").Value + qty
            ModelPurchase._updReceptionPurchaseOrderRowStatus(po_id, r.Cells("purchase_order_detail_id").Value, If(total_rec = r.Cells("quantity").Value, 2, 3), total_rec)
            ' This counts posted lines, not units.
            received += 1
        Next
        ' This is reached after the confirmation and location choice when every line was zero or
        ' complete; the form stays open for new quantities.
        If received = 0 Then
            MsgBox("No hay cantidades por recibir", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        MsgBox("Se recibieron correctamente los productos", MsgBoxStyle.Information, "Orden Surtida")
        ' The screen closes once every posted line has gone through both calls.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Cancel closes the form without receiving anything.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub
End Class
