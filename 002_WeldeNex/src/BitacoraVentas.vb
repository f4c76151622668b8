' Lets the user filter sale-order lines from a MySQL view, review them in a grid, export checked
' rows and open related dialogs. On load, five selection lists are filled from lookup queries,
' each with a placeholder row, and the two date pickers are set to today and tomorrow. The search
' routine reads those selections to build a filtered query, rebuilds the grid columns in a fixed
' order, binds the result and then sums prices into the total box. The export, double-click,
' select-all and cell-formatting handlers find cells by the column names and indexes that the
' search sets, so they depend on that layout.
Imports MySql.Data.MySqlClient
Public Class BitacoraVentas
    ''' <summary>
    ''' Each list's DataSource is the first table of the dataset that _GetDataSet returns. The
    ''' placeholder row is joined by UNION and sorted with the real rows by name. SelectedIndex = 0
    ''' picks whatever row sorts first, which is the placeholder when its leading dashes sort ahead
    ''' of the real names.
    ''' </summary>
    Private Sub BitacoraVentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'esta sección carga el dataset desde la configuracion inicial
        Dim _cmd3 As New MySqlCommand
        ' Only suppliers with active = 1 are listed. The placeholder has id 0, and the search
        ' treats a selection of only "0" as no supplier filter.
        _cmd3.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        Dim ds_supplier_list = _GetDataSet(_cmd3, "ds_supplier_list")

        With SupplierIdLB
            .DataSource = ds_supplier_list.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        Dim cmd As New MySqlCommand
        ' Customers come from type-1 orders added within the last month, grouped by name so each
        ' name appears once. No SelectedIndex is set here, so the starting selection is whatever
        ' the control chooses after binding.
        cmd.CommandText = "SELECT 0 AS 'customer_id', '--Todos--' AS 'customer_name' UNION SELECT customer_id,customer_name FROM v_getSaleOrderHeaderList WHERE 1=1 AND (sale_order_type_id = 1) AND (date_add>=CURDATE() + INTERVAL '-1' MONTH) GROUP BY customer_name ORDER BY 2;"
        Dim ds_channel_list = _GetDataSet(cmd, "ds_channel_list")

        With CustomerIdLB
            .DataSource = ds_channel_list.Tables(0)
            .DisplayMember = "customer_name"
            .ValueMember = "customer_id"
        End With

        ' The same command object is reused by replacing only CommandText. No parameters are ever
        ' added to it, so nothing is carried over between these lookups.
        cmd.CommandText = "SELECT 0 AS 'sale_order_status_id', '--Todos--' AS 'status_name' UNION SELECT sale_order_status_id,status_name FROM sale_order_status ORDER BY 2;"
        Dim ds_status_list = _GetDataSet(cmd, "ds_status_list")

        With StatusIdLB
            .DataSource = ds_status_list.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "sale_order_status_id"
            .SelectedIndex = 0
        End With

        ' Marketplace statuses have no id column, so the name serves as both display and value.
        ' Sorting is by the only column, and the search later treats the placeholder text as "no
        ' filter".
        cmd.CommandText = "SELECT '--Todos--' AS 'status_name' UNION SELECT status_name FROM sale_mkp_status ORDER BY 1;"
        Dim ds_marketplace_status_list = _GetDataSet(cmd, "ds_status_list")

        With ChannelStatusLB
            .DataSource = ds_marketplace_status_list.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "status_name"
            .SelectedIndex = 0
        End With

        ' An order type id of 0 means all types. The search converts SelectedValue to Integer and
        ' skips the type clause when it is 0.
        cmd.CommandText = "SELECT 0 AS 'sale_order_type_id', '--Todos--' AS 'order_sale_name' UNION SELECT sale_order_type_id,order_sale_name FROM sale_order_type ORDER BY 2;"
        Dim ds_sale_order_type_list = _GetDataSet(cmd, "ds_sale_order_type_list")

        With OrderTypeCB
            .DataSource = ds_sale_order_type_list.Tables(0)
            .DisplayMember = "order_sale_name"
            .ValueMember = "sale_order_type_id"
            .SelectedIndex = 0
        End With
        ' AddDays(0) leaves the current moment unchanged. With the date filter checked, these
        ' defaults cover today and tomorrow.
        Dim now1 = DateTime.Now().AddDays(0)
        DateTimePicker1.Value = CDate(now1)
        Dim now2 = DateTime.Now().AddDays(1)
        DateTimePicker2.Value = CDate(now2)

    End Sub

    ''' <summary>
    ''' Runs the search with the current selections; nothing is searched until this button is
    ''' pressed.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _SearchWarehouseDeliveryOrderList()
    End Sub
    ''' <summary>
    ''' Builds one SELECT over the view starting from "WHERE 1=1", so each filter just appends " AND
    ''' (...)". Returns early without querying when the date filter is on and the range is reversed.
    ''' </summary>
    Public Sub _SearchWarehouseDeliveryOrderList()
        ' Dates are read from the picker text and formatted as zero-padded year-month-day, so
        ' comparing the strings gives the same order as comparing the dates.
        Dim date1 = Convert.ToDateTime(DateTimePicker1.Text)
        Dim mydate1 As String
        mydate1 = String.Format("{0:yyyy-MM-dd}", date1)
        Dim date2 = Convert.ToDateTime(DateTimePicker2.Text)
        Dim mydate2 As String
        mydate2 = String.Format("{0:yyyy-MM-dd}", date2)
        'aqui empieza la seccion de la busqueda
        Dim id As Integer
        Dim text As String

        ' Each selected item is a bound row view; ItemArray(0) is its first column, the id. Ids
        ' are joined with commas and the trailing comma is cut, so picking ids 3 and 7 gives
        ' "3,7,", then "3,7". An empty selection stays "" and adds no filter.
        Dim customer_lst = ""
        For Each i In CustomerIdLB.SelectedItems
            customer_lst += i.Row.ItemArray(0) & ","
        Next
        If customer_lst.Length > 0 Then customer_lst = customer_lst.Substring(0, customer_lst.Length - 1)

        Dim supplier_lst = ""
        For Each i In SupplierIdLB.SelectedItems
            supplier_lst += i.Row.ItemArray(0) & ","
        Next
        If supplier_lst.Length > 0 Then supplier_lst = supplier_lst.Substring(0, supplier_lst.Length - 1)

        ' Despite its name, this list holds sale order status ids taken from StatusIdLB.
        Dim merchant_status_lst = ""
        For Each i In StatusIdLB.SelectedItems
            merchant_status_lst += i.Row.ItemArray(0) & ","
        Next
        If merchant_status_lst.Length > 0 Then merchant_status_lst = merchant_status_lst.Substring(0, merchant_status_lst.Length - 1)

        ' The separator is three characters long, but only two are trimmed, so a single pick
        ' "shipped" becomes "shipped'". This string is used only to test for an empty or
        ' placeholder-only selection; the real values are sent later as parameters.
        Dim channel_status_lst = ""
        For Each i In ChannelStatusLB.SelectedItems
            channel_status_lst += i.Row.ItemArray(0) & "','"
        Next
        If channel_status_lst.Length > 0 Then channel_status_lst = channel_status_lst.Substring(0, channel_status_lst.Length - 2)

        ' SelectedValue is converted through its string form to an Integer; 0 comes from the
        ' placeholder row.
        id = CInt(OrderTypeCB.SelectedValue.ToString)
        text = SearchTxt.Text
        Dim cmd As New MySqlCommand
        ' The grid is emptied before the query, so a rejected, empty or failed search leaves no
        ' stale rows or columns behind.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        ' The parent window's status label shows progress; it is set back to "..." on the
        ' date-error, no-result and success paths.
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        cmd.CommandText = "SELECT * FROM mu_v_bitacoraventas_light AS a  WHERE 1=1"
        ' para busqueda por texto
        If Len(text) > 3 Then
            Dim textparts = text.Split(","c)
            Dim textstring = ""
            For n = 0 To textparts.Length - 1
                textstring += "@txt" & n & ","
                cmd.Parameters.AddWithValue("@txt" & n, textparts(n))
            Next
            textstring = textstring.Substring(0, textstring.Length - 1)
            cmd.Parameters.AddWithValue("@text", text)
            cmd.CommandText += " AND (a.sale_order_id in (" & textstring & ") OR a.purchase_order_id in (" & textstring & ") OR a.reference_order_number in (" & textstring & ") OR a.seller_sku like CONCAT('%', @text, '%') OR a.product_name like CONCAT('%', @text, '%') OR a.tracking_number like CONCAT('%', @text, '%'))"
        End If
        ' When checked, a reversed range resets both pickers to today, shows a message and leaves
        ' before any query is run. When unchecked, both strings become "0", which later skips the
        ' date clause entirely.
        If chb_FilterByDate.Checked = True Then
            ' para tambien filtrar opor fecha alcanceada
            If mydate1 > mydate2 Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If
        Else
            mydate1 = "0"
            mydate2 = "0"
        End If


        ' A value of exactly "0" means only the placeholder was picked, so no customer filter is
        ' added. If the placeholder is picked together with others, for example "0,5", both ids go
        ' into the IN list. The ids are placed straight into the SQL text from the list rows.
        If Len(customer_lst) > 0 And customer_lst <> "0" Then
            cmd.CommandText += " AND (a.customer_id in (" & customer_lst & "))"
        End If

        ' Works the same way as the customer filter, using the ids taken from the supplier list.
        If Len(supplier_lst) > 0 And supplier_lst <> "0" Then
            cmd.CommandText += " AND (a.supplier_id in (" & supplier_lst & "))"
        End If

        ' Works the same way as the customer filter, using the sale order status ids.
        If Len(merchant_status_lst) > 0 And merchant_status_lst <> "0" Then
            cmd.CommandText += " AND (a.sale_order_status_id in (" & merchant_status_lst & "))"
        End If

        ' The order type id is an Integer from CInt, and it is placed directly into the SQL text.
        If id <> 0 Then 'para tipo de envio
            cmd.CommandText += " AND (a.sale_order_type_id = " & id & ")"
        End If
        If Len(channel_status_lst) > 0 And channel_status_lst <> "0" Then
            If channel_status_lst <> "--Todos--'" Then
                Dim channel_params = ""
                Dim p = 0
                For Each item In ChannelStatusLB.SelectedItems
                    channel_params += "@mkp" & p & ","
                    cmd.Parameters.AddWithValue("@mkp" & p, item.Row.ItemArray(0).ToString)
                    p += 1
                Next
                channel_params = channel_params.Substring(0, channel_params.Length - 1)
                cmd.CommandText += " AND (a.ml_shipping_status in (" & channel_params & "))"
            End If
        End If

        ' Equal dates use LIKE on the formatted day, which matches any date_add whose text
        ' contains it. Different dates use a half-open range from date1 up to the day after date2,
        ' so all of date2 is included. With the default pickers, that covers today and tomorrow.
        If mydate1 <> "0" And mydate2 <> "0" Then
            If mydate1 = mydate2 Then
                cmd.CommandText += " AND (a.date_add like '%" & mydate1 & "%')"
            Else
                cmd.CommandText += " AND (a.date_add >= '" & mydate1 & "' AND a.date_add < DATE_ADD('" & mydate2 & "', INTERVAL 1 DAY))"
            End If
        End If
        ' Rows with product_id 30100 are left out of every search, whatever else is selected.
        cmd.CommandText += " AND (a.product_id <> 30100)"
        ' Sorts by the second column the view returns through SELECT *.
        cmd.CommandText += " ORDER BY 2"

        ' The finished command goes to _GetDataSet, and only its first table is used.
        Dim _ds_orderlist = _GetDataSet(cmd, "ds_orderlist")
        Dim num = _ds_orderlist.Tables(0).Rows.Count
        ' With no rows the grid stays empty after the clear above, and the totals box is reset to
        ' zero.
        If num <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            TXTTotalAmount.Text = CDec(0).ToString("0,0.00")
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & num & " registros"
            ' AutoGenerateColumns is turned off so only the columns set up below appear.
            ' ColumnCount = 37 creates text columns at indexes 0 to 36. Inserting the checkbox at
            ' index 0 shifts them to 1 to 37, giving 38 columns, which is why the setup below runs
            ' from index 1 to 37.
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.ColumnCount = 37
            Dim ChkBoxColumn As New DataGridViewCheckBoxColumn
            ChkBoxColumn.HeaderText = ""
            ChkBoxColumn.Width = 25
            ChkBoxColumn.Name = "chk"
            ' The "chk" column is unbound and editable. The export reads it as Cells(0), and the
            ' select-all links set it by name.
            DataGridView1.Columns.Insert(0, ChkBoxColumn)
            DataGridView1.Columns(1).Name = "count_items"
            DataGridView1.Columns(1).HeaderText = "#Items"
            DataGridView1.Columns(1).DataPropertyName = "count_items"
            DataGridView1.Columns(1).Width = 10
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(1).Visible = True

            ' Index positions matter: the double-click handler branches on indexes 2, 6, 10 and
            ' 11, which are sale_order_id, product_id, quantity and purchase_order_id here.
            ' Reordering these blocks changes which action each double-click runs.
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

            ' date_add is bound as the view returns it; the double-click handler copies its
            ' ToString text into the detail form.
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

            ' Hidden columns are still bound, so the double-click and formatting handlers can read
            ' customer_id, shipping_recipient, codebar, is_kit, sale_order_status_id, supplier_id
            ' and the type name. The export skips them because it writes only visible columns.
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

            DataGridView1.Columns(34).Name = "comission"
            DataGridView1.Columns(34).HeaderText = "ComisionVenta"
            DataGridView1.Columns(34).DataPropertyName = "comission"
            DataGridView1.Columns(34).Width = 10
            DataGridView1.Columns(34).ReadOnly = True
            DataGridView1.Columns(34).Visible = True

            DataGridView1.Columns(35).Name = "shipping_amount"
            DataGridView1.Columns(35).HeaderText = "CostoEnvio"
            DataGridView1.Columns(35).DataPropertyName = "shipping_amount"
            DataGridView1.Columns(35).Width = 10
            DataGridView1.Columns(35).ReadOnly = True
            DataGridView1.Columns(35).Visible = True

            DataGridView1.Columns(36).Name = "canceled_comments"
            DataGridView1.Columns(36).HeaderText = "RazonCancelacion"
            DataGridView1.Columns(36).DataPropertyName = "canceled_comments"
            DataGridView1.Columns(36).Width = 10
            DataGridView1.Columns(36).ReadOnly = True
            DataGridView1.Columns(36).Visible = True

            ' CellFormatting reads this column by name to color the sale_order_id cell.
            DataGridView1.Columns(37).Name = "mediation_status"
            DataGridView1.Columns(37).HeaderText = "mediation_status"
            DataGridView1.Columns(37).DataPropertyName = "mediation_status"
            DataGridView1.Columns(37).Width = 10
            DataGridView1.Columns(37).ReadOnly = True
            DataGridView1.Columns(37).Visible = True

            ' Binding happens after the columns are configured, so rows fill the prepared columns
            ' through their DataPropertyName. Formatting events start once the rows are shown.
            DataGridView1.DataSource = _ds_orderlist.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
            MDIParent1.MDIMessage_lbl.Text = "..."
            ' Totals are computed after binding because _getTotals reads the grid cells, not the
            ' dataset.
            _getTotals()
        End If

    End Sub


    ''' <summary>
    ''' Export writes only rows whose "chk" cell is True. These two links set or clear that cell on
    ''' every grid row.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        For row = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(row).Cells("chk").Value = True
        Next
    End Sub

    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        For row = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(row).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Writes the checked grid rows, visible columns only, to a semicolon-separated text file in a
    ''' fixed directory, creating the directory first if it is missing, and then opens the
    ''' directory.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim _Today As Date = DateTime.Now
        Dim directoryPath As String = "\MerchantExportRALVENOR"
        If (Not System.IO.Directory.Exists(directoryPath)) Then
            System.IO.Directory.CreateDirectory(directoryPath)
        End If
        ' The name holds the padded date and time down to the second. CreateText overwrites a
        ' file that already has the name.
        Dim sw As IO.StreamWriter = IO.File.CreateText(directoryPath + "\bitacora_ventas_" & _Today.ToString("yyyyMMdd_HHmmss") & ".txt")
        ' The separator is stripped from every header and value, so no value can split a field in
        ' the output.
        Dim _sep As String = ";"
        Dim _txt As String, _rowtxt As String = ""
        ' This is the last column index, not the count. A separator is added after every written
        ' column except the grid's last one, so a hidden last column would leave a trailing ";" on
        ' each line.
        Dim _columnCount = DataGridView1.Columns.Count - 1


        'Para obtener el encabezado
        Dim _showColumnHeaders = True
        ' The header uses each column's Name, not its HeaderText. It includes "chk" because that
        ' column is visible, so every data line starts with the checkbox value.
        If _showColumnHeaders Then
            For i As Integer = 0 To _columnCount
                If DataGridView1.Columns(i).Visible = True Then
                    _rowtxt += Replace(DataGridView1.Columns(i).Name, _sep, "") & IIf(i < _columnCount, _sep, "")
                End If
            Next
            sw.WriteLine(_rowtxt)
        End If

        'Iteramos a traves de la cantidad de filas que tenga el DataGridView
        For i As Integer = 0 To DataGridView1.Rows.Count - 1

            ' Cells(0) is the "chk" column. A cell that was never ticked holds Nothing, which If
            ' treats as False, so that row is skipped.
            If DataGridView1.Rows(i).Cells(0).Value Then
                _rowtxt = ""
                'Iteramos a traves del numero de columnas que tenga el DataGridView
                For j As Integer = 0 To _columnCount
                    If DataGridView1.Columns(j).Visible = True Then
                        ' Both DBNull and Nothing are written as "NA", so empty cells still keep
                        ' their field position.
                        If IsDBNull(DataGridView1.Rows(i).Cells(j).Value) Or IsNothing(DataGridView1.Rows(i).Cells(j).Value) Then
                            _rowtxt += Replace("NA", _sep, "") & IIf(j < _columnCount, _sep, "")
                        Else
                            'Obtenemos el valor de la celda
                            _txt = DataGridView1.Rows(i).Cells(j).Value.ToString

                            'le removemos saltos de linea
                            _txt = _txt.Replace(vbCr, "")
                            ' Carriage returns and line feeds are removed so that each grid row
                            ' stays on one line of the file.
                            _txt = _txt.Replace(vbLf, "")

                            'Le removemos el separador de datos
                            _rowtxt += Replace(_txt, _sep, "") & IIf(j < _columnCount, _sep, "")
                        End If
                    End If

                Next
                'Escribimos toda la fila en el documento
                sw.WriteLine(_rowtxt)
            End If

        Next
        'Cerramos el documento y liberamos recursos
        sw.Close()
        MsgBox("Se exporto correctamente")
        ' Opens the export directory: on Unix it calls xdg-open with the backslashes turned into
        ' slashes, and elsewhere it starts the directory path directly.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & "\MerchantExportRALVENOR".Replace("\", "/") & """") Else Process.Start("\MerchantExportRALVENOR")
    End Sub

    ''' <summary>
    ''' Chooses an action by the double-clicked column index: 2 fills and opens the sale order
    ''' detail form, 11 opens a purchase order page in the browser, 10 opens the stock location
    ''' dialog and 6 opens the product form. Every branch reads DataGridView1.CurrentRow rather than
    ''' e.RowIndex.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.ColumnIndex = 2 Then
            Dim value = CInt(DataGridView1.CurrentRow.Cells("sale_order_id").Value)
            ' Fields on the default form instance are set before ShowDialog, and cell values are
            ' turned into Text implicitly. Nullable columns are checked with IsDBNull first and
            ' given defaults such as "NA", 0 or "".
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
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = CInt(0)
            Else
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = DataGridView1.CurrentRow.Cells("shipping_id_number").Value
            End If
            SaleOrderDetailForm.SODateAddTxt.Text = DataGridView1.CurrentRow.Cells("date_add").Value.ToString
            SaleOrderDetailForm.ProductIdTXT.Text = DataGridView1.CurrentRow.Cells("product_id").Value
            SaleOrderDetailForm.SellerSkuTxt.Text = DataGridView1.CurrentRow.Cells("seller_sku").Value
            SaleOrderDetailForm.SupplierNameTxt.Text = DataGridView1.CurrentRow.Cells("supplier_name").Value
            SaleOrderDetailForm.QuantityTxt.Text = DataGridView1.CurrentRow.Cells("quantity").Value
            SaleOrderDetailForm.SupplierIdTxt.Text = DataGridView1.CurrentRow.Cells("supplier_id").Value
            If IsDBNull(DataGridView1.CurrentRow.Cells("product_avg_cost").Value) Then
                SaleOrderDetailForm.ProductAvgCostTxt.Text = "0"
            Else
                SaleOrderDetailForm.ProductAvgCostTxt.Text = DataGridView1.CurrentRow.Cells("product_avg_cost").Value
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
            ' A null or 0 is_kit removes the tab keyed "TabPage2" from the detail form's tab
            ' control and sets isKitLBL to 0. Any other value leaves the tab and sets it to 1.
            If IsDBNull(DataGridView1.CurrentRow.Cells("is_kit").Value) Then
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                SaleOrderDetailForm.isKitLBL.Text = CInt(0)

            Else
                If DataGridView1.CurrentRow.Cells("is_kit").Value = 0 Then
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                    SaleOrderDetailForm.isKitLBL.Text = CInt(0)
                Else
                    SaleOrderDetailForm.isKitLBL.Text = CInt(1)
                End If
            End If

            ' A null count_items or a count of 1 or less removes "TabPage3" and sets isCartLBL to
            ' 0. Two or more items keep the tab and set it to 1.
            If IsDBNull(DataGridView1.CurrentRow.Cells("count_items").Value) Then
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                SaleOrderDetailForm.isCartLBL.Text = CInt(0)

            Else
                If DataGridView1.CurrentRow.Cells("count_items").Value <= 1 Then
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                    SaleOrderDetailForm.isCartLBL.Text = CInt(0)
                Else
                    SaleOrderDetailForm.isCartLBL.Text = CInt(1)
                End If
            End If

            ' The sale order id is set last, and then ShowDialog blocks this form until the detail
            ' form closes.
            SaleOrderDetailForm.SaleOrderIdTxt.Text = value
            SaleOrderDetailForm.ShowDialog()


        End If

        ' A null purchase order id does nothing. Otherwise the id is converted to Integer and
        ' passed in the query string of a page opened with the system's default handler.
        If e.ColumnIndex = 11 Then
            If IsDBNull(DataGridView1.CurrentRow.Cells("purchase_order_id").Value) Then

            Else
                Dim _purchase_order_id As Integer = CInt(DataGridView1.CurrentRow.Cells("purchase_order_id").Value)
                Process.Start("https://www.shop.example/_dashboard/go/print_purchase_order.html?poid=" & _purchase_order_id)
            End If

        End If
        ' Index 10 is the quantity column, but the stock location dialog gets the row's product_id
        ' through its public field before it opens.
        If e.ColumnIndex = 10 Then
            Dim _product_id As String = DataGridView1.CurrentRow.Cells("product_id").Value
            WarehouseInventoryListStockLocation.product_id = _product_id
            WarehouseInventoryListStockLocation.ShowDialog()
        End If

        ' The product form receives the product id in its text box before it is shown as a dialog.
        If e.ColumnIndex = 6 Then
            Dim _product_id As String = DataGridView1.CurrentRow.Cells("product_id").Value
            ProductFormfrm.TXTProductID.Text = _product_id
            ProductFormfrm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Adds up total_price_tax_inc over every grid row, counting DBNull as 0. The format "0,0.00"
    ''' groups thousands and shows at least two integer digits using the current culture, so 1234.5
    ''' shows as "1,234.50" and 5.5 as "05.50".
    ''' </summary>
    Private Sub _getTotals()
        Dim totalamount As Decimal
        For row = 0 To DataGridView1.Rows.Count - 1
            If IsDBNull(DataGridView1.Rows(row).Cells("total_price_tax_inc").Value) Then
                totalamount += 0
            Else
                totalamount += DataGridView1.Rows(row).Cells("total_price_tax_inc").Value
            End If
        Next
        TXTTotalAmount.Text = totalamount.ToString("0,0.00")
    End Sub

    ''' <summary>
    ''' Runs for each cell as it is painted; header rows (RowIndex &lt; 0) are skipped. Each block
    ''' first checks that its column exists by name, so the handler does nothing for columns the
    ''' grid lacks, such as after a search with no rows.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        If (e.RowIndex < 0) Then
            Return
        End If
        If DataGridView1.Columns("mediation_status") Is Nothing Then
        Else
            Dim _mediation_status = CStr(DataGridView1.Rows(e.RowIndex).Cells("mediation_status").Value)

            ' Only the sale_order_id cell is colored: open claims or disputes are red, closed ones
            ' are yellow and returns are blue. Any other status, including empty, resets the cell
            ' to white.
            If _mediation_status = "claim_opened" Or _mediation_status = "dispute_opened" Then
                DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.IndianRed
            ElseIf _mediation_status = "claim_closed" Or _mediation_status = "dispute_closed" Then
                DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.LightYellow
            ElseIf _mediation_status = "return_opened" Or _mediation_status = "return_closed" Then
                DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.LightSkyBlue
            Else
                DataGridView1.Rows(e.RowIndex).Cells("sale_order_id").Style.BackColor = Color.White
            End If
        End If

        ' This block acts only when the grid has a column named "timing", and it colors the
        ' "DaysDiff" cell by that text.
        If DataGridView1.Columns("timing") Is Nothing Then
        Else
            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("timing").Value) Then
            Else
                Dim _timing = CStr(DataGridView1.Rows(e.RowIndex).Cells("timing").Value)
                If _timing = "Vencida" Then
                    DataGridView1.Rows(e.RowIndex).Cells("DaysDiff").Style.BackColor = Color.Red
                ElseIf _timing = "Por Vencer" Then
                    DataGridView1.Rows(e.RowIndex).Cells("DaysDiff").Style.BackColor = Color.Yellow
                Else
                    DataGridView1.Rows(e.RowIndex).Cells("DaysDiff").Style.BackColor = Color.White
                End If
            End If
        End If

        If DataGridView1.Columns("is_kit") Is Nothing Then
        Else
            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("is_kit").Value) Then
                Exit Sub
            Else
                ' A kit flag of 1 shades the seller_sku and product_name cells beige, and any
                ' other value resets them to white.
                Dim _is_kit = CInt((DataGridView1.Rows(e.RowIndex).Cells("is_kit").Value))
                If _is_kit = CInt(1) Then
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
