' Lets a user query a sales log of order lines joined with mediation records from MySQL, review
' the result in a grid with a checkbox column, and act on the checked rows. The Load handler fills
' the filter lists, and each search builds a SQL statement from those lists, the date pickers and
' the search box, then rebuilds the grid columns and binds the result. The checkbox column named
' "chk" is the state shared by select-all, unselect-all, the semicolon-separated export and the
' send-to-invoicing button. Those actions, the double-click detail dialog and the cell
' highlighting all read grid columns by name, so they depend on a search having built those
' columns.
Imports System.ComponentModel
Imports System.Text
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.IO
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json.JsonConvert
Imports Newtonsoft.Json.Linq
Imports System.Net
Imports System.Web.HttpUtility



Public Class BitacoraVentasCS
    ' Set by the AsignarWarehouseList, WarehouseCancelationList and
    ' WarehouseDeliveryOrderListDropshippingWarehouseList pickers.
    Public asignar_warehouse_id As Integer
    Public cancel_reason As String
    Public dropshipping_warehouse_id As Integer

    Private Sub CSSaleOrderList_Load(sender As Object, e As EventArgs) Handles Me.Load

        '#Call queries for fillup ComboBoxes
        'Supplier List
        Dim cmd = New MySqlCommand
        ' The placeholder has id 0, which the supplier filter later treats as "no supplier
        ' filter". ORDER BY 2 sorts the whole UNION by name, so the placeholder is placed by that
        ' sort rather than forced to the top.
        cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        ' Only the first table of the returned DataSet is bound, so the query must return the
        ' id/name pair in that shape.
        Dim ds_supplier = _GetDataSet(cmd, "ds_supplier_list")
        With SupplierIdLB
            .DataSource = ds_supplier.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        'Details of Customers groups by name
        Dim cmd_channel = New MySqlCommand
        ' Only customers that had type-1 orders created in the last month are offered. GROUP BY
        ' customer_name leaves one row per name. No SelectedIndex is set here, unlike the other
        ' lists.
        cmd_channel.CommandText = "SELECT 0 AS 'customer_id', '--Todos--' AS 'customer_name' UNION SELECT customer_id,customer_name FROM v_getSaleOrderHeaderList WHERE 1=1 AND (sale_order_type_id = 1) AND (date_add>=CURDATE() + INTERVAL '-1' MONTH) GROUP BY customer_name ORDER BY 2;"
        Dim ds_channel = _GetDataSet(cmd_channel, "ds_channel_list")

        With CustomerIdLB
            .DataSource = ds_channel.Tables(0)
            .DisplayMember = "customer_name"
            .ValueMember = "customer_id"
        End With


        'Query for Merchant status
        cmd_channel.CommandText = "SELECT 0 AS 'sale_order_status_id', '--Todos--' AS 'status_name' UNION SELECT sale_order_status_id,status_name FROM sale_order_status ORDER BY 2;"
        ' The same command object is reused for each following list; only its CommandText changes
        ' between calls.
        Dim ds_status = _GetDataSet(cmd_channel, "ds_status_list")

        With StatusIdLB
            .DataSource = ds_status.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "sale_order_status_id"
            .SelectedIndex = 0
        End With

        'Query for MK status
        cmd_channel.CommandText = "SELECT '--Todos--' AS 'status_name' UNION SELECT status_name FROM sale_mkp_status ORDER BY 1;"
        ' This list has a single column used as both display and value, so the later filter is
        ' built from status names, not ids.
        Dim ds_channel_status = _GetDataSet(cmd_channel, "ds_status_list")

        With ChannelStatusLB
            .DataSource = ds_channel_status.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "status_name"
            .SelectedIndex = 0
        End With

        'Query for OrderType
        cmd_channel.CommandText = "SELECT 0 AS 'sale_order_type_id', '--Todos--' AS 'order_sale_name' UNION SELECT sale_order_type_id,order_sale_name FROM sale_order_type ORDER BY 2;"
        ' The placeholder value 0 is what the search reads as "any order type".
        Dim ds_order_sale_type = _GetDataSet(cmd_channel, "ds_sale_order_type_list")

        With OrderTypeCB
            .DataSource = ds_order_sale_type.Tables(0)
            .DisplayMember = "order_sale_name"
            .ValueMember = "sale_order_type_id"
            .SelectedIndex = 0
        End With

        'Query for Mediations Status
        cmd_channel.CommandText = "SELECT '--Todos--' AS 'mediaton_status' UNION SELECT mediaton_status FROM sale_mediation_status ORDER BY 1;"
        ' Like the channel status list, the value is the status text itself. The search matches on
        ' that text.
        Dim dsMediationStatusList = _GetDataSet(cmd_channel, "ds_sale_order_mediation_list")

        With MediationStatusLB
            .DataSource = dsMediationStatusList.Tables(0)
            .DisplayMember = "mediaton_status"
            .ValueMember = "mediaton_status"
            .SelectedValue = "--Todos--"
        End With

        ' The search compares this box's selected item only with "Afecta" and "No Afecta", so any
        ' other selection adds no reputation condition.
        ReputationCB.SelectedValue = "--Todos--"
        ' The range starts as today to tomorrow. It only narrows the query when the date filter
        ' checkbox is ticked.
        DateTimePicker1.Value = Date.Now.AddDays(0)
        DateTimePicker2.Value = Date.Now.AddDays(1)


    End Sub


    ''' <summary>
    ''' Runs the full search, which replaces the grid contents and the total.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        'New _Search function that includes ALL levels of sale_order_detail
        _SearchWarehouseDeliveryOrderList()

    End Sub

    ''' <summary>
    ''' Builds one SQL query from all filters, runs it, and rebuilds the grid around the result.
    ''' List filters go into the text as comma lists of ids or quoted names; only the free-text
    ''' search goes in through parameters. Dates are compared as yyyy-MM-dd strings.
    ''' </summary>
    Sub _SearchWarehouseDeliveryOrderList()

        Dim date_1 As Date
        Dim str_date_1 As String
        Dim date_2 As Date
        Dim str_date_2 As String
        Dim row_warehouse_delivery_2 As Integer
        Dim sql_str_search As String

        ' Both pickers are read through their text and reformatted as yyyy-MM-dd. In that form
        ' string order matches date order, which the later comparisons rely on.
        date_1 = Convert.ToDateTime(DateTimePicker1.Text)
        str_date_1 = String.Format("{0:yyyy-MM-dd}", date_1)

        date_2 = Convert.ToDateTime(DateTimePicker2.Text)
        str_date_2 = String.Format("{0:yyyy-MM-dd}", date_2)
        sql_str_search = ""
        'Add filter for channel
        Dim customer_criteria As String = ""
        ' Collects the first column (the id) of each selected row. Selecting ids 3 and 7 gives
        ' "3,7," here and "3,7" once the trailing comma is cut.
        For Each item In CustomerIdLB.SelectedItems
            customer_criteria += item.Row.ItemArray(0) & ","
        Next
        ' An empty selection leaves an empty string, which the customer filter below skips.
        If customer_criteria.Length > 0 Then customer_criteria = customer_criteria.Substring(0, customer_criteria.Length - 1)

        'Add filter for supplier
        Dim supplier_criteria As String = ""
        For Each item In SupplierIdLB.SelectedItems
            supplier_criteria += item.Row.ItemArray(0) & ","
        Next
        If supplier_criteria.Length > 0 Then supplier_criteria = supplier_criteria.Substring(0, supplier_criteria.Length - 1)

        'Add filter for sale_order_status
        Dim sale_order_status_criteria As String = ""
        For Each item In StatusIdLB.SelectedItems
            sale_order_status_criteria += item.Row.ItemArray(0) & ","
        Next
        If sale_order_status_criteria.Length > 0 Then sale_order_status_criteria = sale_order_status_criteria.Substring(0, sale_order_status_criteria.Length - 1)

        'Add filter for sale_channel_status
        Dim channel_status_criteria As String = ""
        For Each item In ChannelStatusLB.SelectedItems
            ' Each name is followed by "','". Choosing "a" and "b" gives "a','b','". Cutting two
            ' characters leaves "a','b'", and the query wraps that as ('a','b').
            channel_status_criteria += item.Row.ItemArray(0) & "','"
        Next
        If channel_status_criteria.Length > 0 Then channel_status_criteria = channel_status_criteria.Substring(0, channel_status_criteria.Length - 2)

        'Add filter for sale_mediation_status
        Dim mediation_status_criteria As String = ""
        For Each item In MediationStatusLB.SelectedItems
            mediation_status_criteria += item.Row.ItemArray(0) & "','"
        Next
        If mediation_status_criteria.Length > 0 Then mediation_status_criteria = mediation_status_criteria.Substring(0, mediation_status_criteria.Length - 2)

        'Add filter for sale_order_type_id
        Dim sale_order_type_id_criteria As Integer = OrderTypeCB.SelectedValue.ToString
        Dim sale_order_reputation_criteria As String = ReputationCB.SelectedItem


        ' The raw search text is used twice: split on commas for exact id matches, and whole for
        ' the LIKE matches.
        Dim sale_filter = SearchTxt.Text

        '***********************************
        Dim cmd = New MySqlCommand

        '#Reset contents of grid every click Search Button.
        Me.DataGridView1.Columns.Clear()
        ' Columns are cleared first because the rebuild below inserts a new "chk" column on each
        ' search. Without the clear, columns would pile up across searches.
        Me.DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        '################################################Query 2 para mu_v_bitacoraventas
        cmd.CommandText = "SELECT 
        a.count_items,  
        a.sale_order_id,
        a.status_name,
        a.ml_shipping_status,
        a.reference_order_number,
        a.product_id,
        a.seller_sku,
        a.product_name,
        a.supplier_name,
        a.quantity,
        a.purchase_order_id,
        a.purchase_line_status_id,
        a.user_name,
        a.date_add,
        a.customer_name,
        a.carrier_name,
        a.tracking_number,
        a.sale_order_detail_id,
        a.warehouse_name,
        a.customer_id,
        a.shipping_recipient,
        a.shipping_id_number,
        a.codebar,
        a.cost_tax_exc,
        a.purchase_unit_cost_tax_exc,
        a.purchase_unit_cost_discount,
        a.is_kit,
        a.sale_order_status_id,
        a.supplier_id,
        a.sale_order_type_name,
        a.unit_price_tax_inc,
        a.total_price_tax_inc,
        a.mediation_status,
        b.reason_claim_opened,
        b.reason_detail,
        b.tags 
        FROM mu_v_bitacoraventas_light AS a
        LEFT JOIN m_melimediations as b ON b.meli_oid = a.reference_order_number
        WHERE 1=1 "

        'Actions in General Tab
        If Len(sale_filter) > 3 Then
            'Each comma separated value of the search text is one parameter of the list
            Dim search_values = sale_filter.Split(","c)
            ' Texts of three characters or fewer are ignored. Longer texts are split on commas,
            ' and each piece becomes its own named parameter.
            Dim search_params As New List(Of String)
            ' For "123,456" this adds @search_id0 = "123" and @search_id1 = "456". Pieces are used
            ' as typed, including any spaces around them.
            For n = 0 To search_values.Length - 1
                search_params.Add("@search_id" & n)
                cmd.Parameters.AddWithValue("@search_id" & n, search_values(n))
            Next
            ' The joined parameter names, such as "@search_id0,@search_id1", are inserted into
            ' three IN lists. The same values can match a sale order id, a purchase order id or a
            ' channel reference.
            Dim sale_filter_w = String.Join(",", search_params)
            ' The whole text, commas included, is matched as a substring against SKU, product
            ' name, tracking number and recipient.
            cmd.Parameters.AddWithValue("@search_text", sale_filter)
            cmd.CommandText += " AND (a.sale_order_id in (" & sale_filter_w & ") OR a.purchase_order_id in (" & sale_filter_w & ") OR a.reference_order_number in (" +
                sale_filter_w + ") OR a.seller_sku like CONCAT('%', @search_text, '%') OR a.product_name like CONCAT('%', @search_text, '%')" &
                                " OR a.tracking_number like CONCAT('%', @search_text, '%') OR a.shipping_recipient like CONCAT('%', @search_text, '%'))"
        End If

        'Check if filterbyDate is selected
        If chb_FilterByDate.Checked Then
            ' A From date after the To date resets both pickers to today and leaves the search.
            ' The grid was already cleared above, so it stays empty.
            If str_date_1 > str_date_2 Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If
        Else
            'No filter by dates
            str_date_1 = "0"
            ' The "0" marker makes the date block below add no date condition.
            str_date_2 = "0"
        End If

        'customer_id filter
        If Len(customer_criteria) > 0 And customer_criteria <> "0" Then
            ' The customer condition is skipped when nothing is selected or when only the
            ' placeholder id 0 is selected. If 0 is selected together with real ids, it stays in
            ' the list.
            cmd.CommandText += " AND (a.customer_id in (" + customer_criteria + "))"
        End If

        'supplier_id filter
        If Len(supplier_criteria) > 0 And supplier_criteria <> "0" Then
            cmd.CommandText += " AND (a.supplier_id in (" + supplier_criteria + "))"
        End If

        'sale_order_status_criteria_id filter
        If Len(sale_order_status_criteria) > 0 And sale_order_status_criteria <> "0" Then
            cmd.CommandText += " AND (a.sale_order_status_id in (" + sale_order_status_criteria + "))"
        End If

        'sale_order_type_id
        If sale_order_type_id_criteria <> Nothing Then cmd.CommandText += " AND (a.sale_order_type_id = " & sale_order_type_id_criteria & ")"

        'sale_channel_status
        If Len(channel_status_criteria) > 0 And channel_status_criteria <> "0" Then
            If channel_status_criteria <> "--Todos--'" Then
                ' The leading quote is added here, and the trailing one is already in the
                ' criteria. "a','b'" becomes ml_shipping_status in ('a','b').
                cmd.CommandText += " AND (a.ml_shipping_status in ('" + channel_status_criteria + "))"
            End If
        End If

        'sale_mediation_status
        If Len(mediation_status_criteria) > 0 And mediation_status_criteria <> "0" Then
            If mediation_status_criteria <> "--Todos--'" Then
                cmd.CommandText += " AND (a.mediation_status in ('" + mediation_status_criteria + "))"
            End If
        End If

        'Validates filter for date
        If str_date_1 <> "0" And str_date_2 <> "0" Then
            ' Identical From and To dates take the LIKE path. This matches any date_add whose text
            ' contains that yyyy-MM-dd, which is that whole day.
            If str_date_1 = str_date_2 Then
                cmd.CommandText += " AND (a.date_add like '%" & str_date_1 & "%')"
            Else
                ' The range runs up to, but not including, midnight after the To day, so the
                ' whole To day is included.
                cmd.CommandText += " AND (a.date_add >= '" & str_date_1 & "' AND a.date_add < DATE_ADD('" & str_date_2 & "', INTERVAL 1 DAY))"
            End If
        End If

        ' tags comes from the LEFT JOIN. Rows with no mediation record have NULL tags, which
        ' neither LIKE nor NOT LIKE accepts, so both choices keep only rows that have a mediation
        ' record.
        If sale_order_reputation_criteria = "Afecta" Then
            cmd.CommandText += " AND (b.tags NOT LIKE '%avoid_reputation%')"
        ElseIf sale_order_reputation_criteria = "No Afecta" Then
            cmd.CommandText += " AND (b.tags LIKE '%avoid_reputation%')"
        End If
        ' Rows with product id 30100 are always left out, whatever the other filters.
        cmd.CommandText += " AND (a.product_id <> 30100)"
        ' Sorts by the second selected column, sale_order_id.
        cmd.CommandText += " ORDER BY 2"

        ' The result table is bound directly to the grid below. Its column names must match each
        ' grid column's DataPropertyName.
        Dim ds_warehouse_delivery_order = _GetDataSet(cmd, "ds_orderlist")

        row_warehouse_delivery_2 = ds_warehouse_delivery_order.Tables(0).Rows.Count
        If row_warehouse_delivery_2 > 0 Then

            ' The count includes every order line returned, not distinct orders.
            GroupBox2.Text = "Resultado: " & row_warehouse_delivery_2 & " registros"

            With DataGridView1
                ' With automatic columns off, only the fields given a DataPropertyName below
                ' appear in the grid. Returned fields without one, such as codebar and the
                ' purchase costs, are not shown.
                .AutoGenerateColumns = False


                'le asignamos un total de columnas
                .ColumnCount = 33

                'añadimos una columna de CheckBox (para poderla distinguir)
                Dim chk As New DataGridViewCheckBoxColumn
                chk.HeaderText = ""
                chk.Width = 25
                ' Select-all, unselect-all and the invoicing button find this column by the name
                ' "chk". The export finds it by position 0.
                chk.Name = "chk"

                'la añadimos al DataGridView
                '##01
                .Columns.Insert(0, chk)
                ' ColumnCount created 33 unbound columns at positions 0 to 32, and inserting "chk"
                ' at 0 shifted them to 1 to 33. The ##NN tags therefore match the positions used
                ' here.
                .Columns(1).Name = "count_items"
                .Columns(1).HeaderText = "#Items"
                .Columns(1).DataPropertyName = "count_items"
                .Columns(1).Width = 10
                .Columns(1).ReadOnly = True
                .Columns(1).Visible = True

                '##02
                .Columns(2).Name = "sale_order_id"
                ' Double-click opens the detail dialog only from position 2, so this column must
                ' stay at that index.
                .Columns(2).HeaderText = "#SO_iD"
                .Columns(2).DataPropertyName = "sale_order_id"
                .Columns(2).Width = 60
                .Columns(2).ReadOnly = True

                '##03
                .Columns(3).Name = "status_name"
                .Columns(3).HeaderText = "EstatusMerchant"
                .Columns(3).DataPropertyName = "status_name"
                .Columns(3).ReadOnly = True
                .Columns(3).Width = 50

                '##04
                .Columns(4).Name = "ml_shipping_status"
                .Columns(4).HeaderText = "EstatusCanal"
                .Columns(4).DataPropertyName = "ml_shipping_status"
                .Columns(4).ReadOnly = True
                .Columns(4).Width = 50

                '##05
                .Columns(5).Name = "reference_order_number"
                .Columns(5).HeaderText = "OrdenCanal"
                .Columns(5).DataPropertyName = "reference_order_number"
                .Columns(5).Width = 70
                .Columns(5).ReadOnly = True

                '##06
                .Columns(6).Name = "product_id"
                .Columns(6).HeaderText = "SKU"
                .Columns(6).DataPropertyName = "product_id"
                .Columns(6).Width = 50
                .Columns(6).ReadOnly = True

                '##07
                .Columns(7).Name = "seller_sku"
                .Columns(7).HeaderText = "SellerSku"
                .Columns(7).DataPropertyName = "seller_sku"
                .Columns(7).Width = 70
                .Columns(7).ReadOnly = True

                '##08
                .Columns(8).Name = "product_name"
                .Columns(8).HeaderText = "Item"
                .Columns(8).DataPropertyName = "product_name"
                .Columns(8).ReadOnly = True
                .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                .Columns(8).Resizable = DataGridViewTriState.True

                '##09
                .Columns(9).Name = "supplier_name"
                .Columns(9).HeaderText = "Proveedor"
                .Columns(9).DataPropertyName = "supplier_name"
                .Columns(9).ReadOnly = True
                .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                .Columns(9).Resizable = DataGridViewTriState.True

                '##10
                .Columns(10).Name = "quantity"
                .Columns(10).HeaderText = "Cant"
                .Columns(10).DataPropertyName = "quantity"
                .Columns(10).Width = 30
                .Columns(10).ReadOnly = True


                '##11
                .Columns(11).Name = "purchase_order_id"
                .Columns(11).HeaderText = "#PO_iD"
                .Columns(11).DataPropertyName = "purchase_order_id"
                .Columns(11).Width = 70
                .Columns(11).ReadOnly = True

                '##12
                .Columns(12).Name = "purchase_line_status_id"
                .Columns(12).HeaderText = "#PO_Estatus"
                .Columns(12).DataPropertyName = "purchase_line_status_id"
                .Columns(12).Width = 70
                .Columns(12).ReadOnly = True

                '##13
                .Columns(13).Name = "user_name"
                .Columns(13).HeaderText = "Usuario"
                .Columns(13).DataPropertyName = "user_name"
                .Columns(13).Width = 70
                .Columns(13).ReadOnly = True

                '##14
                .Columns(14).Name = "date_add"
                .Columns(14).HeaderText = "FechaCreacion"
                .Columns(14).DataPropertyName = "date_add"
                .Columns(14).Width = 70
                .Columns(14).ReadOnly = True

                '##15
                .Columns(15).Name = "customer_name"
                .Columns(15).HeaderText = "Cliente"
                .Columns(15).DataPropertyName = "customer_name"
                .Columns(15).Width = 70
                .Columns(15).ReadOnly = True

                '##16
                .Columns(16).Name = "carrier_name"
                .Columns(16).HeaderText = "Paqueteria"
                .Columns(16).DataPropertyName = "carrier_name"
                .Columns(16).Width = 70
                .Columns(16).ReadOnly = True


                '##17
                .Columns(17).Name = "tracking_number"
                .Columns(17).HeaderText = "TrackingNumber"
                .Columns(17).DataPropertyName = "tracking_number"
                .Columns(17).Width = 70
                .Columns(17).ReadOnly = True

                '##18
                .Columns(18).Name = "mediation_status"
                .Columns(18).HeaderText = "EstatusMediacion"
                .Columns(18).DataPropertyName = "mediation_status"
                .Columns(18).Width = 70
                .Columns(18).ReadOnly = True

                '##19
                .Columns(19).Name = "warehouse_name"
                .Columns(19).HeaderText = "Almacen"
                .Columns(19).DataPropertyName = "warehouse_name"
                .Columns(19).Width = 70
                .Columns(19).ReadOnly = True

                '##20
                .Columns(20).Name = "customer_id"
                .Columns(20).HeaderText = "CustomerId"
                .Columns(20).DataPropertyName = "customer_id"
                .Columns(20).Width = 10
                .Columns(20).ReadOnly = True
                ' Hidden columns still hold their values. The detail dialog, the highlighting and
                ' the invoicing button read customer_id, is_kit and similar fields from them by
                ' name.
                .Columns(20).Visible = False

                '##21
                .Columns(21).Name = "shipping_recipient"
                .Columns(21).HeaderText = "ShippingRecipient"
                .Columns(21).DataPropertyName = "shipping_recipient"
                .Columns(21).Width = 10
                .Columns(21).ReadOnly = True
                .Columns(21).Visible = False

                '##22
                .Columns(22).Name = "shipping_id_number"
                .Columns(22).HeaderText = "CartNo."
                .Columns(22).DataPropertyName = "shipping_id_number"
                .Columns(22).Width = 10
                .Columns(22).ReadOnly = True
                .Columns(22).Visible = True

                '##23
                .Columns(23).Name = "is_kit"
                .Columns(23).HeaderText = "is_kit"
                .Columns(23).DataPropertyName = "is_kit"
                .Columns(23).Width = 10
                .Columns(23).ReadOnly = True
                ' Hidden, but read on each cell formatting event to shade kit rows.
                .Columns(23).Visible = False


                '##24
                .Columns(24).Name = "sale_order_status_id"
                .Columns(24).HeaderText = "sale_order_status_id"
                .Columns(24).DataPropertyName = "sale_order_status_id"
                .Columns(24).Width = 10
                .Columns(24).ReadOnly = True
                .Columns(24).Visible = False

                '##25
                .Columns(25).Name = "supplier_id"
                .Columns(25).HeaderText = "supplier_id"
                .Columns(25).DataPropertyName = "supplier_id"
                .Columns(25).Width = 10
                .Columns(25).ReadOnly = True
                .Columns(25).Visible = False

                '##26
                .Columns(26).Name = "sale_order_type_name"
                .Columns(26).HeaderText = "TipoVenta"
                .Columns(26).DataPropertyName = "sale_order_type_name"
                .Columns(26).Width = 10
                .Columns(26).ReadOnly = True
                .Columns(26).Visible = False

                '##27
                .Columns(27).Name = "unit_price_tax_inc"
                .Columns(27).HeaderText = "PVPUnitario"
                .Columns(27).DataPropertyName = "unit_price_tax_inc"
                .Columns(27).Width = 10
                .Columns(27).ReadOnly = True
                .Columns(27).Visible = True

                '##28
                .Columns(28).Name = "total_price_tax_inc"
                .Columns(28).HeaderText = "PVPTotal"
                .Columns(28).DataPropertyName = "total_price_tax_inc"
                .Columns(28).Width = 10
                .Columns(28).ReadOnly = True
                .Columns(28).Visible = True


                '##29
                .Columns(29).Name = "sale_order_detail_id"
                .Columns(29).HeaderText = "sale_order_detail_id"
                .Columns(29).DataPropertyName = "sale_order_detail_id"
                .Columns(29).Width = 10
                .Columns(29).ReadOnly = True
                .Columns(29).Visible = False

                '##30
                .Columns(30).Name = "cost_tax_exc"
                .Columns(30).HeaderText = "avg_cost"
                .Columns(30).DataPropertyName = "cost_tax_exc"
                .Columns(30).Width = 10
                .Columns(30).ReadOnly = True
                .Columns(30).Visible = False

                '##31
                .Columns(31).Name = "reason_claim_opened"
                .Columns(31).HeaderText = "reason_claim_opened"
                .Columns(31).DataPropertyName = "reason_claim_opened"
                .Columns(31).Width = 10
                .Columns(31).ReadOnly = True
                .Columns(31).Visible = True

                '##32
                .Columns(32).Name = "reason_detail"
                .Columns(32).HeaderText = "reason_detail"
                .Columns(32).DataPropertyName = "reason_detail"
                .Columns(32).Width = 10
                .Columns(32).ReadOnly = True
                .Columns(32).Visible = True

                '##33
                .Columns(33).Name = "tags"
                .Columns(33).HeaderText = "tags"
                .Columns(33).DataPropertyName = "tags"
                .Columns(33).Width = 10
                .Columns(33).ReadOnly = True
                .Columns(33).Visible = True


                ' Binding happens after all columns are defined, so each one picks up its field
                ' through DataPropertyName.
                .DataSource = ds_warehouse_delivery_order.Tables(0)
                .AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
                MDIParent1.MDIMessage_lbl.Text = "..."
                ' Totals are computed from the bound grid rows, so they must run after the
                ' DataSource is set.
                _getTotals()

            End With
        Else

            ' With no rows, the grid keeps the cleared state from above. Only the count label and
            ' the total are reset.
            GroupBox2.Text = "Resultado: 0"
            TXTTotalAmount.Text = CDec(0).ToString("0,0.00")
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        End If
    End Sub

    ''' <summary>
    ''' Adds up total_price_tax_inc over every grid row, counting DBNull as zero, and shows the sum
    ''' with group separators. For example, 1000 and 234.5 show as "1,234.50" under a culture that
    ''' uses those separators.
    ''' </summary>
    Private Sub _getTotals()
        Dim total_all As Decimal
        For i = 0 To DataGridView1.Rows.Count - 1
            If (IsDBNull(DataGridView1.Rows(i).Cells("total_price_tax_inc").Value)) Then
                total_all += 0
            Else
                ' The cell value is converted implicitly to Decimal. A non-numeric value here
                ' would throw instead of being skipped.
                total_all += DataGridView1.Rows(i).Cells("total_price_tax_inc").Value
            End If
        Next
        TXTTotalAmount.Text = total_all.ToString("0,0.00")
    End Sub

    ''' <summary>
    ''' Ticks every row's "chk" cell so the export and the invoicing button act on all rows.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked

        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = True
        Next

    End Sub

    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked


        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = False
        Next

    End Sub


    ''' <summary>
    ''' Writes the checked grid rows to a new semicolon-separated text file, then opens the folder
    ''' that holds it. Only visible columns are written, including the checkbox column itself.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim col_index As Integer
        Dim lngColIndex As Integer
        Dim strTemp As String
        Dim strFolder As String
        Dim Splitter As String = ";"
        Dim file_temp_name As String
        Dim date_now As Date = Date.Now

        ' The path starts with a backslash, so on Windows it is taken from the root of the current
        ' drive.
        strFolder = "\MerchantExportRALVENOR"
        'verify file name

        If Not Directory.Exists(strFolder) Then
            Directory.CreateDirectory(strFolder)

        End If

        ' The name holds the padded date and time to the second. CreateText overwrites an
        ' existing file of the same name.
        file_temp_name = "cs_bitacora_ventas_" & date_now.ToString("yyyyMMddHHmmss") & ".txt"
        ' The file is created before any row check, so a file with only the header is written even
        ' when no row is ticked.
        Dim outFile As StreamWriter = File.CreateText(strFolder & "\" & file_temp_name)

        ' NumColumns holds the last column index, not the column count. The separator test below
        ' relies on it.
        Dim NumColumns As Integer = DataGridView1.Columns.Count - 1
        Dim strLine As String = ""
        Dim boolShowHeader As Boolean = True
        If boolShowHeader = True Then
            'Write Header
            For lngColIndex = 0 To NumColumns
                If DataGridView1.Columns(lngColIndex).Visible = True Then
                    ' Semicolons are stripped from each name so fields stay aligned. The separator
                    ' follows every visible column except the one at the last index; that column,
                    ' tags, is visible, so lines carry no trailing separator.
                    strLine += Replace(DataGridView1.Columns(lngColIndex).Name, Splitter, "") & IIf(lngColIndex < NumColumns, Splitter, "")
                End If
            Next
            outFile.WriteLine(strLine)
        End If
        'Write Rows
        For col_index = 0 To DataGridView1.Rows.Count - 1


            ' Only rows whose checkbox cell (position 0) is True are written. A never-touched
            ' checkbox holds Nothing, which counts as False.
            If DataGridView1.Rows(col_index).Cells(0).Value Then
                strLine = ""

                For lngColIndex = 0 To NumColumns
                    If DataGridView1.Columns(lngColIndex).Visible = True Then
                        If (IsDBNull(DataGridView1.Rows(col_index).Cells(lngColIndex).Value) Or IsNothing(DataGridView1.Rows(col_index).Cells(lngColIndex).Value)) Then
                            ' Empty cells are written as "NA", so every visible column keeps a
                            ' field in every line.
                            strLine += Replace("NA", Splitter, "") & IIf(lngColIndex < NumColumns, Splitter, "")
                        Else
                            strTemp = DataGridView1.Rows(col_index).Cells(lngColIndex).Value.ToString()
                            ' Carriage returns and line feeds are removed so each grid row stays
                            ' on one file line.
                            strTemp = strTemp.Replace(Chr(13), "")
                            strTemp = strTemp.Replace(Chr(10), "") 'Delete carrier return character
                            strLine += Replace(strTemp, Splitter, "") & IIf(lngColIndex < NumColumns, Splitter, "")
                        End If
                    End If
                Next
                outFile.WriteLine(strLine)

            End If


        Next
        ' The writer is closed before the folder is opened, so the file is complete when the user
        ' sees it.
        outFile.Close()
        MsgBox("Se exporto correctamente")
        ' On Unix the backslashes are turned into slashes and the quoted path goes to xdg-open.
        ' Elsewhere Process.Start opens the folder directly.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & strFolder.Replace("\", "/") & """") Else Process.Start(strFolder)
    End Sub


    ''' <summary>
    ''' Colours cells as they are drawn. The sale_order_id cell is coloured by mediation status, and
    ''' the SKU and name cells by the kit flag. Each check first makes sure the named column exists,
    ''' since the grid has no columns before a search.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        If e.RowIndex >= 0 Then
            'Highligth  columns with mediations
            Dim medtion_status As String
            'Only for those data grids with a mediation_status column on them
            If DataGridView1.Columns("mediation_status") Is Nothing Then
            Else
                ' Convert.ToString turns DBNull or Nothing into an empty string, which matches no
                ' colour branch below.
                medtion_status = Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells("mediation_status").Value)

                ' Statuses outside the six listed leave the cell's current background unchanged.
                If medtion_status = "claim_opened" Or medtion_status = "dispute_opened" Then
                    DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.IndianRed
                ElseIf medtion_status = "claim_closed" Or medtion_status = "dispute_closed" Then
                    DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.LightYellow
                ElseIf medtion_status = "return_opened" Or medtion_status = "return_closed" Then
                    DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.LightSkyBlue
                End If
            End If


            ' Without an is_kit column, the kit shading is skipped entirely.
            If DataGridView1.Columns("is_kit") Is Nothing Then Return
            'Highligth  columns with kits
            Dim OrderIsKit As Integer

            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("is_kit").Value) Then
            Else
                OrderIsKit = CInt(DataGridView1.Rows(e.RowIndex).Cells("is_kit").Value)

                ' Non-kit rows are set back to White explicitly, so reused cell styles do not stay
                ' beige.
                If OrderIsKit = 1 Then
                    DataGridView1.Rows(e.RowIndex).Cells("seller_sku").Style.BackColor = Color.Beige
                    DataGridView1.Rows(e.RowIndex).Cells("product_name").Style.BackColor = Color.Beige

                Else
                    DataGridView1.Rows(e.RowIndex).Cells("seller_sku").Style.BackColor = Color.White
                    DataGridView1.Rows(e.RowIndex).Cells("product_name").Style.BackColor = Color.White

                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Copies the current row into the shared SaleOrderDetailForm instance and shows it modally.
    ''' DBNull cells get "", "NA" or "0" defaults, and tabs that do not apply are removed.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' Position 2 is the sale_order_id column, so only double-clicks on the order id open the
        ' dialog.
        If e.ColumnIndex = 2 Then
            ' CInt throws if the cell is empty, so this relies on every row having an order id.
            Dim sale_order_id As Integer = CInt(DataGridView1.CurrentRow.Cells("sale_order_id").Value)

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
                ' An Integer assigned to Text becomes the string "0".
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = CInt(0)
            Else
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = DataGridView1.CurrentRow.Cells("shipping_id_number").Value
            End If

            SaleOrderDetailForm.SODateAddTxt.Text = DataGridView1.CurrentRow.Cells("date_add").Value.ToString()
            SaleOrderDetailForm.ProductIdTXT.Text = DataGridView1.CurrentRow.Cells("product_id").Value
            SaleOrderDetailForm.SellerSkuTxt.Text = DataGridView1.CurrentRow.Cells("seller_sku").Value
            SaleOrderDetailForm.SupplierNameTxt.Text = DataGridView1.CurrentRow.Cells("supplier_name").Value
            SaleOrderDetailForm.QuantityTxt.Text = DataGridView1.CurrentRow.Cells("quantity").Value
            SaleOrderDetailForm.SupplierIdTxt.Text = DataGridView1.CurrentRow.Cells("supplier_id").Value

            'cost_tax_exc
            If IsDBNull(DataGridView1.CurrentRow.Cells("cost_tax_exc").Value) Then
                SaleOrderDetailForm.CostTaxExcTxt.Text = CInt(0)
            Else
                SaleOrderDetailForm.CostTaxExcTxt.Text = DataGridView1.CurrentRow.Cells("cost_tax_exc").Value
            End If

            SaleOrderDetailForm.CostTaxIncTxt.Text = "0"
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

            If IsDBNull(DataGridView1.CurrentRow.Cells("is_kit").Value) Then
                'Hide Labelinfo_kit_tab
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                SaleOrderDetailForm.isKitLBL.Text = CInt(0)
            Else
                If DataGridView1.CurrentRow.Cells("is_kit").Value = 0 Then
                    'Hide Labelinfo_kit_tab
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                    SaleOrderDetailForm.isKitLBL.Text = CInt(0)
                Else
                    'Show Labelinfo_kit_tab
                    SaleOrderDetailForm.isKitLBL.Text = CInt(1)
                End If
            End If

            If IsDBNull(DataGridView1.CurrentRow.Cells("count_items").Value) Then
                'Hide cart tab
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                SaleOrderDetailForm.isCartLBL.Text = CInt(0)
            Else
                ' TabPage3 is kept only when the row reports more than one item. A null or a count
                ' of 1 or less removes it.
                If DataGridView1.CurrentRow.Cells("count_items").Value <= 1 Then
                    'Hide cart tab
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                    SaleOrderDetailForm.isCartLBL.Text = CInt(0)
                Else
                    'Show cart tab
                    SaleOrderDetailForm.isCartLBL.Text = CInt(1)
                End If
            End If

            If IsDBNull(DataGridView1.CurrentRow.Cells("mediation_status").Value) Or IsNothing(DataGridView1.CurrentRow.Cells("mediation_status").Value) Then
                ' An empty mediation status is shown as "0", not as blank text.
                SaleOrderDetailForm.MediationStatusTxt.Text = "0"
            Else
                SaleOrderDetailForm.MediationStatusTxt.Text = DataGridView1.CurrentRow.Cells("mediation_status").Value
            End If

            SaleOrderDetailForm.SaleOrderIdTxt.Text = sale_order_id


            ' ShowDialog blocks until the dialog closes, so the grid cannot change while the
            ' dialog is open.
            SaleOrderDetailForm.ShowDialog()

        End If
    End Sub


    ''' <summary>
    ''' Sends each checked row's channel reference to an invoicing script chosen by the row's
    ''' customer_id, after a Yes/No confirmation. Responses are JSON with "error" and "msg" fields.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim rsp As Integer
        Dim url_server As String
        Dim SO_Ref As String
        Dim warehouse_id As Integer
        Dim error_int As Integer
        Dim msg As String


        rsp = MessageBox.Show("¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?", "Aviso", MessageBoxButtons.YesNo)
        ' 7 is the value of DialogResult.No, so answering No ends the handler before any request
        ' is made.
        If (rsp = 7) Then
            Exit Sub
        End If


        Dim WC = New WebClient()


        ' Rows are handled in grid order, one at a time, with a single WebClient. Rows sent before
        ' a stop are not undone.
        For i = 0 To DataGridView1.Rows.Count - 1

            If DataGridView1.Rows(i).Cells("chk").Value Then


                SO_Ref = DataGridView1.Rows(i).Cells("reference_order_number").Value.ToString()
                ' customer_id is read into warehouse_id, and its value alone picks the script.
                warehouse_id = DataGridView1.Rows(i).Cells("customer_id").Value
                ' Each of the three listed ids maps to one script under the AutoInvoiceUrl app
                ' setting, with the reference appended as the ref query value.
                If warehouse_id = 27 Then
                    url_server = System.Configuration.ConfigurationManager.AppSettings("AutoInvoiceUrl") & "sendOrderML.php?ref=" & SO_Ref

                ElseIf warehouse_id = 81 Then
                    url_server = System.Configuration.ConfigurationManager.AppSettings("AutoInvoiceUrl") & "sendOrderWM.php?ref=" & SO_Ref

                ElseIf warehouse_id = 53 Then
                    url_server = System.Configuration.ConfigurationManager.AppSettings("AutoInvoiceUrl") & "sendOrderAZ.php?ref=" & SO_Ref

                Else
                    ' An id outside the three listed ends the whole loop, so checked rows after
                    ' this one are not sent.
                    MsgBox("Aun no podemos facturar los pedidos de esta plataforma", vbInformation, "Aviso")
                    Exit Sub
                End If

                Try
                    WC.Encoding = System.Text.Encoding.UTF8
                    ' The download blocks the UI thread until the server answers or the request
                    ' fails.
                    Dim response = WC.DownloadString(url_server)

                    Dim ParseJSON As JObject = JObject.Parse(response)

                    ' An error value of 1 shows that order's message and the loop moves on to the
                    ' next checked row.
                    error_int = ParseJSON.SelectToken("error")
                    msg = ParseJSON.SelectToken("msg")

                    If error_int = 1 Then
                        MsgBox("Ocurrio un error al enviar este pedido: " & msg, vbInformation, "Aviso")
                    End If

                Catch ex As Exception
                    ' Any failure, whether a network error or an unparseable reply, shows a
                    ' message and stops the remaining rows.
                    MsgBox("Ocurrio un error con el servidor de codigos postales, conserve la calma y no se desespere", vbInformation, "Aviso")
                    Exit Sub
                End Try

            End If

        Next

    End Sub

End Class
