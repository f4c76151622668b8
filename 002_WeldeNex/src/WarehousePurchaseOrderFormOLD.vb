' Loads one container's header fields and its purchase-order lines into a grid. The user then
' confirms the customs number, picks a warehouse location and posts every line into stock. The
' load handler fills the text boxes and the grid from cont_id, which must be set before the form
' is shown. The receive button reads back from those same grid columns and from nbrContainerTxt,
' which holds cont_id as text. Apart from result's initial zero, nothing in this class assigns
' result or location_id, so the dialogs shown during receiving are what change them.
Imports MySql.Data.MySqlClient
Public Class WarehousePurchaseOrderFormOLD
    ''' <summary>
    ''' Container key used by both load queries. Set it before showing the form, because Load runs
    ''' the header query with it at once.
    ''' </summary>
    Public cont_id As Integer
    ''' <summary>
    ''' Read after the location dialog closes; zero means no warehouse was chosen and receiving
    ''' stops.
    ''' </summary>
    Public location_id As Integer
    ''' <summary>
    ''' Read after each confirmation dialog. Zero means not confirmed and stops receiving; any other
    ''' value lets it continue.
    ''' </summary>
    Public result As Integer = 0

    Private Sub WarehousePurchaseOrderForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim _command As New MySqlCommand
        Dim _MyDataSet As New DataSet()


        _command.CommandText = "SELECT
	                         a.container_id,
	                         a.container_name,
	                         a.departure_city,
	                         b.description,
	                         a.CBM
                            FROM
	                         container AS a
	                        LEFT JOIN container_type AS b ON a.container_type_id = b.container_type_id
                            WHERE
	                        a.container_id = '" & cont_id & "';"

        Dim ds_header As New DataSet()
        ' The header query must return a row. Rows(0) is read with no count check, so an unknown
        ' cont_id raises an error instead of leaving the fields empty.
        ds_header = ModelMain._GetDataSet(_command, "ds_header")
        containerNameTxt.Text = ds_header.Tables(0).Rows(0)("container_name").ToString()
        nbrContainerTxt.Text = cont_id.ToString()

        cityTxt.Text = ds_header.Tables(0).Rows(0)("departure_city").ToString()
        typeContainerTxt.Text = ds_header.Tables(0).Rows(0)("description").ToString()
        cbmTxt.Text = ds_header.Tables(0).Rows(0)("CBM").ToString()


        ' Removes whatever the grid held before, so only the 12 columns defined below remain.
        DataGridView1.DataSource = Nothing
        DataGridView1.Columns.Clear()

        _command.CommandText = "SELECT * FROM ralvenor_v_reception_oc WHERE container_id = '" & cont_id & "';"
        _MyDataSet = ModelMain._GetDataSet(_command, "ds_detail")

        Dim ReceptionPurchaseCount As Integer = _MyDataSet.Tables(0).Rows.Count

        ' With no lines the grid stays empty. The receive loop then processes no rows but still
        ' runs the container status update.
        If ReceptionPurchaseCount <= 0 Then
            GroupBox3.Text = "Resultado: 0"
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox3.Text = "Resultado: " & ReceptionPurchaseCount & " registros"
            ' Columns are mapped by DataPropertyName with automatic generation off, so only these
            ' 12 fields of the view appear. The two hidden columns still carry the detail key and
            ' status that the colour loop and the receive button read.
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.ColumnCount = 12
            DataGridView1.Columns(0).Name = "product_id"
            DataGridView1.Columns(0).HeaderText = "SKU"
            DataGridView1.Columns(0).DataPropertyName = "product_id"
            DataGridView1.Columns(0).ReadOnly = True
            DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DataGridView1.Columns(1).Name = "seller_sku"
            DataGridView1.Columns(1).HeaderText = "sellerSKU"
            DataGridView1.Columns(1).DataPropertyName = "seller_sku"
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            DataGridView1.Columns(2).Name = "product_name"
            DataGridView1.Columns(2).HeaderText = "item"
            DataGridView1.Columns(2).DataPropertyName = "product_name"
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DataGridView1.Columns(3).Name = "quantity"
            DataGridView1.Columns(3).HeaderText = "Qty"
            DataGridView1.Columns(3).DataPropertyName = "quantity"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            DataGridView1.Columns(4).Name = "quantity_rec"
            DataGridView1.Columns(4).HeaderText = "QtyRec"
            DataGridView1.Columns(4).DataPropertyName = "quantity_rec"
            ' QtyRec is the only column left editable. The user types the received amount here,
            ' and the receive button reads it back for each row.
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            DataGridView1.Columns(5).Name = "unit_cost_tax_exc_usd"
            DataGridView1.Columns(5).HeaderText = "CostoU(USD)"
            DataGridView1.Columns(5).DataPropertyName = "unit_cost_tax_exc_usd"
            DataGridView1.Columns(5).ReadOnly = True
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' The 0,0.00 pattern shows group separators and two decimals; for example, 1234.5
            ' appears as 1,234.50 under a comma-grouping culture.
            DataGridView1.Columns(5).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(6).Name = "unit_cost_tax_exc_mxn"
            DataGridView1.Columns(6).HeaderText = "CostoU(MXN)"
            DataGridView1.Columns(6).DataPropertyName = "unit_cost_tax_exc_mxn"
            DataGridView1.Columns(6).ReadOnly = True
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(6).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(7).Name = "total_amount_product_usd"
            DataGridView1.Columns(7).HeaderText = "Total(USD)"
            DataGridView1.Columns(7).DataPropertyName = "total_amount_product_usd"
            DataGridView1.Columns(7).ReadOnly = True
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(7).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(8).Name = "total_amount_product_mxn"
            DataGridView1.Columns(8).HeaderText = "Total(MXN)"
            DataGridView1.Columns(8).DataPropertyName = "total_amount_product_mxn"
            DataGridView1.Columns(8).ReadOnly = True
            DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(8).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(9).Name = "purchase_order_detail_id"
            DataGridView1.Columns(9).HeaderText = "PO_OD_id"
            DataGridView1.Columns(9).DataPropertyName = "purchase_order_detail_id"
            DataGridView1.Columns(9).ReadOnly = True
            DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(9).Visible = False

            DataGridView1.Columns(10).Name = "purchase_order_status_id"
            DataGridView1.Columns(10).HeaderText = "status_id"
            DataGridView1.Columns(10).DataPropertyName = "purchase_order_status_id"
            DataGridView1.Columns(10).ReadOnly = True
            DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(10).Visible = False

            DataGridView1.Columns(11).Name = "status_name"
            DataGridView1.Columns(11).HeaderText = "Estatus"
            DataGridView1.Columns(11).DataPropertyName = "status_name"
            DataGridView1.Columns(11).ReadOnly = True
            DataGridView1.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DataGridView1.DataSource = _MyDataSet.Tables(0)

            ' Statuses come from the receive button below: 2 when the received quantity equalled
            ' the ordered one, 3 otherwise. For example, ordered 10 and received 8 gives 3 and a
            ' red row, while 10 of 10 gives 2 and a green row locked against edits.
            For i As Integer = 0 To DataGridView1.Rows.Count - 1 Step +1
                If DataGridView1.Rows(i).Cells("purchase_order_status_id").Value = 3 Then
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                End If

                If DataGridView1.Rows(i).Cells("purchase_order_status_id").Value = 2 Then
                    DataGridView1.Rows(i).ReadOnly = True
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                End If
            Next

        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        '----------------------------------------------------------------------------------------------------
        'PROCESO1 CONFIRMAR LA RECEPCION DEL CONTENEDOR

        Dim command = New MySqlCommand
        ' nbrContainerTxt holds cont_id as text, so this reads the stored customs number for the
        ' same container the grid shows.
        command.CommandText = "SELECT nbr_pediment FROM container WHERE container_id = '" & nbrContainerTxt.Text & "' LIMIT 1"
        Dim nbrPediment As String = ModelMain._execScalar(command)

        WarehousePurchaseOrderConfirmReception.nbr_pedimentConfirm = nbrPediment
        ' ShowDialog blocks until the dialog closes, so result is checked only after the user
        ' answers.
        WarehousePurchaseOrderConfirmReception.ShowDialog()
        If result = 0 Then
            nbrPediment = InputBox("Ingresar el No. de pedimento correcto", "No. Pedimento")
            ' Cancelling the prompt or leaving it blank ends the process with nothing written.
            If nbrPediment.Length = 0 Then
                Exit Sub
            Else
                WarehousePurchaseOrderConfirmReception.nbr_pedimentConfirm = nbrPediment
                WarehousePurchaseOrderConfirmReception.ShowDialog()
                ' The corrected number is saved after the second dialog whether or not that dialog
                ' confirmed it. The result check below only decides whether receiving continues.
                command.CommandText = "UPDATE container SET nbr_pediment = @nbr_pediment WHERE container_id = '" & cont_id & "'"
                command.Parameters.AddWithValue("@nbr_pediment", nbrPediment)
                ModelMain._InsertUpdateData(command)
            End If
        End If
        '----------------------------------------------------------------------------------------------------
        'PROCESO2 SELECCIONAR EL ALMACEN ESTO REGLARA EL SURTIDO
        If result = 0 Then
            Exit Sub
        End If

        '----------------------------------------------------------------------------------------------------

        Dim typeMovement As Integer = 2 'Entrada Oc
        Dim sku, end_qty, po_id, po_od_id, reference As String
        ' The location dialog is what sets location_id here; if it is still zero afterwards,
        ' nothing was chosen.
        WarehousePurchaseOrderRecLocationList.ShowDialog()
        If location_id = 0 Then
            MsgBox("No se selecciono ningun almacen", MsgBoxStyle.Critical, "Error")
            Exit Sub
        Else
            Dim quantity, quantityRec, poStatusId As Integer
            ' Copied once, so every row in the loop posts to the same location.
            Dim _locationId As Integer = location_id
            For i As Integer = 0 To DataGridView1.Rows.Count - 1 Step +1
                sku = DataGridView1.Rows(i).Cells("product_id").Value
                po_od_id = DataGridView1.Rows(i).Cells("purchase_order_detail_id").Value
                quantity = DataGridView1.Rows(i).Cells("quantity").Value
                quantityRec = DataGridView1.Rows(i).Cells("quantity_rec").Value
                reference = DataGridView1.Rows(i).Cells("unit_cost_tax_exc_mxn").Value
                poStatusId = DataGridView1.Rows(i).Cells("purchase_order_status_id").Value

                po_id = DataGridView1.Rows(i).Cells("purchase_order_id").Value


                ' The check runs inside the loop. Rows before the first zero or negative QtyRec
                ' have already been posted to stock and had their status set when the loop stops,
                ' and the container status is left unchanged.
                If quantityRec <= 0 Then
                    MsgBox("No puede recibir cantidades en CERO o negativas", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End If

                ' Posts quantityRec units of sku into _locationId, tied to the order and its
                ' detail line. The remaining arguments are fixed literals.
                ModelStock._ProductStockUpdate(sku, quantityRec, 1, po_id, po_od_id, 19, _locationId, "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0", "0", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00")
                If quantity = quantityRec Then
                    ModelPurchase._updReceptionPurchaseOrderRowStatus(po_id, po_od_id, 2, quantityRec)
                Else
                    reference = 0
                    ModelPurchase._updReceptionPurchaseOrderRowStatus(po_id, po_od_id, 3, quantityRec)
                End If
            Next

            ' Reached only after every row was posted without hitting the zero-quantity stop.
            command.CommandText = "UPDATE container SET status_id = '5' WHERE container_id = '" & nbrContainerTxt.Text & "'"
            ModelMain._InsertUpdateData(command)

            MsgBox("Se recibieron correctamente los productos", MsgBoxStyle.Information, "Orden Surtida")
            ' Disposing closes the form, so the grid is not reloaded to show the new statuses.
            Me.Dispose()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub

    Private Sub WarehousePurchaseOrderForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' The call passes nothing from this form.
        ModelPurchase._sendEmail()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Only double-clicks on the sellerSKU column open the product form. The form is keyed by
        ' the row's product_id, not by the seller SKU that was clicked.
        If e.ColumnIndex = 1 Then
            Dim value As String = DataGridView1.CurrentRow.Cells("product_id").Value
            ProductFormfrm.TXTProductID.Text = value
            ' Modal, so this form waits until the product form closes.
            ProductFormfrm.ShowDialog()
        End If
    End Sub
End Class
