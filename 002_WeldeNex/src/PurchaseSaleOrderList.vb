' Lists sale order lines from a MySQL view so they can be acted on in bulk in a Windows Forms
' grid. The Load handler fills three filter combos. Each combo has a leading row with id 0, and
' the search reads 0 as no filter. _SearchPurchaseDeliveryOrderList builds the SQL from those
' combos, the keyword box and the radio buttons. It runs the query through ModelMain._GetDataSet
' and lays out a fixed set of bound columns behind a leading checkbox column named chk. The select
' links, the Button1 bulk action and the Button5 export act only on rows whose chk cell is ticked,
' so a search must run first to create that column.
Imports MySql.Data.MySqlClient
Imports System.IO
Public Class PurchaseSaleOrderList
    ''' <summary>
    ''' Warehouse chosen for the Dropshipping action. Button1_Click reads it after the warehouse
    ''' list dialog closes and stops if it is still 0. In the shown code only its declaration
    ''' assigns it.
    ''' </summary>
    Public warehouse_id As Integer = 0
    ''' <summary>
    ''' Each combo gets a table whose first union row carries id 0 and a placeholder text. ORDER BY
    ''' 2 sorts the whole union by name, so SelectedIndex 0 picks whichever row sorts first.
    ''' </summary>
    Private Sub PurchaseSaleOrderList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim _MysqlCommand As New MySqlCommand

        '**************Cargamos Combos
        'Proveedor
        _MysqlCommand.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"

        Dim ds_supplier_list As DataSet = ModelMain._GetDataSet(_MysqlCommand, "ds_supplier_list")
        With Me.CBSupplier_id
            .DataSource = ds_supplier_list.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With
        'Canales
        _MysqlCommand = New MySqlCommand
        ' GROUP BY customer_name gives one entry per customer name, taken only from orders with
        ' sale_order_type_id 1. Customers without such orders do not appear in this filter.
        _MysqlCommand.CommandText = "SELECT 0 AS 'customer_id', '--Todos--' AS 'customer_name' UNION SELECT customer_id,customer_name FROM v_getSaleOrderHeaderList WHERE 1=1 AND (sale_order_type_id = 1) GROUP BY customer_name ORDER BY 2;"
        Dim ds_channel As DataSet = ModelMain._GetDataSet(_MysqlCommand, "ds_channel_list")
        With Me.CustomerIdCB
            .DataSource = ds_channel.Tables(0)
            .DisplayMember = "customer_name"
            .ValueMember = "customer_id"
            .SelectedIndex = 0
        End With
        'Tipo de Orden
        _MysqlCommand.CommandText = "SELECT 0 AS 'sale_order_type_id', '--Todos--' AS 'order_sale_name' UNION SELECT sale_order_type_id,order_sale_name FROM sale_order_type ORDER BY 2;"
        ' The command object is reused with only its text replaced. It carries no parameters, so
        ' nothing from the channel query carries over.
        Dim ds_tipo_orden As DataSet = ModelMain._GetDataSet(_MysqlCommand, "ds_sale_order_type_list")
        With Me.OrderTypeCB
            .DataSource = ds_tipo_orden.Tables(0)
            .DisplayMember = "order_sale_name"
            .ValueMember = "sale_order_type_id"
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Runs the search with whatever the filter controls hold at the moment of the click.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _SearchPurchaseDeliveryOrderList()
    End Sub

    ''' <summary>
    ''' Builds one SELECT, appends an AND clause for each active filter, then rebuilds the grid
    ''' columns from scratch. Button1_Click also calls it after a merchant bulk action so the grid
    ''' shows the state after the updates.
    ''' </summary>
    Public Sub _SearchPurchaseDeliveryOrderList()
        ' SelectedValue is the combo's ValueMember id. Its string form converts implicitly to
        ' Integer, so the placeholder row yields 0 and its clause is skipped below.
        Dim _CustomerId As Integer = Me.CustomerIdCB.SelectedValue.ToString
        Dim _SupplierId As Integer = Me.CBSupplier_id.SelectedValue.ToString
        ' Fixed at 1, so the status clause further down is added on every search.
        Dim _SaleOrderStatusId As Integer = 1
        Dim _SaleOrderTypeId As Integer = Me.OrderTypeCB.SelectedValue.ToString
        Dim _SearchKeyword As String = Me.SearchTxt.Text
        Dim _ds As DataSet
        Dim _MySqlcommand As New MySqlCommand

        ' Clearing first means a search with no results leaves an empty grid instead of the
        ' previous rows.
        Me.DataGridView1.Columns.Clear()
        Me.DataGridView1.DataSource = Nothing
        Mdiparent1.MDIMessage_lbl.Text = "Ejecutando query..."

        ' Adds three stock sums per product line. qty_available_mkz covers warehouses 1 and 28,
        ' and qty_available covers 1, 28 and 11; both are limited to warehouse type 1 and location
        ' types 1 and 6. qty_available_almex reads product_location at location 4. SUM over no
        ' matching rows gives NULL, not 0.
        _MySqlcommand.CommandText = "SELECT a.*,
	                            (
		                            SELECT
			                            sum(`pi_x2`.`quantity`)
		                            FROM
			                            `mu_v_product_to_location` `pi_x2`
		                            WHERE
			                            (
				                            (
					                            `pi_x2`.`warehouse_type_id` = 1
				                            )
				                            AND (
					                            `pi_x2`.`location_type_id` IN (1, 6)
				                            )
				                            AND (
					                            `pi_x2`.`warehouse_id` IN (1, 28)
				                            )
				                            AND (
					                            `pi_x2`.`product_id` = `a`.`product_id`
				                            )
			                            )
	                            ) AS `qty_available_mkz`,
	                            (
		                            SELECT
			                            sum(`pi_x5`.`quantity`)
		                            FROM
			                            `product_location` `pi_x5`
		                            WHERE
			                            (
				                            (
					                            `pi_x5`.`product_id` = `a`.`product_id`
				                            )
				                            AND (`pi_x5`.`location_id` = 4)
			                            )
	                            ) AS `qty_available_almex`,
	                            (
		                            SELECT
			                            sum(`pi_x6`.`quantity`)
		                            FROM
			                            `mu_v_product_to_location` `pi_x6`
		                            WHERE
			                            (
				                            (
					                            `pi_x6`.`warehouse_type_id` = 1
				                            )
				                            AND (
					                            `pi_x6`.`location_type_id` IN (1, 6)
				                            )
				                            AND (
					                            `pi_x6`.`warehouse_id` IN (1, 28, 11)
				                            )
				                            AND (
					                            `pi_x6`.`product_id` = `a`.`product_id`
				                            )
			                            )
	                            ) AS `qty_available` 
                            FROM mu_v_bitacoraventas_reload as a WHERE 1=1"

        '********************CAMBIOS VALIDOS 28112022
        'Buscador
        If Len(_SearchKeyword) > 3 Then
            ' Only keywords longer than three characters are applied. "1234" must equal one of the
            ' three id columns, or appear inside sku, product name or tracking number through
            ' "%1234%". "123" adds no clause at all.
            _MySqlcommand.CommandText &= " AND (a.sale_order_id = @search_keyword OR a.purchase_order_id = @search_keyword OR a.reference_order_number = @search_keyword OR a.seller_sku like @search_like OR a.product_name like @search_like OR a.tracking_number like @search_like)"
            _MySqlcommand.Parameters.AddWithValue("@search_keyword", _SearchKeyword)
            _MySqlcommand.Parameters.AddWithValue("@search_like", "%" & _SearchKeyword & "%")
        End If

        'Cliente
        If _CustomerId <> 0 Then
            ' The ids are Integers, so they are appended as plain numbers. A 0 from the
            ' placeholder row never reaches here.
            _MySqlcommand.CommandText &= " AND (a.customer_id = " & _CustomerId & ")"
        End If

        'Proveedor
        If _SupplierId <> 0 Then
            _MySqlcommand.CommandText &= " AND (a.supplier_id = " & _SupplierId & ")"
        End If

        'Estado
        If _SaleOrderStatusId <> 0 Then
            _MySqlcommand.CommandText &= " AND (a.sale_order_status_id = " & _SaleOrderStatusId & ")"
        End If

        'Tipo
        If _SaleOrderTypeId <> 0 Then
            _MySqlcommand.CommandText &= " AND (a.sale_order_type_id = " & _SaleOrderTypeId & ")"
        End If


        'Inventario
        If Me.Inventory1RB.Checked = True Then
            ' "With stock" keeps lines whose qty_available sum is above 0. The subquery is
            ' repeated because MySQL cannot use a select-list alias in WHERE. A NULL sum compares
            ' as unknown, so products with no matching location rows drop out under this option
            ' and the next one alike. With neither option checked, no stock clause is added.
            _MySqlcommand.CommandText &= " AND ((SELECT
			sum(`pi_x6`.`quantity`)
		FROM
			`mu_v_product_to_location` `pi_x6`
		WHERE
			(
				(
					`pi_x6`.`warehouse_type_id` = 1
				)
				AND (
					`pi_x6`.`location_type_id` IN (1, 6)
				)
				AND (
					`pi_x6`.`warehouse_id` IN (1, 28, 11)
				)
				AND (
					`pi_x6`.`product_id` = `a`.`product_id`
				)
			)) > 0)"
        ElseIf Me.Inventory0RB.Checked = True Then
            ' The mirror case keeps lines whose sum is 0 or negative.
            _MySqlcommand.CommandText &= " AND ((SELECT
			sum(`pi_x6`.`quantity`)
		FROM
			`mu_v_product_to_location` `pi_x6`
		WHERE
			(
				(
					`pi_x6`.`warehouse_type_id` = 1
				)
				AND (
					`pi_x6`.`location_type_id` IN (1, 6)
				)
				AND (
					`pi_x6`.`warehouse_id` IN (1, 28, 11)
				)
				AND (
					`pi_x6`.`product_id` = `a`.`product_id`
				)
			)) <=0 )"
        End If

        'SO
        If ConOCRB.Checked Then
            ' With a purchase order set, only lines with a purchase_order_id are kept. The other
            ' radio keeps lines without one, and with neither checked both kinds stay.
            _MySqlcommand.CommandText &= " AND (a.purchase_order_id is not null)"
        ElseIf SinOCRB.Checked Then
            _MySqlcommand.CommandText &= " AND (a.purchase_order_id is null)"
        End If
        '***********************************************************


        _MySqlcommand.CommandText &= " AND (a.supplier_id <> 54)"
        ' These exclusions are added on every search regardless of the filter controls.
        _MySqlcommand.CommandText &= " AND (a.product_id <> 30100)"
        ' Sorts by the second column of a.* as the view defines it, not by a grid column.
        _MySqlcommand.CommandText &= " ORDER BY 2"

        ' Only Tables(0) of the returned data set is used below.
        _ds = ModelMain._GetDataSet(_MySqlcommand, "ds_orderlist")
        Dim _num_reg As Integer = _ds.Tables(0).Rows.Count
        ' With no rows, the grid stays cleared and the caption shows 0. The status label resets
        ' and a critical (16) OK-only message box appears before the return.
        If _num_reg <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            Mdiparent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", 0 + 16, "Sin resultados")
            Return
        End If

        GroupBox2.Text = "Resultado: " & _num_reg & " registros"
        ' With autogeneration off, only the columns defined below appear, each bound to a data
        ' column through DataPropertyName. Data columns without a match, such as qty_available and
        ' qty_available_almex, stay hidden.
        DataGridView1.AutoGenerateColumns = False
        ' 25 text columns plus the checkbox inserted at index 0 make 26 columns, indices 0 to 25.
        ' That is why the last column configured below is Columns(25).
        DataGridView1.ColumnCount = 25

        ' The checkbox column is unbound, so its cells start as Nothing. The handlers below treat
        ' Nothing as unticked because it converts to False.
        Dim _chk As New DataGridViewCheckBoxColumn
        _chk.HeaderText = ""
        _chk.Width = 25
        _chk.Name = "chk"
        Me.DataGridView1.Columns.Insert(0, _chk)

        ' These Name values are the keys used in Cells(...) lookups by Button1_Click and in the
        ' export header. Renaming one here changes what those handlers read or write.
        DataGridView1.Columns(1).Name = "sale_order_id"
        DataGridView1.Columns(1).HeaderText = "#SO_iD"
        DataGridView1.Columns(1).DataPropertyName = "sale_order_id"
        DataGridView1.Columns(1).Width = 60
        DataGridView1.Columns(1).ReadOnly = True

        DataGridView1.Columns(2).Name = "status_name"
        DataGridView1.Columns(2).HeaderText = "EstatusMerchant"
        DataGridView1.Columns(2).DataPropertyName = "status_name"
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(2).Width = 50

        DataGridView1.Columns(3).Name = "shipping_status"
        DataGridView1.Columns(3).HeaderText = "EstatusCanal"
        DataGridView1.Columns(3).DataPropertyName = "shipping_status"
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(3).Width = 50

        DataGridView1.Columns(4).Name = "reference_order_number"
        DataGridView1.Columns(4).HeaderText = "OrdenCanal"
        DataGridView1.Columns(4).DataPropertyName = "reference_order_number"
        DataGridView1.Columns(4).Width = 70
        DataGridView1.Columns(4).ReadOnly = True

        DataGridView1.Columns(5).Name = "product_id"
        DataGridView1.Columns(5).HeaderText = "SKU"
        DataGridView1.Columns(5).DataPropertyName = "product_id"
        DataGridView1.Columns(5).Width = 50
        DataGridView1.Columns(5).ReadOnly = True

        DataGridView1.Columns(6).Name = "seller_sku"
        DataGridView1.Columns(6).HeaderText = "SellerSku"
        DataGridView1.Columns(6).DataPropertyName = "seller_sku"
        DataGridView1.Columns(6).Width = 70
        DataGridView1.Columns(6).ReadOnly = True

        DataGridView1.Columns(7).Name = "cost_tax_inc"
        DataGridView1.Columns(7).HeaderText = "CostoU.(c/IVA)"
        DataGridView1.Columns(7).DataPropertyName = "cost_tax_inc"
        DataGridView1.Columns(7).Width = 40
        DataGridView1.Columns(7).ReadOnly = True

        DataGridView1.Columns(8).Name = "product_name"
        DataGridView1.Columns(8).HeaderText = "Item"
        DataGridView1.Columns(8).DataPropertyName = "product_name"
        DataGridView1.Columns(8).ReadOnly = True
        DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridView1.Columns(8).Resizable = DataGridViewTriState.True

        DataGridView1.Columns(9).Name = "supplier_name"
        DataGridView1.Columns(9).HeaderText = "Proveedor"
        DataGridView1.Columns(9).DataPropertyName = "supplier_name"
        DataGridView1.Columns(9).ReadOnly = True
        DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridView1.Columns(9).Resizable = DataGridViewTriState.True

        DataGridView1.Columns(10).Name = "quantity"
        DataGridView1.Columns(10).HeaderText = "Cant"
        DataGridView1.Columns(10).DataPropertyName = "quantity"
        DataGridView1.Columns(10).Width = 30
        DataGridView1.Columns(10).ReadOnly = True

        ' Inv shows qty_available_mkz, which excludes warehouse 11. The stock radios test
        ' qty_available, which includes it. A product with nothing in 1 and 28 but 5 in 11 passes
        ' "with stock" yet shows an empty or zero Inv here.
        DataGridView1.Columns(11).Name = "qty_available_mkz"
        DataGridView1.Columns(11).HeaderText = "Inv"
        DataGridView1.Columns(11).DataPropertyName = "qty_available_mkz"
        DataGridView1.Columns(11).Width = 30
        DataGridView1.Columns(11).ReadOnly = True

        DataGridView1.Columns(12).Name = "unit_price_tax_inc"
        DataGridView1.Columns(12).HeaderText = "PVP"
        DataGridView1.Columns(12).DataPropertyName = "unit_price_tax_inc"
        DataGridView1.Columns(12).Width = 30
        DataGridView1.Columns(12).ReadOnly = True


        DataGridView1.Columns(13).Name = "user_name"
        DataGridView1.Columns(13).HeaderText = "Usuario"
        DataGridView1.Columns(13).DataPropertyName = "user_name"
        DataGridView1.Columns(13).Width = 70
        DataGridView1.Columns(13).ReadOnly = True

        DataGridView1.Columns(14).Name = "date_add"
        DataGridView1.Columns(14).HeaderText = "FechaCreacion"
        DataGridView1.Columns(14).DataPropertyName = "date_add"
        DataGridView1.Columns(14).Width = 70
        DataGridView1.Columns(14).ReadOnly = True

        DataGridView1.Columns(15).Name = "customer_name"
        DataGridView1.Columns(15).HeaderText = "Cliente"
        DataGridView1.Columns(15).DataPropertyName = "customer_name"
        DataGridView1.Columns(15).Width = 70
        DataGridView1.Columns(15).ReadOnly = True

        DataGridView1.Columns(16).Name = "carrier_name"
        DataGridView1.Columns(16).HeaderText = "Paqueteria"
        DataGridView1.Columns(16).DataPropertyName = "carrier_name"
        DataGridView1.Columns(16).Width = 70
        DataGridView1.Columns(16).ReadOnly = True

        DataGridView1.Columns(17).Name = "purchase_order_id"
        DataGridView1.Columns(17).HeaderText = "#PO_iD"
        DataGridView1.Columns(17).DataPropertyName = "purchase_order_id"
        DataGridView1.Columns(17).Width = 70
        DataGridView1.Columns(17).ReadOnly = True

        DataGridView1.Columns(18).Name = "purchase_line_status_id"
        DataGridView1.Columns(18).HeaderText = "#PO_Estatus"
        DataGridView1.Columns(18).DataPropertyName = "purchase_line_status_id"
        DataGridView1.Columns(18).Width = 70
        DataGridView1.Columns(18).ReadOnly = True

        DataGridView1.Columns(19).Name = "sale_order_detail_id"
        DataGridView1.Columns(19).HeaderText = "Linea"
        DataGridView1.Columns(19).DataPropertyName = "sale_order_detail_id"
        DataGridView1.Columns(19).Width = 70
        DataGridView1.Columns(19).ReadOnly = True

        DataGridView1.Columns(20).Name = "warehouse_name"
        DataGridView1.Columns(20).HeaderText = "Almacen"
        DataGridView1.Columns(20).DataPropertyName = "warehouse_name"
        DataGridView1.Columns(20).Width = 70
        DataGridView1.Columns(20).ReadOnly = True

        DataGridView1.Columns(21).Name = "shipping_recipient"
        DataGridView1.Columns(21).HeaderText = "ShippingRecipient"
        DataGridView1.Columns(21).DataPropertyName = "shipping_recipient"
        DataGridView1.Columns(21).Width = 10
        DataGridView1.Columns(21).ReadOnly = True
        DataGridView1.Columns(21).Visible = False

        DataGridView1.Columns(22).Name = "customer_id"
        DataGridView1.Columns(22).HeaderText = "CustomerId"
        DataGridView1.Columns(22).DataPropertyName = "customer_id"
        DataGridView1.Columns(22).Width = 10
        DataGridView1.Columns(22).ReadOnly = True
        DataGridView1.Columns(22).Visible = False

        DataGridView1.Columns(23).Name = "shipping_recipient"
        DataGridView1.Columns(23).HeaderText = "ShippingRecipient"
        DataGridView1.Columns(23).DataPropertyName = "shipping_recipient"
        DataGridView1.Columns(23).Width = 10
        DataGridView1.Columns(23).ReadOnly = True
        DataGridView1.Columns(23).Visible = False

        DataGridView1.Columns(24).Name = "shipping_id_number"
        DataGridView1.Columns(24).HeaderText = "shipping_id_number"
        DataGridView1.Columns(24).DataPropertyName = "shipping_id_number"
        DataGridView1.Columns(24).Width = 10
        DataGridView1.Columns(24).ReadOnly = True
        DataGridView1.Columns(24).Visible = False

        DataGridView1.Columns(25).Name = "tracking_number"
        DataGridView1.Columns(25).HeaderText = "TrackingNumber"
        DataGridView1.Columns(25).DataPropertyName = "tracking_number"
        DataGridView1.Columns(25).Width = 70
        DataGridView1.Columns(25).ReadOnly = True

        ' Binding happens after the columns exist, so each column picks up its DataPropertyName
        ' match.
        DataGridView1.DataSource = _ds.Tables(0)
        DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
        Mdiparent1.MDIMessage_lbl.Text = "..."
    End Sub

    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        ' Ticks chk in every row from index 0 to Rows.Count - 1. With no rows, the loop body never
        ' runs.
        Dim _num_reg As Integer = DataGridView1.Rows.Count - 1
        For _i = 0 To _num_reg
            Me.DataGridView1.Rows(_i).Cells("chk").Value = True
        Next
    End Sub

    ''' <summary>
    ''' Counterpart of the select link that sets every chk cell back to False.
    ''' </summary>
    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        Dim _num_reg As Integer = DataGridView1.Rows.Count - 1
        For _i = 0 To _num_reg
            Me.DataGridView1.Rows(_i).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Colors the promise_date cell red for "Vencida", yellow for "Por Vencer" and white otherwise,
    ''' based on the row's timing cell. It acts only when the grid holds a column named timing, and
    ''' none of the columns the search defines carries that name.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

        ' RowIndex -1 is the header row, which has no data cells to read.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        '*********************TIMING**************************************
        If DataGridView1.Columns("timing") Is Nothing Then
            Exit Sub
        End If

        ' A DBNull timing leaves the promise_date color untouched.
        If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("timing").Value) Then
            Exit Sub
        End If

        Dim _timing As String = DataGridView1.Rows(e.RowIndex).Cells("timing").Value
        If _timing = "Vencida" Then
            DataGridView1.Rows(e.RowIndex).Cells("promise_date").Style.BackColor = Color.Red
        ElseIf _timing = "Por Vencer" Then
            DataGridView1.Rows(e.RowIndex).Cells("promise_date").Style.BackColor = Color.Yellow
        Else
            DataGridView1.Rows(e.RowIndex).Cells("promise_date").Style.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Applies the action chosen in ActionMerchantCB to every ticked row after a Yes/No
    ''' confirmation.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim _answer As Integer = MessageBox.Show("¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?", "Aviso", MessageBoxButtons.YesNo)
        ' 7 is DialogResult.No, so only No aborts and Yes goes on.
        If _answer = 7 Then
            Exit Sub
        End If

        ' SelectedItem is the list text itself, compared with "Dropshipping" and "Cancelar" below.
        ' Any other text, or Nothing, takes the merchant branch.
        Dim _sel_action As String = Me.ActionMerchantCB.SelectedItem
        Dim _sale_order_id As Integer
        Dim _sale_order_detail_id As Integer
        Dim _product_id As Integer
        Dim _quantity As Integer

        If _sel_action = "Dropshipping" Then
            '----------DROPSHIPPING---------'
            WarehouseDeliveryOrderListDropshippingWarehouseList.ShowDialog()
            ' The dialog is modal, so this check sees warehouse_id as it stands once the dialog
            ' has closed.
            If warehouse_id = 0 Then
                MsgBox("No se selecciono ningun almacen", 0 + 16, "Error")
                Exit Sub
            End If

            For _i = 0 To DataGridView1.Rows.Count - 1
                ' For each ticked row, the line status is set to 8 and the order is then marked as
                ' dropshipping with the chosen warehouse. An order with several ticked lines gets
                ' the order-level call once per line.
                If DataGridView1.Rows(_i).Cells("chk").Value Then
                    _sale_order_id = DataGridView1.Rows(_i).Cells("sale_order_id").Value
                    _sale_order_detail_id = DataGridView1.Rows(_i).Cells("sale_order_detail_id").Value
                    _product_id = DataGridView1.Rows(_i).Cells("product_id").Value
                    _quantity = DataGridView1.Rows(_i).Cells("quantity").Value
                    ModelSales._updSaleOrderStatus(_sale_order_id, _sale_order_detail_id, 8)
                    ModelSales._updSaleOrderDropshipping(_sale_order_id, warehouse_id)
                End If
            Next
            ' This branch does not rerun the search, so the grid keeps showing the rows as they
            ' were until the next search.
            MsgBox("Accion Terminada",, Nothing)
        Else
            '----------MERCHANT---------'
            For _i = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(_i).Cells("chk").Value Then
                    _sale_order_id = DataGridView1.Rows(_i).Cells("sale_order_id").Value
                    _sale_order_detail_id = DataGridView1.Rows(_i).Cells("sale_order_detail_id").Value
                    _product_id = DataGridView1.Rows(_i).Cells("product_id").Value
                    _quantity = DataGridView1.Rows(_i).Cells("quantity").Value
                    If _sel_action = "Asignar" Then

                    ElseIf _sel_action = "Cancelar" Then
                        ' Sets the line's status to 5 through ModelSales.
                        ModelSales._updSaleOrderStatus(_sale_order_id, _sale_order_detail_id, 5)
                    End If

                End If
            Next
            MsgBox("Accion Terminada",, Nothing)
            ' The refresh reruns the query with the current filter controls, so the grid reflects
            ' the database after the updates.
            _SearchPurchaseDeliveryOrderList()
        End If
    End Sub

    ''' <summary>
    ''' Writes the ticked rows to a semicolon-separated text file in _folder, then opens that
    ''' folder.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim _datetime As Date = Date.Now
        ' On Windows a path beginning with a backslash is rooted at the current drive.
        Dim _folder As String = "\MerchantExportRALVENOR"

        If Not Directory.Exists(_folder) Then
            Directory.CreateDirectory(_folder)
        End If

        ' The name holds the padded date and time to the second. File.CreateText overwrites an
        ' existing file of that name.
        Dim _creatfile As StreamWriter = File.CreateText(_folder & "\picking_" & _datetime.ToString("yyyyMMddHHmmss") & ".txt")
        Dim _Separator As String = ";"

        ' Every column is exported in grid order, including the chk column and the hidden ones.
        Dim _col_last As Integer = DataGridView1.Columns.Count - 1

        Dim _header_with_names As String = ""

        Dim _with_header As Boolean = True

        ' _with_header is set just above, so a header line is always written. It uses the column
        ' Name values, not the HeaderText captions.
        If _with_header = True Then
            'CABECERA' 'Primero leemos de la primera columna (INDEX 0) hasta la ultima
            For _i = 0 To _col_last
                'Si no es la ultima columna pega al final un separador
                _header_with_names += Replace(DataGridView1.Columns(_i).Name, _Separator, "",,, CompareMethod.Binary) & IIf(_i < _col_last, _Separator, "")
            Next
            _creatfile.WriteLine(_header_with_names)
        End If

        For _x As Integer = 0 To DataGridView1.Rows.Count - 1
            ' Cells(0) is the chk column inserted at index 0. Rows whose value is False or Nothing
            ' are skipped.
            If DataGridView1.Rows(_x).Cells(0).Value Then
                _header_with_names = ""
                For _y As Integer = 0 To _col_last
                    ' DBNull and Nothing cells are written as NA. Every value has its ";" removed
                    ' so it cannot split a field: "A;B" goes out as "AB". With three columns
                    ' holding 7, DBNull and "x", the line reads "7;NA;x", because IIf adds the
                    ' separator after each column but the last.
                    If IsDBNull(DataGridView1.Rows(_x).Cells(_y).Value) Or IsNothing(DataGridView1.Rows(_x).Cells(_y).Value) Then
                        _header_with_names += Replace("NA", _Separator, "",,, CompareMethod.Binary) & IIf(_y < _col_last, _Separator, "")
                    Else
                        _header_with_names += Replace(DataGridView1.Rows(_x).Cells(_y).Value.ToString, _Separator, "",,, CompareMethod.Binary) & IIf(_y < _col_last, _Separator, "")
                    End If
                Next
                _creatfile.WriteLine(_header_with_names)

            End If
        Next

        ' Closing flushes the buffered writer; without it the last lines may not reach the file.
        _creatfile.Close()

        MsgBox("Se exporto correctamente",, Nothing)
        ' On Unix the folder path is quoted, its backslashes turned into slashes, and passed to
        ' xdg-open. On other platforms the folder path goes to Process.Start as is.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & _folder.Replace("\", "/") & """") Else Process.Start(_folder)
        Return
    End Sub
End Class
