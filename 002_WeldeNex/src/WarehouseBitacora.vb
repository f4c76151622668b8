Imports MySql.Data.MySqlClient
Imports System.IO

Public Class WarehouseBitacora

    ''' <summary>
    ''' Runs each list query through ModelMain._GetDataSet, binds the first table and selects index
    ''' 0. That is the placeholder row whenever it sorts first, because ORDER BY 2 orders by the
    ''' display name and '-' sorts before letters and digits.
    ''' </summary>
    Private Sub WarehouseBitacora_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' One command object serves every list; only its CommandText changes between queries,
        ' apart from the customer query, which gets a fresh command.
        Dim mycommab As MySqlCommand = New MySqlCommand
        Dim dba As DataSet

        'Proveedores
        mycommab.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        dba = ModelMain._GetDataSet(mycommab, "ds_supplier_list")

        With SupplierIdLB
            .DataSource = dba.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        'Clientes
        mycommab = New MySqlCommand
        ' Customer choices come only from orders of type 1 created within the last month, one row
        ' per customer name through GROUP BY. Customers with no such recent order are not offered.
        mycommab.CommandText = "SELECT 0 AS 'customer_id', '--Todos--' AS 'customer_name' UNION SELECT customer_id,customer_name FROM v_getSaleOrderHeaderList WHERE 1=1 AND (sale_order_type_id = 1) AND (date_add>=CURDATE() + INTERVAL '-1' MONTH) GROUP BY customer_name ORDER BY 2;"
        Dim ds_customerlist As DataSet = ModelMain._GetDataSet(mycommab, "ds_channel_list")
        With CustomerIdLB
            .DataSource = ds_customerlist.Tables(0)
            .DisplayMember = "customer_name"
            .ValueMember = "customer_id"
            .SelectedIndex = 0
        End With

        'Estatus orden de venta
        mycommab.CommandText = "SELECT 0 AS 'sale_order_status_id', '--Todos--' AS 'status_name' UNION SELECT sale_order_status_id,status_name FROM sale_order_status ORDER BY 2;"
        Dim ds_statuslist1 As DataSet = ModelMain._GetDataSet(mycommab, "ds_status_list")
        With StatusIdLB
            .DataSource = ds_statuslist1.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "sale_order_status_id"
            .SelectedIndex = 0
        End With


        'Estatus Venta marketplace
        mycommab.CommandText = "SELECT '--Todos--' AS 'status_name' UNION SELECT status_name FROM sale_mkp_status ORDER BY 1;"
        Dim ds_statuslist2 As DataSet = ModelMain._GetDataSet(mycommab, "ds_status_list")
        With ChannelStatusLB
            .DataSource = ds_statuslist2.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "status_name"
            .SelectedIndex = 0
        End With

        'OrderTypeCB
        mycommab.CommandText = "SELECT 0 AS 'sale_order_type_id', '--Todos--' AS 'order_sale_name' UNION SELECT sale_order_type_id,order_sale_name FROM sale_order_type ORDER BY 2;"
        Dim ds_sale_order_type_list As DataSet = ModelMain._GetDataSet(mycommab, "ds_sale_order_type_list")
        With OrderTypeCB
            .DataSource = ds_sale_order_type_list.Tables(0)
            .DisplayMember = "order_sale_name"
            .ValueMember = "sale_order_type_id"
            .SelectedIndex = 0
        End With

        'FECHAS
        Me.DateTimePicker1.Value = Date.Now.AddDays(0)
        Me.DateTimePicker2.Value = Date.Now.AddDays(1)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _Search()
    End Sub


    ''' <summary>
    ''' Builds the query text in steps: the base SELECT, then optional conditions for search text,
    ''' customers, suppliers, order statuses, order type, channel statuses and dates, then a fixed
    ''' product exclusion and the ordering. It finishes by laying out and binding the grid, or by
    ''' reporting zero results.
    ''' </summary>
    Sub _Search()

        ' Both picker texts are parsed and reformatted as yyyy-MM-dd strings, a form in which
        ' plain string comparison matches date order; the start-after-end check and the SQL date
        ' literals rely on this.
        Dim datefrom2 As Date = Convert.ToDateTime(DateTimePicker1.Text)
        Dim selfdatefrom2 As String = String.Format("{0:yyyy-MM-dd}", datefrom2)

        Dim datefrom1 As Date = Convert.ToDateTime(DateTimePicker2.Text)
        Dim selfdatefrom1 As String = String.Format("{0:yyyy-MM-dd}", datefrom1)

        Dim customer_id, rowCount As Integer
        Dim SearchInput As String
        Dim customerText As String = ""

        ' Each selected item is a bound row view whose first column is the id, so selected
        ' customers 4 and 9 build '4,9,' before the trim below.
        For Each x As Object In CustomerIdLB.SelectedItems
            customerText += x.Row.ItemArray(0) & ","
        Next
        ' Removes the trailing comma, so items 4 and 9 give "4,9". With no item selected the text
        ' stays empty.
        If customerText.Length > 0 Then customerText = customerText.Substring(0, customerText.Length - 1)

        Dim supplierText As String = ""
        For Each x As Object In SupplierIdLB.SelectedItems
            supplierText += x.Row.ItemArray(0) & ","
        Next
        ' Trims the trailing comma in the same way as for customers; the status list below is
        ' handled identically.
        supplierText = supplierText.Substring(0, supplierText.Length - 1)

        Dim statusText As String = ""
        For Each x As Object In StatusIdLB.SelectedItems
            statusText += x.Row.ItemArray(0) & ","
        Next
        statusText = statusText.Substring(0, statusText.Length - 1)

        Dim channelStatusText As String = ""
        For Each x As Object In ChannelStatusLB.SelectedItems
            ' Names are joined with a quote, comma, quote sequence, so names A and B give A','B','
            ' and cutting the last two characters leaves A','B'. The condition added later
            ' supplies the opening quote, giving ('A','B').
            channelStatusText += x.Row.ItemArray(0) & "','"
        Next
        channelStatusText = channelStatusText.Substring(0, channelStatusText.Length - 2)

        customer_id = OrderTypeCB.SelectedValue.ToString
        SearchInput = SearchTxt.Text

        Dim ds As DataSet
        Dim mycommand As MySqlCommand = New MySqlCommand

        ' Clearing columns and data first means a search that returns no rows leaves the grid
        ' empty rather than showing the previous result.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        ' The query has no WHERE clause: each ' AND ...' appended below extends the ON condition
        ' of the last INNER JOIN, which for an inner join drops non-matching rows just as a WHERE
        ' would. One row comes back per tracking entry, so an order moved several times appears
        ' several times, each dated by a.date_created.
        mycommand.CommandText = "SELECT
        c.count_items,  
        c.sale_order_id,
        c.status_name,
        c.ml_shipping_status,
        c.reference_order_number,
        c.product_id,
        c.seller_sku,
        c.product_name,
        c.supplier_name,
        c.quantity,
        c.purchase_order_id,
        c.purchase_line_status_id,
        b.user_name,/*a.user_name,*/
        a.date_created,/*a.date_add,*/
        c.customer_name,
        c.carrier_name,
        c.tracking_number,
        c.sale_order_detail_id,
        c.warehouse_name,
        c.customer_id,
        c.shipping_recipient,
        c.shipping_id_number,
        c.codebar,
        c.cost_tax_exc,
        c.purchase_unit_cost_tax_exc,
        c.purchase_unit_cost_discount,
        c.is_kit,
        c.sale_order_status_id,
        c.supplier_id,
        c.sale_order_type_name,
        c.unit_price_tax_inc,
        c.total_price_tax_inc,
        c.mediation_status,
        c.warehouse_name,
        c.product_avg_cost
        FROM
        sale_order_tracking AS a
        INNER JOIN `user` AS b ON a.user_id = b.user_id
        INNER JOIN mu_v_bitacoraventas_light AS c ON a.sale_order_id = c.sale_order_id"

        ' Text longer than three characters is split on commas, and each piece becomes its own
        ' parameter for the IN lists; the whole text, commas included, is also matched with LIKE.
        ' For '101,202' the lists read (@search0,@search1) and the LIKE value is '%101,202%'.
        ' Shorter text adds no search condition.
        If Len(SearchInput) > 3 Then
            Dim searchParams As New List(Of String)
            Dim searchValues() As String = SearchInput.Split(","c)
            For p As Integer = 0 To searchValues.Length - 1
                searchParams.Add("@search" & p)
                mycommand.Parameters.AddWithValue("@search" & p, searchValues(p))
            Next
            Dim searchList As String = String.Join(",", searchParams)
            mycommand.Parameters.AddWithValue("@searchLike", "%" & SearchInput & "%")
            mycommand.CommandText = mycommand.CommandText + " AND (c.sale_order_id in (" + searchList + ") OR c.purchase_order_id in (" + searchList + ") OR c.reference_order_number in (" + searchList + ") OR c.seller_sku like @searchLike OR c.product_name like @searchLike OR c.tracking_number like @searchLike)"
        End If

        ' With the date filter on, a start later than the end resets both pickers to today, warns
        ' the user and returns before any query runs. With it off, both strings become '0', which
        ' the date block further down reads as no date condition.
        If chb_FilterByDate.Checked Then
            If selfdatefrom2 > selfdatefrom1 Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Return
            End If
        Else
            selfdatefrom2 = "0"
            selfdatefrom1 = "0"
        End If

        ' The filter is skipped only when the placeholder alone is selected. Selecting the
        ' placeholder together with id 4 gives '0,4', which still filters and keeps customer 4.
        If Len(customerText) > 0 And customerText <> "0" Then
            mycommand.CommandText = mycommand.CommandText + " AND (c.customer_id in (" + customerText + "))"
        End If

        If Len(supplierText) > 0 And supplierText <> "0" Then
            mycommand.CommandText = mycommand.CommandText + " AND (c.supplier_id in (" + supplierText + "))"
        End If

        ' This condition is on the tracking table's status column (alias a), while the grid shows
        ' c.status_name from the view.
        If Len(statusText) > 0 And statusText <> "0" Then
            mycommand.CommandText = mycommand.CommandText + " AND (a.sale_order_status_id in (" + statusText + "))"
        End If

        If customer_id <> 0 Then
            mycommand.CommandText = mycommand.CommandText + " AND (c.sale_order_type_id = " + CStr(customer_id) + ")"
        End If

        If Len(channelStatusText) > 0 And channelStatusText <> "0" Then
            If channelStatusText <> "--Todos--'" Then
                mycommand.CommandText = mycommand.CommandText + " AND (c.ml_shipping_status in ('" + channelStatusText + "))"
            End If
        End If

        'Fechas
        If selfdatefrom2 <> "0" And selfdatefrom1 <> "0" Then
            ' Equal dates match by LIKE on the yyyy-MM-dd text, which catches every time of that
            ' day; different dates use the range in the Else branch.
            If selfdatefrom2 = selfdatefrom1 Then
                mycommand.CommandText = mycommand.CommandText + " AND (a.date_created like '%" + CStr(selfdatefrom2) + "%')"
            Else
                ' The range runs up to, but not including, midnight after the end date, so the
                ' whole end day is included.
                mycommand.CommandText = mycommand.CommandText + " AND (a.date_created >= '" + CStr(selfdatefrom2) + "' AND a.date_created < DATE_ADD('" + CStr(selfdatefrom1) + "', INTERVAL 1 DAY))"
            End If
        End If

        ' Rows for product id 30100 are left out of every search.
        mycommand.CommandText = mycommand.CommandText + " AND (c.product_id <> 30100)"

        mycommand.CommandText = mycommand.CommandText + " ORDER BY a.date_created"

        ds = ModelMain._GetDataSet(mycommand, "ds_orderlist")

        rowCount = ds.Tables(0).Rows.Count
        ' When rows come back, the grid layout is built by hand and then bound; when none do, the
        ' count shows zero and a message box reports it.
        If rowCount > 0 Then

            GroupBox2.Text = "Resultado: " + CStr(rowCount) + " registros"

            ' With AutoGenerateColumns off, only columns given a DataPropertyName below show data.
            ' The 28 columns plus the checkbox inserted at index 0 make 29, indices 0 to 28. The
            ' double-click handler relies on index 2 being sale_order_id and index 11 being
            ' purchase_order_id.
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.ColumnCount = 28

            'Creamos las celdas con la marca de seleccion
            Dim column As New DataGridViewCheckBoxColumn()
            column.HeaderText = ""
            column.Width = 25
            column.Name = "chk"
            ' The checkbox column is unbound. Its name 'chk' is what the select and unselect links
            ' set, and the export reads it as cell 0.
            DataGridView1.Columns.Insert(0, column)

            DataGridView1.Columns(1).Name = "count_items"
            DataGridView1.Columns(1).HeaderText = "#Items"
            DataGridView1.Columns(1).DataPropertyName = "count_items"
            DataGridView1.Columns(1).Width = 10
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(1).Visible = True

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

            DataGridView1.Columns(14).Name = "date_created"
            DataGridView1.Columns(14).HeaderText = "FechaMovimiento"
            DataGridView1.Columns(14).DataPropertyName = "date_created"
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

            DataGridView1.Columns(20).Name = "customer_id"
            DataGridView1.Columns(20).HeaderText = "CustomerId"
            DataGridView1.Columns(20).DataPropertyName = "customer_id"
            DataGridView1.Columns(20).Width = 10
            DataGridView1.Columns(20).ReadOnly = True
            ' Hidden columns still carry their values, which the double-click handler copies into
            ' the detail form and the formatting handler reads.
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

            DataGridView1.Columns(24).Name = "is_kit"
            DataGridView1.Columns(24).HeaderText = "is_kit"
            DataGridView1.Columns(24).DataPropertyName = "is_kit"
            DataGridView1.Columns(24).Width = 10
            DataGridView1.Columns(24).ReadOnly = True
            DataGridView1.Columns(24).Visible = False

            DataGridView1.Columns(25).Name = "sale_order_status_id"
            DataGridView1.Columns(25).HeaderText = "sale_order_status_id"
            DataGridView1.Columns(25).DataPropertyName = "sale_order_status_id"
            DataGridView1.Columns(25).Width = 10
            DataGridView1.Columns(25).ReadOnly = True
            DataGridView1.Columns(25).Visible = False

            DataGridView1.Columns(26).Name = "supplier_id"
            DataGridView1.Columns(26).HeaderText = "supplier_id"
            DataGridView1.Columns(26).DataPropertyName = "supplier_id"
            DataGridView1.Columns(26).Width = 10
            DataGridView1.Columns(26).ReadOnly = True
            DataGridView1.Columns(26).Visible = False

            DataGridView1.Columns(27).Name = "sale_order_type_name"
            DataGridView1.Columns(27).HeaderText = "TipoVenta"
            DataGridView1.Columns(27).DataPropertyName = "sale_order_type_name"
            DataGridView1.Columns(27).Width = 10
            DataGridView1.Columns(27).ReadOnly = True
            DataGridView1.Columns(27).Visible = False

            DataGridView1.Columns(28).Name = "product_avg_cost"
            DataGridView1.Columns(28).HeaderText = "product_avg_cost"
            DataGridView1.Columns(28).DataPropertyName = "product_avg_cost"
            DataGridView1.Columns(28).Width = 10
            DataGridView1.Columns(28).ReadOnly = True
            DataGridView1.Columns(28).Visible = False

            ' Binding comes after the columns exist, so each column is filled through its
            ' DataPropertyName.
            DataGridView1.DataSource = ds.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide

            MDIParent1.MDIMessage_lbl.Text = "..."
        Else
            GroupBox2.Text = "Resultado: " + "0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", vbCritical, "Sin resultados")
            Return
        End If


    End Sub

    ''' <summary>
    ''' Checks every row's box, which decides which rows Button5 exports.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        For intCounter = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(intCounter).Cells("chk").Value = True
        Next
    End Sub

    ''' <summary>
    ''' Clears every checkbox; with none checked, the export writes only the header line.
    ''' </summary>
    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        For intCounter = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(intCounter).Cells("chk").Value = False
        Next
    End Sub


    ''' <summary>
    ''' Writes the grid's checked rows to a new semicolon-separated text file in the folder named by
    ''' ruta, creating the folder first if needed, then opens that folder.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim datoFecha As Date = System.DateTime.Now
        Dim ruta As String = "\MerchantExportRALVENOR"

        If Not Directory.Exists(ruta) Then
            Directory.CreateDirectory(ruta)
        End If

        ' The name holds the padded date and time to the second. File.CreateText overwrites any
        ' file that already has the same name.
        Dim nombreArchivo As String = "bitacora_ventas_" & datoFecha.ToString("yyyyMMddHHmmss") & ".txt"

        Dim sw As StreamWriter = File.CreateText(ruta + "\" + nombreArchivo)
        Dim separador As String = ";"

        Dim textoLinea As String
        Dim limiteColumnas As Integer = DataGridView1.Columns.Count - 1
        Dim x As String = ""
        'Construimos la fila de cabeceras (los nombres de columna)
        With DataGridView1
            Dim cabecera As Boolean = True
            If cabecera Then
                ' The header lists every grid column name, including the unbound 'chk' and the
                ' hidden columns, joined by ';' with none after the last. Any ';' inside a name is
                ' removed so the field count stays fixed.
                For i As Integer = 0 To limiteColumnas Step 1
                    x = x + Replace(.Columns(i).Name, separador, "") & IIf(i < limiteColumnas, separador, "")
                Next
                sw.WriteLine(x)
            End If
        End With


        'Ahora las filas. Solo las marcadas.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
            ' Only rows whose checkbox cell holds True are written. A checkbox that was never
            ' touched holds Nothing, which converts to False.
            If DataGridView1.Rows(i).Cells(0).Value Then
                'Construimos cada fila de columnas a partir de cada registro
                x = ""
                For y As Integer = 0 To limiteColumnas Step 1
                    ' Null or DBNull cells become NA. Other values lose CR, LF and ';' so each
                    ' record stays on one line with one field per column; a product name 'A;B' is
                    ' written as 'AB'.
                    If IsDBNull(DataGridView1.Rows(i).Cells(y).Value) Or IsNothing(DataGridView1.Rows(i).Cells(y).Value) Then
                        x = x + Replace("NA", separador, "") & IIf(y < limiteColumnas, separador, "")
                    Else
                        textoLinea = DataGridView1.Rows(i).Cells(y).Value.ToString
                        textoLinea = textoLinea.Replace(Chr(13), "")
                        textoLinea = textoLinea.Replace(Chr(10), "")
                        x = x + Replace(textoLinea, separador, "") & IIf(y < limiteColumnas, separador, "")
                    End If
                Next
                sw.WriteLine(x)
            End If
        Next

        'Finalmente cerramos el StreamWriter
        sw.Close()

        MsgBox("Se exporto correctamente")
        ' On Unix the backslashes become slashes and xdg-open shows the folder; elsewhere
        ' Process.Start opens the folder through the shell.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & ruta.Replace("\", "/") & """") Else Call Process.Start(ruta)


    End Sub

    ''' <summary>
    ''' A double-click on column 2 copies the current row into SaleOrderDetailForm and shows that
    ''' form modally. On column 11 it opens the purchase-order print page, and other columns do
    ''' nothing.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        If e.ColumnIndex = 2 Then

            Dim sale_order_id As Integer
            sale_order_id = CInt(DataGridView1.CurrentRow.Cells("sale_order_id").Value)
            SaleOrderDetailForm.SaleOrderDetailIdLBL.Text = DataGridView1.CurrentRow.Cells("sale_order_detail_id").Value
            SaleOrderDetailForm.CustomerIdLBL.Text = DataGridView1.CurrentRow.Cells("customer_id").Value
            SaleOrderDetailForm.ProductNameTxt.Text = DataGridView1.CurrentRow.Cells("product_name").Value
            SaleOrderDetailForm.SaleOrderStatusIdTxt.Text = DataGridView1.CurrentRow.Cells("sale_order_status_id").Value
            SaleOrderDetailForm.SaleOrderStatusNameTxt.Text = DataGridView1.CurrentRow.Cells("status_name").Value
            ' Cells that may be DBNull get fallback text ('NA', '0' or empty) here, while the
            ' remaining fields are assigned straight from their cell values.
            If IsDBNull(DataGridView1.CurrentRow.Cells("shipping_recipient").Value) Then
                SaleOrderDetailForm.ShippingRecipientTxt.Text = "NA"
            Else
                SaleOrderDetailForm.ShippingRecipientTxt.Text = DataGridView1.CurrentRow.Cells("shipping_recipient").Value
            End If
            If IsDBNull(DataGridView1.CurrentRow.Cells("shipping_id_number").Value) Then
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = "0"
            Else
                SaleOrderDetailForm.ShippingIdNumberTxt.Text = DataGridView1.CurrentRow.Cells("shipping_id_number").Value
            End If

            SaleOrderDetailForm.ProductIdTXT.Text = DataGridView1.CurrentRow.Cells("product_id").Value
            SaleOrderDetailForm.SellerSkuTxt.Text = DataGridView1.CurrentRow.Cells("seller_sku").Value
            SaleOrderDetailForm.SupplierNameTxt.Text = DataGridView1.CurrentRow.Cells("supplier_name").Value
            SaleOrderDetailForm.QuantityTxt.Text = DataGridView1.CurrentRow.Cells("quantity").Value
            SaleOrderDetailForm.SupplierIdTxt.Text = DataGridView1.CurrentRow.Cells("supplier_id").Value
            ' The cost field is set to 0 whatever the row's cost columns hold.
            SaleOrderDetailForm.CostTaxExcTxt.Text = "0"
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
            SaleOrderDetailForm.ChannelTxt.Text = DataGridView1.CurrentRow.Cells("customer_name").Value 'Canal
            If IsDBNull(DataGridView1.CurrentRow.Cells("carrier_name").Value) Then 'Paqueteria
                SaleOrderDetailForm.CarrierTxt.Text = ""
            Else
                SaleOrderDetailForm.CarrierTxt.Text = DataGridView1.CurrentRow.Cells("carrier_name").Value 'Paqueteria
            End If
            If IsDBNull(DataGridView1.CurrentRow.Cells("tracking_number").Value) Then 'Tracking Num
                SaleOrderDetailForm.TrackingNumberTxt.Text = ""
            Else
                SaleOrderDetailForm.TrackingNumberTxt.Text = DataGridView1.CurrentRow.Cells("tracking_number").Value 'Tracking Num
            End If
            If IsDBNull(DataGridView1.CurrentRow.Cells("ml_shipping_status").Value) Then
                SaleOrderDetailForm.ShippingStatus.Text = ""
            Else
                SaleOrderDetailForm.ShippingStatus.Text = DataGridView1.CurrentRow.Cells("ml_shipping_status").Value
            End If

            ' The kit tab (TabPage2) is removed unless is_kit is non-null and non-zero; isKitLBL
            ' records the same outcome as '1' or '0'.
            If IsDBNull(DataGridView1.CurrentRow.Cells("is_kit").Value) Then
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                SaleOrderDetailForm.isKitLBL.Text = "0"
            Else
                If DataGridView1.CurrentRow.Cells("is_kit").Value = 0 Then
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
                    SaleOrderDetailForm.isKitLBL.Text = "0"
                Else
                    SaleOrderDetailForm.isKitLBL.Text = "1"
                End If
            End If

            ' The cart tab (TabPage3) stays only when count_items is above 1: a value of 3 keeps
            ' it, while 1 or DBNull removes it. isCartLBL mirrors this.
            If IsDBNull(DataGridView1.CurrentRow.Cells("count_items").Value) Then
                SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                SaleOrderDetailForm.isCartLBL.Text = "0"
            Else
                If DataGridView1.CurrentRow.Cells("count_items").Value <= 1 Then
                    SaleOrderDetailForm.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
                    SaleOrderDetailForm.isCartLBL.Text = "0"
                Else
                    SaleOrderDetailForm.isCartLBL.Text = "1"
                End If
            End If

            ' The order id is set last, just before ShowDialog, which blocks until the detail form
            ' closes.
            SaleOrderDetailForm.SaleOrderIdTxt.Text = sale_order_id
            SaleOrderDetailForm.ShowDialog()

        ElseIf e.ColumnIndex = 11 Then

            ' Rows without a purchase order do nothing. Otherwise the id goes into the poid query
            ' value and the system opens the page.
            If IsDBNull(DataGridView1.CurrentRow.Cells("purchase_order_id").Value) Then
            Else

                Dim purchase_order_id As Integer
                purchase_order_id = CInt(DataGridView1.CurrentRow.Cells("purchase_order_id").Value)
                Process.Start("https://www.store.example/_dashboard/go/print_purchase_order.html?poid=" + CStr(purchase_order_id))

            End If
        End If


    End Sub

    ''' <summary>
    ''' Runs for each painted cell. Header cells (row index -1) are skipped because the lookups
    ''' below need a data row.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        If e.RowIndex < 0 Then Return

        If DataGridView1.Columns("timing") Is Nothing Then
            'no existe la columna
        Else
            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("timing").Value) Then
                'no validamos desfases 'timing
            Else
                Dim timing_str As String = DataGridView1.Rows(e.RowIndex).Cells("timing").Value
                If timing_str = "Vencida" Then
                    DataGridView1.Rows(e.RowIndex).Cells("DaysDiff").Style.BackColor = Color.Red
                ElseIf timing_str = "Por Vencer" Then
                    DataGridView1.Rows(e.RowIndex).Cells("DaysDiff").Style.BackColor = Color.Yellow
                Else
                    DataGridView1.Rows(e.RowIndex).Cells("DaysDiff").Style.BackColor = Color.White
                End If
            End If
        End If

        ' Kit rows (is_kit = 1) get a beige seller SKU and product name. Any other non-null value
        ' resets both to white, because formatting runs again each time a row repaints.
        If DataGridView1.Columns("is_kit") Is Nothing Then
            'no existe la columna
        Else
            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("is_kit").Value) Then
                'no validamos ser kit
            Else
                Dim is_kit_int As Integer = DataGridView1.Rows(e.RowIndex).Cells("is_kit").Value
                If is_kit_int = 1 Then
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
