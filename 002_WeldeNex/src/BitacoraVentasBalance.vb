Imports MySql.Data.MySqlClient
Public Class BitacoraVentasBalance

    ''' <summary>
    ''' Fills the five filter controls and sets the default date window. Each list query UNIONs a
    ''' placeholder row with the real rows, and the search code later treats that placeholder value
    ''' as "no filter".
    ''' </summary>
    Private Sub BitacoraVentasBalance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand

        ' The placeholder supplier row carries id 0. The search skips the supplier filter when
        ' that row is the only selection. ORDER BY 2 sorts the combined rows by name.
        cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        Dim ds As DataSet = _GetDataSet(cmd, "ds_supplier_list")
        With SupplierIdLB
            .DataSource = ds.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            ' Index 0 is the first row after sorting, so the list starts with a selection.
            .SelectedIndex = 0
        End With

        ' A fresh command is created here. The later lists reuse this same object and only swap
        ' CommandText, which works because none of these queries take parameters.
        cmd = New MySqlCommand
        ' Customers come only from orders of type 1 added in the last month, grouped by name so
        ' each name appears once. A customer with no such recent order cannot be picked here.
        ' Unlike the other lists, this one gets no SelectedIndex.
        cmd.CommandText = "SELECT 0 AS 'customer_id', '--Todos--' AS 'customer_name' UNION SELECT customer_id,customer_name FROM v_getSaleOrderHeaderList WHERE 1=1 AND (sale_order_type_id = 1) AND (date_add>=CURDATE() + INTERVAL '-1' MONTH) GROUP BY customer_name ORDER BY 2;"
        Dim ds1 As DataSet = _GetDataSet(cmd, "ds_channel_list")
        With CustomerIdLB
            .DataSource = ds1.Tables(0)
            .DisplayMember = "customer_name"
            .ValueMember = "customer_id"
        End With

        cmd.CommandText = "SELECT 0 AS 'sale_order_status_id', '--Todos--' AS 'status_name' UNION SELECT sale_order_status_id,status_name FROM sale_order_status ORDER BY 2;"
        Dim ds2 As DataSet = _GetDataSet(cmd, "ds_status_list")
        With StatusIdLB
            .DataSource = ds2.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "sale_order_status_id"
            .SelectedIndex = 0
        End With

        cmd.CommandText = "SELECT '--Todos--' AS 'status_name' UNION SELECT status_name FROM sale_mkp_status ORDER BY 1;"
        Dim ds3 As DataSet = _GetDataSet(cmd, "ds_status_list")
        With ChannelStatusLB
            .DataSource = ds3.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "status_name"
            .SelectedIndex = 0
        End With

        cmd.CommandText = "SELECT 0 AS 'sale_order_type_id', '--Todos--' AS 'order_sale_name' UNION SELECT sale_order_type_id,order_sale_name FROM sale_order_type ORDER BY 2;"
        Dim ds6 As DataSet = _GetDataSet(cmd, "ds_sale_order_type_list")
        With OrderTypeCB
            .DataSource = ds6.Tables(0)
            .DisplayMember = "order_sale_name"
            .ValueMember = "sale_order_type_id"
            .SelectedIndex = 0
        End With

        ' The window defaults to today through tomorrow. It only applies when chb_FilterByDate is
        ' checked.
        DateTimePicker1.Value = DateTime.Now.AddDays(0)
        DateTimePicker2.Value = DateTime.Now.AddDays(+1)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Each click runs a full new query. The checkbox marks from the previous result are
        ' discarded when the columns are rebuilt.
        _SearchWarehouseDeliveryOrderList()
    End Sub
    ''' metodo para buscar las ordenes para ser enviadas a almacen
    Sub _SearchWarehouseDeliveryOrderList()

        ' Both picker texts are parsed back to dates and reformatted as yyyy-MM-dd. In that form a
        ' plain string comparison orders dates correctly, which the start/end check relies on, and
        ' the strings can be placed straight into the SQL.
        Dim Startdate As DateTime = Convert.ToDateTime(DateTimePicker1.Text)
        Dim Strstartdate As String = String.Format("{0:yyyy-MM-dd}", Startdate)
        Dim Enddate As DateTime = Convert.ToDateTime(DateTimePicker2.Text)
        Dim Strenddate As String = String.Format("{0:yyyy-MM-dd}", Enddate)

        Dim CustomerIdLBItems As String = ""
        ' The list boxes are bound to DataTables, so each selected item is a row view and
        ' ItemArray(0) is its id column. Selecting ids 3 and 7 builds "3,7,", and the trim below
        ' leaves "3,7". With nothing selected the string stays empty and the filter is skipped
        ' later.
        For Each supitem In CustomerIdLB.SelectedItems()
            CustomerIdLBItems += supitem.Row.ItemArray(0) & ","
        Next
        If Len(CustomerIdLBItems) > 0 Then
            CustomerIdLBItems = CustomerIdLBItems.Substring(0, CustomerIdLBItems.Length - 1)
        End If

        Dim SupplierIdLBItems As String = ""
        For Each supitem In SupplierIdLB.SelectedItems()
            SupplierIdLBItems += supitem.Row.ItemArray(0) & ","
        Next
        If Len(SupplierIdLBItems) > 0 Then
            SupplierIdLBItems = SupplierIdLBItems.Substring(0, SupplierIdLBItems.Length - 1)
        End If

        Dim StatusIdLBItems As String = ""
        For Each supitem In StatusIdLB.SelectedItems()
            StatusIdLBItems += supitem.Row.ItemArray(0) & ","
        Next
        If Len(StatusIdLBItems) > 0 Then
            StatusIdLBItems = StatusIdLBItems.Substring(0, StatusIdLBItems.Length - 1)
        End If

        Dim ChannelStatusLBItems As String = ""
        For Each supitem In ChannelStatusLB.SelectedItems()
            ChannelStatusLBItems += supitem.Row.ItemArray(0) & "','"
        Next
        If Len(ChannelStatusLBItems) > 0 Then
            ChannelStatusLBItems = ChannelStatusLBItems.Substring(0, ChannelStatusLBItems.Length - 2)
        End If

        '1.-Create a Instance of MySqlCommand to store the Query
        Dim cmd As New MySqlCommand

        ' SelectedValue is the sale_order_type_id of the chosen row. Converting its text to
        ' Integer gives 0 for the placeholder, which turns the type filter off.
        Dim OrderTypeCBID As Integer = OrderTypeCB.SelectedValue.ToString
        Dim SearchTxt As String = Me.SearchTxt.Text
        ' Clean previous DataGrid and Data
        DataGridView1.Columns.Clear()
        ' Removing columns and source first means the layout is rebuilt from scratch on each
        ' search. A search that finds nothing leaves an empty grid.
        DataGridView1.DataSource = Nothing

        ' Every path that leaves this method after this point sets the status text back to "...".
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        ' The base query reads every view column and adds settlement amounts from
        ' sale_order_statement. The LEFT JOIN keeps lines with no statement, leaving their balance
        ' fields NULL. When mediation_status is non-empty, two correlated subqueries take the most
        ' recent return record for the same reference order number; otherwise the fixed values
        ' 'NA' and '0' are used. The trailing WHERE 1=1 lets each filter below be appended as "
        ' AND (...)".
        cmd.CommandText = "SELECT a.*,b.balance,b.charges,b.comission,b.shipping_charge,b.others,      
                            CASE WHEN (a.mediation_status<>'') THEN	
	                            (SELECT r.return_status_name FROM mu_v_returninfo AS r WHERE r.reference_order_number = a.reference_order_number ORDER BY r.date_created DESC LIMIT 1)
                            ELSE
	                            'NA'
                            END AS 'return_status_name',
                            CASE WHEN (a.mediation_status<>'') THEN	
	                            (SELECT r.id_return FROM mu_v_returninfo AS r WHERE r.reference_order_number = a.reference_order_number ORDER BY r.date_created DESC LIMIT 1)
                            ELSE
	                            '0'
                            END AS 'id_return'
                            FROM mu_v_bitacoraventas_light AS a 
                            LEFT JOIN sale_order_statement AS b ON b.reference_order_number = a.reference_order_number  WHERE 1=1"

        'Separamos los valores por comas para buscarlos en la lista
        If Len(SearchTxt) > 3 Then
            ' Only text longer than three characters becomes a filter. Each comma-separated piece
            ' gets its own parameter: "A1,B2" adds @sku0 and @sku1 and builds "@sku0,@sku1", which
            ' is used in all three IN lists. The whole text, commas included, feeds the three LIKE
            ' searches through @search.
            Dim sku_line As String = ""
            Dim sku_values As String() = SearchTxt.Split(","c)
            For p As Integer = 0 To sku_values.Length - 1
                sku_line &= If(p > 0, ",", "") & "@sku" & p
                cmd.Parameters.AddWithValue("@sku" & p, sku_values(p))
            Next
            cmd.Parameters.AddWithValue("@search", SearchTxt)
            cmd.CommandText &= " AND (a.sale_order_id in (" & sku_line & ") OR a.purchase_order_id in (" & sku_line & ") OR a.reference_order_number in (" & sku_line &
                                ") OR a.seller_sku like CONCAT('%', @search, '%') OR a.product_name like CONCAT('%', @search, '%') OR a.tracking_number like CONCAT('%', @search, '%'))"
        End If

        ' Dates are checked after the search parameters are added but before the query runs. A
        ' start after the end resets both pickers to today and ends without querying. Because of
        ' the yyyy-MM-dd form, comparing the strings compares the dates.
        If chb_FilterByDate.Checked Then
            If Strstartdate > Strenddate Then
                DateTimePicker1.Value = Today()
                DateTimePicker2.Value = Today()
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If
        Else
            ' "0" marks the date filter as off, and the date block further down tests for it.
            Strstartdate = "0"
            Strenddate = "0"
        End If

        ' The id filter is skipped when nothing is selected or when the whole list is exactly "0",
        ' that is, when only the placeholder row is selected.
        If Len(CustomerIdLBItems) > 0 And CustomerIdLBItems <> "0" Then
            cmd.CommandText &= " AND (a.customer_id in (" & CustomerIdLBItems & "))"
        End If

        ' Same rule as the customer filter: the placeholder supplier alone means no supplier
        ' condition.
        If Len(SupplierIdLBItems) > 0 And SupplierIdLBItems <> "0" Then
            cmd.CommandText &= " AND (a.supplier_id in (" & SupplierIdLBItems & "))"
        End If

        If Len(StatusIdLBItems) > 0 And StatusIdLBItems <> "0" Then
            cmd.CommandText &= " AND (a.sale_order_status_id in (" & StatusIdLBItems & "))"
        End If

        If OrderTypeCBID <> 0 Then
            ' The type id is an Integer, so it is appended as a number.
            cmd.CommandText &= " AND (a.sale_order_type_id = " & OrderTypeCBID & ")"
        End If

        If Len(ChannelStatusLBItems) > 0 And ChannelStatusLBItems <> "0" Then
            If ChannelStatusLBItems <> "--Todos--'" Then
                Dim statusParams As New List(Of String)
                For Each statusItem In ChannelStatusLB.SelectedItems()
                    ' statusParams.Count before Add is the next index, giving @status0, @status1
                    ' and so on. The value is then added under the name just appended.
                    statusParams.Add("@status" & statusParams.Count)
                    cmd.Parameters.AddWithValue(statusParams(statusParams.Count - 1), statusItem.Row.ItemArray(0))
                Next
                cmd.CommandText &= " AND (a.ml_shipping_status in (" & String.Join(",", statusParams) & "))"
            End If
        End If

        ' Both strings are "0" only when the date checkbox is off; otherwise they hold the
        ' reformatted dates.
        If Strstartdate <> "0" And Strenddate <> "0" Then
            ' When start and end are the same day, LIKE with the yyyy-MM-dd text matches any time
            ' on that day.
            If Strstartdate = Strenddate Then
                cmd.CommandText &= " AND (a.date_add like '%" & Strstartdate & "%')"
            Else
                ' The range runs up to, but not including, midnight after the end day, so the
                ' whole end day is included.
                cmd.CommandText &= " AND (a.date_add >= '" & Strstartdate & "' AND a.date_add < DATE_ADD('" & Strenddate & "', INTERVAL 1 DAY))"
            End If
        End If

        ' This exclusion is added to every search, whatever filters are set.
        cmd.CommandText &= " AND (a.product_id <> 30100)"
        ' Sorts by the second output column, which comes from a.* and so follows the view's column
        ' order.
        cmd.CommandText &= " ORDER BY 2"

        'Ejecutamos la funcion _GetDataSet()
        Dim ds As DataSet = _GetDataSet(cmd, "ds_orderlist")

        Dim ItemCount As Integer = ds.Tables(0).Rows.Count

        If ItemCount > 0 Then
            GroupBox2.Text = "Resultado: " & ItemCount & " registros"
            DataGridView1.AutoGenerateColumns = False
            ' Thirty-nine text columns are created first. Inserting the checkbox at index 0 shifts
            ' them to indices 1 through 39, giving 40 columns in all, which is why the settings
            ' below run from index 1 to 39.
            DataGridView1.ColumnCount = 39

            ' CheckBox
            Dim col_chk As New DataGridViewCheckBoxColumn
            col_chk.HeaderText = ""
            col_chk.Width = 25
            col_chk.Name = "chk"
            ' The checkbox column is named "chk" and is not bound to data. The select-all links
            ' and the export read or write it by that name, and its values are lost whenever a new
            ' search rebuilds the columns.
            DataGridView1.Columns.Insert(0, col_chk)

            ' Each column's Name is what the handlers use with Cells("..."), and DataPropertyName
            ' binds it to the result column of the same name.
            DataGridView1.Columns(1).Name = "count_items"
            DataGridView1.Columns(1).HeaderText = "#Items"
            DataGridView1.Columns(1).DataPropertyName = "count_items"
            DataGridView1.Columns(1).Width = 10
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(1).Visible = True

            ' Index 2 holds sale_order_id. The double-click handler opens the detail dialog only
            ' for this index, so moving this column changes which cell opens it.
            DataGridView1.Columns(2).Name = "sale_order_id"
            DataGridView1.Columns(2).HeaderText = "#SO_iD"
            DataGridView1.Columns(2).DataPropertyName = "sale_order_id"
            DataGridView1.Columns(2).Width = 60
            DataGridView1.Columns(2).ReadOnly = True


            DataGridView1.Columns(3).Name = "status_name"
            DataGridView1.Columns(3).HeaderText = "EstatusMerchant"
            DataGridView1.Columns(3).DataPropertyName = "status_name"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).Width = 50


            DataGridView1.Columns(4).Name = "ml_shipping_status"
            DataGridView1.Columns(4).HeaderText = "EstatusCanal"
            DataGridView1.Columns(4).DataPropertyName = "ml_shipping_status"
            DataGridView1.Columns(4).ReadOnly = True
            DataGridView1.Columns(4).Width = 50


            DataGridView1.Columns(5).Name = "reference_order_number"
            DataGridView1.Columns(5).HeaderText = "OrdenCanal"
            DataGridView1.Columns(5).DataPropertyName = "reference_order_number"
            DataGridView1.Columns(5).Width = 70
            DataGridView1.Columns(5).ReadOnly = True


            DataGridView1.Columns(6).Name = "product_id"
            DataGridView1.Columns(6).HeaderText = "SKU"
            DataGridView1.Columns(6).DataPropertyName = "product_id"
            DataGridView1.Columns(6).Width = 50
            DataGridView1.Columns(6).ReadOnly = True


            DataGridView1.Columns(7).Name = "seller_sku"
            DataGridView1.Columns(7).HeaderText = "SellerSku"
            DataGridView1.Columns(7).DataPropertyName = "seller_sku"
            DataGridView1.Columns(7).Width = 70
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


            DataGridView1.Columns(11).Name = "purchase_order_id"
            DataGridView1.Columns(11).HeaderText = "#PO_iD"
            DataGridView1.Columns(11).DataPropertyName = "purchase_order_id"
            DataGridView1.Columns(11).Width = 70
            DataGridView1.Columns(11).ReadOnly = True


            DataGridView1.Columns(12).Name = "purchase_line_status_id"
            DataGridView1.Columns(12).HeaderText = "#PO_Estatus"
            DataGridView1.Columns(12).DataPropertyName = "purchase_line_status_id"
            DataGridView1.Columns(12).Width = 70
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


            DataGridView1.Columns(17).Name = "tracking_number"
            DataGridView1.Columns(17).HeaderText = "TrackingNumber"
            DataGridView1.Columns(17).DataPropertyName = "tracking_number"
            DataGridView1.Columns(17).Width = 70
            DataGridView1.Columns(17).ReadOnly = True


            DataGridView1.Columns(18).Name = "sale_order_detail_id"
            DataGridView1.Columns(18).HeaderText = "Linea"
            DataGridView1.Columns(18).DataPropertyName = "sale_order_detail_id"
            DataGridView1.Columns(18).Width = 70
            DataGridView1.Columns(18).ReadOnly = True


            DataGridView1.Columns(19).Name = "warehouse_name"
            DataGridView1.Columns(19).HeaderText = "Almacen"
            DataGridView1.Columns(19).DataPropertyName = "warehouse_name"
            DataGridView1.Columns(19).Width = 70
            DataGridView1.Columns(19).ReadOnly = True

            ' Hidden columns such as this one still hold values for the detail dialog and the
            ' colouring. The export skips them because it only writes visible columns.
            DataGridView1.Columns(20).Name = "customer_id"
            DataGridView1.Columns(20).HeaderText = "CustomerId"
            DataGridView1.Columns(20).DataPropertyName = "customer_id"
            DataGridView1.Columns(20).Width = 10
            DataGridView1.Columns(20).ReadOnly = True
            DataGridView1.Columns(20).Visible = False

            DataGridView1.Columns(21).Name = "shipping_recipient"
            DataGridView1.Columns(21).HeaderText = "ShippingRecipient"
            DataGridView1.Columns(21).DataPropertyName = "shipping_recipient"
            DataGridView1.Columns(21).Width = 10
            DataGridView1.Columns(21).ReadOnly = True
            DataGridView1.Columns(21).Visible = False

            DataGridView1.Columns(22).Name = "shipping_id_number"
            DataGridView1.Columns(22).HeaderText = "CartNo."
            DataGridView1.Columns(22).DataPropertyName = "shipping_id_number"
            DataGridView1.Columns(22).Width = 10
            DataGridView1.Columns(22).ReadOnly = True
            DataGridView1.Columns(22).Visible = True


            DataGridView1.Columns(23).Name = "codebar"
            DataGridView1.Columns(23).HeaderText = "Barcode"
            DataGridView1.Columns(23).DataPropertyName = "codebar"
            DataGridView1.Columns(23).Width = 10
            DataGridView1.Columns(23).ReadOnly = True
            DataGridView1.Columns(23).Visible = False


            DataGridView1.Columns(24).Name = "product_avg_cost"
            DataGridView1.Columns(24).HeaderText = "CostoProm"
            DataGridView1.Columns(24).DataPropertyName = "product_avg_cost"
            DataGridView1.Columns(24).Width = 10
            DataGridView1.Columns(24).ReadOnly = True
            DataGridView1.Columns(24).Visible = True

            DataGridView1.Columns(25).Name = "unit_cost_tax_exc_last_rec"
            DataGridView1.Columns(25).HeaderText = "CostoUltEntrada"
            DataGridView1.Columns(25).DataPropertyName = "unit_cost_tax_exc_last_rec"
            DataGridView1.Columns(25).Width = 10
            DataGridView1.Columns(25).ReadOnly = True
            DataGridView1.Columns(25).Visible = True

            DataGridView1.Columns(26).Name = "purchase_unit_cost_tax_exc"
            DataGridView1.Columns(26).HeaderText = "CostoPO"
            DataGridView1.Columns(26).DataPropertyName = "purchase_unit_cost_tax_exc"
            DataGridView1.Columns(26).Width = 10
            DataGridView1.Columns(26).ReadOnly = True
            DataGridView1.Columns(26).Visible = True

            DataGridView1.Columns(27).Name = "purchase_unit_cost_discount"
            DataGridView1.Columns(27).HeaderText = "DescuentoPO"
            DataGridView1.Columns(27).DataPropertyName = "purchase_unit_cost_discount"
            DataGridView1.Columns(27).Width = 10
            DataGridView1.Columns(27).ReadOnly = True
            DataGridView1.Columns(27).Visible = True

            DataGridView1.Columns(28).Name = "is_kit"
            DataGridView1.Columns(28).HeaderText = "is_kit"
            DataGridView1.Columns(28).DataPropertyName = "is_kit"
            DataGridView1.Columns(28).Width = 10
            DataGridView1.Columns(28).ReadOnly = True
            DataGridView1.Columns(28).Visible = False

            DataGridView1.Columns(29).Name = "sale_order_status_id"
            DataGridView1.Columns(29).HeaderText = "sale_order_status_id"
            DataGridView1.Columns(29).DataPropertyName = "sale_order_status_id"
            DataGridView1.Columns(29).Width = 10
            DataGridView1.Columns(29).ReadOnly = True
            DataGridView1.Columns(29).Visible = False

            DataGridView1.Columns(30).Name = "supplier_id"
            DataGridView1.Columns(30).HeaderText = "supplier_id"
            DataGridView1.Columns(30).DataPropertyName = "supplier_id"
            DataGridView1.Columns(30).Width = 10
            DataGridView1.Columns(30).ReadOnly = True
            DataGridView1.Columns(30).Visible = False

            DataGridView1.Columns(31).Name = "sale_order_type_name"
            DataGridView1.Columns(31).HeaderText = "TipoVenta"
            DataGridView1.Columns(31).DataPropertyName = "sale_order_type_name"
            DataGridView1.Columns(31).Width = 10
            DataGridView1.Columns(31).ReadOnly = True
            DataGridView1.Columns(31).Visible = False

            DataGridView1.Columns(32).Name = "unit_price_tax_inc"
            DataGridView1.Columns(32).HeaderText = "PVPUnitario"
            DataGridView1.Columns(32).DataPropertyName = "unit_price_tax_inc"
            DataGridView1.Columns(32).Width = 10
            DataGridView1.Columns(32).ReadOnly = True
            DataGridView1.Columns(32).Visible = True

            DataGridView1.Columns(33).Name = "total_price_tax_inc"
            DataGridView1.Columns(33).HeaderText = "PVPTotal"
            DataGridView1.Columns(33).DataPropertyName = "total_price_tax_inc"
            DataGridView1.Columns(33).Width = 10
            DataGridView1.Columns(33).ReadOnly = True
            DataGridView1.Columns(33).Visible = True

            ' The five settlement columns come from the LEFT JOIN and are NULL for lines with no
            ' statement row.
            DataGridView1.Columns(34).Name = "balance"
            DataGridView1.Columns(34).HeaderText = "Balance"
            DataGridView1.Columns(34).DataPropertyName = "balance"
            DataGridView1.Columns(34).Width = 10
            DataGridView1.Columns(34).ReadOnly = True
            DataGridView1.Columns(34).Visible = True

            DataGridView1.Columns(35).Name = "charges"
            DataGridView1.Columns(35).HeaderText = "Cargos"
            DataGridView1.Columns(35).DataPropertyName = "charges"
            DataGridView1.Columns(35).Width = 10
            DataGridView1.Columns(35).ReadOnly = True
            DataGridView1.Columns(35).Visible = True

            DataGridView1.Columns(36).Name = "comission"
            DataGridView1.Columns(36).HeaderText = "Comision"
            DataGridView1.Columns(36).DataPropertyName = "comission"
            DataGridView1.Columns(36).Width = 10
            DataGridView1.Columns(36).ReadOnly = True
            DataGridView1.Columns(36).Visible = True

            DataGridView1.Columns(37).Name = "shipping_charge"
            DataGridView1.Columns(37).HeaderText = "Envios"
            DataGridView1.Columns(37).DataPropertyName = "shipping_charge"
            DataGridView1.Columns(37).Width = 10
            DataGridView1.Columns(37).ReadOnly = True
            DataGridView1.Columns(37).Visible = True

            DataGridView1.Columns(38).Name = "others"
            DataGridView1.Columns(38).HeaderText = "Otros"
            DataGridView1.Columns(38).DataPropertyName = "others"
            DataGridView1.Columns(38).Width = 10
            DataGridView1.Columns(38).ReadOnly = True
            DataGridView1.Columns(38).Visible = True

            ' mediation_status is the last column, at index 39. It drives the colour of the
            ' sale_order_id cell in CellFormatting.
            DataGridView1.Columns(39).Name = "mediation_status"
            DataGridView1.Columns(39).HeaderText = "mediation_status"
            DataGridView1.Columns(39).DataPropertyName = "mediation_status"
            DataGridView1.Columns(39).Width = 10
            DataGridView1.Columns(39).ReadOnly = True
            DataGridView1.Columns(39).Visible = True

            ' Binding after the columns exist fills them through their DataPropertyName.
            ' _getTotals runs after this so the rows are present.
            DataGridView1.DataSource = ds.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide

            MDIParent1.MDIMessage_lbl.Text = "..."

            _getTotals()
        Else
            GroupBox2.Text = "Resultado: 0"
            ' The total is reset so a figure from an earlier search does not stay on screen.
            TXTTotalAmount.Text = CDec(0).ToString("0,0.00")
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        End If

    End Sub
    ''' <summary>
    ''' Sums total_price_tax_inc over the rows currently in the grid, counting NULL cells as zero.
    ''' Rows holding 10.50, NULL and 4.25 give 14.75. The "0,0.00" format also adds thousands
    ''' separators, so 1234.5 shows as "1,234.50".
    ''' </summary>
    Private Sub _getTotals()
        Dim row_total As Decimal

        For l_rows As Integer = 0 To DataGridView1.Rows.Count - 1
            If IsDBNull(DataGridView1.Rows(l_rows).Cells("total_price_tax_inc").Value) Then
                row_total = row_total + 0
            Else
                ' The cell value is converted to Decimal by the addition.
                row_total = row_total + DataGridView1.Rows(l_rows).Cells("total_price_tax_inc").Value
            End If
        Next
        TXTTotalAmount.Text = row_total.ToString("0,0.00")
    End Sub

    ''' <summary>
    ''' Checks every row's "chk" box, marking all rows for export. It needs the columns built by a
    ''' search.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        For l_DataGridViewRows As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(l_DataGridViewRows).Cells("chk").Value = True
        Next
    End Sub
    ''' <summary>
    ''' Clears every row's "chk" box, so the export writes only the header.
    ''' </summary>
    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        For l_DataGridViewRows As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(l_DataGridViewRows).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Writes the checked rows to a semicolon-separated text file in the \SeldaDor folder and then
    ''' opens that folder. The header and each row include only visible columns, so hidden ones such
    ''' as customer_id never reach the file. The "chk" column is visible and is exported too. The
    ''' file name carries a timestamp down to the second.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        'Get Date For Label
        Dim lbd_MoveDate As DateTime = DateTime.Now
        'Specify a "CurrentDirectory"
        Dim DirName As String = "\SeldaDor"

        ' Determine if the same file or subdirectory already exists. 
        If System.IO.Directory.Exists(DirName) = False Then
            ' The path has no drive letter, so on Windows it resolves against the root of the
            ' current drive. The folder is created when missing.
            System.IO.Directory.CreateDirectory(DirName)
        End If

        'Concatenate a file Name
        Dim SW As System.IO.StreamWriter = System.IO.File.CreateText(DirName & "\bitacora_ventas_balance_" & lbd_MoveDate.ToString("yyyyMMddHHmmss") & ".txt")
        'Change the delimetter according to what you use mine is ";" 
        Dim delim As String = ";"
        Dim l_ExportData As String

        'Index of the last column
        Dim ColsNums As Integer = (DataGridView1.Columns.Count - 1)


        '1-Create and Write Header Data

        Dim l_ExportHeaderData As String = ""
        ' isIn is always True here, so the header line is always written.
        Dim isIn As Boolean = True

        'This is a verify if you want Header from DataGridView ColumnName , True for yes False for no

        If isIn Then
            ' A delimiter follows each visible name except the one at the last index. Because the
            ' last column is visible, header lines do not end with ';'.
            For c = 0 To ColsNums
                'Evaluate if the column visible is true
                If DataGridView1.Columns(c).Visible = True Then
                    ' Any ';' inside a column name is removed so it cannot add an extra field.
                    l_ExportHeaderData += Replace(DataGridView1.Columns(c).Name, delim, "") & IIf(c < ColsNums, delim, "")
                End If
            Next
            SW.WriteLine(l_ExportHeaderData)
        End If

        '2- Create and Write Rows Data

        'Loop throuhg each row in datagview
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            'Get only checked Row
            If DataGridView1.Rows(i).Cells(0).Value Then
                ' Only rows whose checkbox cell is True are written. A box that was never touched
                ' holds Nothing, which Visual Basic converts to False here.
                l_ExportData = ""
                'Loop throuhg each cell per row
                For cellCount As Integer = 0 To ColsNums
                    'Evaluate if the column visible is true
                    If DataGridView1.Columns(cellCount).Visible = True Then
                        'Validates if cell data is empty, add "NA" or anyother text
                        If (IsDBNull(DataGridView1.Rows(i).Cells(cellCount).Value) Or IsNothing(DataGridView1.Rows(i).Cells(cellCount).Value) = True) Then
                            ' An empty cell (DBNull or Nothing) is written as NA, so every row
                            ' keeps the same number of fields as the header.
                            l_ExportData += Replace("NA", delim, "") & IIf(cellCount < ColsNums, delim, "")
                            'Else add cell value
                        Else
                            Dim cellValue As String = DataGridView1.Rows(i).Cells(cellCount).Value.ToString()

                            ' Carriage returns and line feeds are stripped so each grid row stays
                            ' on one line of the file. The ';' removal below keeps a value from
                            ' splitting into two fields.
                            cellValue = cellValue.Replace(vbCr, "")
                            cellValue = cellValue.Replace(vbLf, "")

                            l_ExportData += Replace(cellValue, delim, "") & IIf(cellCount < ColsNums, delim, "")
                        End If
                    End If
                Next
                SW.WriteLine(l_ExportData)
            End If
        Next

        ' Closing flushes the writer; the file may be incomplete until this runs.
        SW.Close()

        MsgBox("Se exporto correctamente")
        ' On Unix the folder is opened with xdg-open after the backslash path is turned into
        ' "/SeldaDor". Elsewhere the path is passed to Process.Start, which opens it through the
        ' shell.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & "\SeldaDor".Replace("\", "/") & """") Else Process.Start("\SeldaDor")
    End Sub

    ''' <summary>
    ''' Double-clicking a cell in the sale_order_id column copies the current row into the
    ''' SaleOrderDetailForm default instance and shows it as a modal dialog. Other columns do
    ''' nothing. Fields that may be NULL get "NA", 0 or "" in place of the database value.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        'If user dblclick the VerDetalle
        If e.ColumnIndex = 2 Then
            Dim Sale_order_Id As Integer = DataGridView1.CurrentRow.Cells("sale_order_id").Value
            SaleOrderDetailForm.SaleOrderDetailIdLBL.Text = DataGridView1.CurrentRow.Cells("sale_order_detail_id").Value
            SaleOrderDetailForm.CustomerIdLBL.Text = DataGridView1.CurrentRow.Cells("customer_id").Value
            SaleOrderDetailForm.ProductNameTxt.Text = DataGridView1.CurrentRow.Cells("product_name").Value
            SaleOrderDetailForm.SaleOrderStatusIdTxt.Text = DataGridView1.CurrentRow.Cells("sale_order_status_id").Value
            SaleOrderDetailForm.SaleOrderStatusNameTxt.Text = DataGridView1.CurrentRow.Cells("status_name").Value
            If IsDBNull(DataGridView1.CurrentRow.Cells("shipping_recipient").Value) Then
                SaleOrderDetailForm.ShippingRecipientTxt.Text = "NA"
            Else
                SaleOrderDetailForm.ShippingRecipientTxt.Text = DataGridView1.CurrentRow.Cells("shipping_recipient").Value
            End If
            If IsDBNull(DataGridView1.CurrentRow.Cells("shipping_id_number").Value) Then
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = 0
            Else
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = DataGridView1.CurrentRow.Cells("shipping_id_number").Value
            End If

            SaleOrderDetailForm.SODateAddTxt.Text = DataGridView1.CurrentRow.Cells("date_add").Value.ToString
            SaleOrderDetailForm.ProductIdTXT.Text = DataGridView1.CurrentRow.Cells("product_id").Value
            SaleOrderDetailForm.SellerSkuTxt.Text = DataGridView1.CurrentRow.Cells("seller_sku").Value
            SaleOrderDetailForm.SupplierNameTxt.Text = DataGridView1.CurrentRow.Cells("supplier_name").Value
            SaleOrderDetailForm.QuantityTxt.Text = DataGridView1.CurrentRow.Cells("quantity").Value
            SaleOrderDetailForm.SupplierIdTxt.Text = DataGridView1.CurrentRow.Cells("supplier_id").Value
            ' cost_tax_exc has no grid column, so it is read from the DataRowView behind the row,
            ' which holds every column the query returned.
            If IsDBNull(CType(DataGridView1.CurrentRow.DataBoundItem, DataRowView)("cost_tax_exc")) Then
                SaleOrderDetailForm.CostTaxExcTxt.Text = 0
            Else
                SaleOrderDetailForm.CostTaxExcTxt.Text = CType(DataGridView1.CurrentRow.DataBoundItem, DataRowView)("cost_tax_exc")
            End If
            If IsDBNull(DataGridView1.CurrentRow.Cells("reference_order_number").Value) Then
                SaleOrderDetailForm.ReferenceOrderTxt.Text = ""
            Else
                SaleOrderDetailForm.ReferenceOrderTxt.Text = DataGridView1.CurrentRow.Cells("reference_order_number").Value
            End If
            SaleOrderDetailForm.ChannelTxt.Text = DataGridView1.CurrentRow.Cells("customer_name").Value
            If IsDBNull(DataGridView1.CurrentRow.Cells("carrier_name").Value) Then
                SaleOrderDetailForm.CarrierTxt.Text = ""
            Else
                SaleOrderDetailForm.CarrierTxt.Text = DataGridView1.CurrentRow.Cells("carrier_name").Value
            End If

            If IsDBNull(DataGridView1.CurrentRow.Cells("tracking_number").Value) Then
                SaleOrderDetailForm.TrackingNumberTxt.Text = ""
            Else
                SaleOrderDetailForm.TrackingNumberTxt.Text = DataGridView1.CurrentRow.Cells("tracking_number").Value
            End If
            If IsDBNull(DataGridView1.CurrentRow.Cells("ml_shipping_status").Value) Then
                SaleOrderDetailForm.ShippingStatus.Text = ""
            Else
                SaleOrderDetailForm.ShippingStatus.Text = DataGridView1.CurrentRow.Cells("ml_shipping_status").Value
            End If

            ' For the kit flag, NULL or 0 removes the tab keyed TabPage2 and sets isKitLBL to 0.
            ' Any other value keeps the tab and sets isKitLBL to 1.
            If IsDBNull(DataGridView1.CurrentRow.Cells("is_kit").Value) Then
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                SaleOrderDetailForm.isKitLBL.Text = 0

            Else
                If DataGridView1.CurrentRow.Cells("is_kit").Value = 0 Then
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                    SaleOrderDetailForm.isKitLBL.Text = 0
                Else
                    SaleOrderDetailForm.isKitLBL.Text = 1
                End If
            End If

            ' For count_items, NULL or a count of 1 or less removes the tab keyed TabPage3 and
            ' sets isCartLBL to 0. A count of 2 or more keeps the tab and sets isCartLBL to 1.
            If IsDBNull(DataGridView1.CurrentRow.Cells("count_items").Value) Then
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                SaleOrderDetailForm.isCartLBL.Text = 0
            Else
                If DataGridView1.CurrentRow.Cells("count_items").Value <= 1 Then
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                    SaleOrderDetailForm.isCartLBL.Text = 0
                Else
                    SaleOrderDetailForm.isCartLBL.Text = 1
                End If
            End If

            SaleOrderDetailForm.SaleOrderIdTxt.Text = Sale_order_Id

            ' ShowDialog blocks until the dialog is closed.
            SaleOrderDetailForm.ShowDialog()


        End If
    End Sub

    ''' <summary>
    ''' Runs as each cell is formatted, so the checks below repeat for every cell of a row. Header
    ''' rows, with a RowIndex below 0, are ignored. Each block first checks that its column exists,
    ''' because the grid has no columns before the first search.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

        If e.RowIndex < 0 Then Return
        Dim mediation_status_line As String
        Dim timing_status_line As String

        If (DataGridView1.Columns("mediation_status") Is Nothing) Then
            ' Don't do anything
        Else

            ' Open claims and disputes paint the order id red, closed ones light yellow and
            ' returns light sky blue. Any other value paints it white.
            mediation_status_line = DataGridView1.Rows(e.RowIndex).Cells("mediation_status").Value
            If mediation_status_line = "claim_opened" Or mediation_status_line = "dispute_opened" Then
                DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.IndianRed
            ElseIf mediation_status_line = "claim_closed" Or mediation_status_line = "dispute_closed" Then
                DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.LightYellow
            ElseIf mediation_status_line = "return_opened" Or mediation_status_line = "return_closed" Then
                DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.LightSkyBlue
            Else
                DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.White
            End If
        End If
        ' The grid built by the search has no column named "timing", so this block does nothing
        ' for these results.
        If (DataGridView1.Columns("timing") Is Nothing) Then
            ' Don't do anything
        Else
            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("timing").Value) Then
            Else
                timing_status_line = DataGridView1.Rows(e.RowIndex).Cells("timing").Value
                If timing_status_line = "Vencida" Then
                    DataGridView1.Rows(e.RowIndex).Cells("DaysDiff").Style.BackColor = Color.Red
                ElseIf timing_status_line = "Por Vencer" Then
                    DataGridView1.Rows(e.RowIndex).Cells("DaysDiff").Style.BackColor = Color.Yellow
                Else
                    DataGridView1.Rows(e.RowIndex).Cells("DaysDiff").Style.BackColor = Color.White
                End If
            End If
        End If

        If (DataGridView1.Columns("is_kit") Is Nothing) Then
            ' Don't do anything
        Else
            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("is_kit").Value) Then

            Else
                ' A kit flag of 1 tints the seller SKU and product name cells beige, and any other
                ' value sets them white. A NULL flag leaves their colour unchanged.
                Dim is_kit_status As Integer = DataGridView1.Rows(e.RowIndex).Cells("is_kit").Value
                If is_kit_status = 1 Then
                    DataGridView1.Rows(e.RowIndex).Cells("seller_sku").Style.BackColor = Color.Beige
                    DataGridView1.Rows(e.RowIndex).Cells("product_name").Style.BackColor = Color.Beige
                Else
                    DataGridView1.Rows(e.RowIndex).Cells("seller_sku").Style.BackColor = Color.White
                    DataGridView1.Rows(e.RowIndex).Cells("product_name").Style.BackColor = Color.White
                End If
            End If
        End If
    End Sub
End Class
