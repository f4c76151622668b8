' Lists sale-order lines from a MySQL view, lets the user tick rows, and applies bulk status
' changes, a semicolon-separated export, or opens one order for detail. Load fills the supplier,
' customer, status and order-type combo boxes. In each, the value 0 means "no filter" to the
' search routine. The search rebuilds the grid on every run with a fixed column layout plus an
' unbound checkbox column named "chk". The bulk-action button, the export button and the
' select/unselect links all read or write that "chk" column. Column names such as "sale_order_id"
' are the shared contract between the layout code and every handler that reads cells by name.
Imports MySql.Data.MySqlClient
Public Class SaleOrderListfrm

    ''' <summary>
    ''' Fills the four filter lists. Each starts with a sentinel row, 0, added by UNION.
    ''' </summary>
    Private Sub SaleOrderListfrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' One command object is built for the supplier list only. In each query, ORDER BY 2 sorts
        ' the merged UNION rows by the name column, so where the sentinel lands depends on how its
        ' label sorts against real names.
        Dim cmd As New MySqlCommand
        Dim ds_spl As DataSet

        'building supplier_cb
        cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        ' Only Tables(0) of the returned DataSet is used. That first table is bound directly as
        ' the combo's data source.
        ds_spl = ModelMain._GetDataSet(cmd, "ds_supplier_list")
        With CBSupplier_id
            .DataSource = ds_spl.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0

        End With


        'building Customer_CB
        Dim cmd_cib As New MySqlCommand
        Dim ds_channel As DataSet
        ' Customers come from the order view rather than a customer table. They are limited to
        ' sale_order_type_id = 1 and grouped by customer_name, so a customer appears once per name
        ' and only if such orders exist.
        cmd_cib.CommandText = "SELECT 0 AS 'customer_id', '--Todos--' AS 'customer_name' UNION SELECT customer_id,customer_name FROM v_getOrderlistSalidasMenudeo WHERE 1=1 AND (sale_order_type_id = 1) GROUP BY customer_name ORDER BY 2;"
        ds_channel = ModelMain._GetDataSet(cmd_cib, "ds_channel_list")
        With CustomerIdCB
            .DataSource = ds_channel.Tables(0)
            .DisplayMember = "customer_name"
            .ValueMember = "customer_id"
            .SelectedIndex = 0

        End With

        'building status_id_CB
        Dim ds_status_Sale As DataSet
        ' The same command object is reused by replacing CommandText. None of these queries adds
        ' parameters, so nothing carries over between them.
        cmd_cib.CommandText = "SELECT 0 AS 'sale_order_status_id', '--Todos--' AS 'status_name' UNION SELECT sale_order_status_id,status_name FROM sale_order_status ORDER BY 2;"
        ds_status_Sale = ModelMain._GetDataSet(cmd_cib, "ds_status_list")
        With StatusIdCB
            .DataSource = ds_status_Sale.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "sale_order_status_id"
            .SelectedIndex = 0
        End With

        'Building orderTypeCB
        Dim ds_order_sale_type As DataSet
        ' The type ids listed here are the values the search compares against sale_order_type_id.
        cmd_cib.CommandText = "SELECT 0 AS 'sale_order_type_id', '--Todos--' AS 'order_sale_name' UNION SELECT sale_order_type_id,order_sale_name FROM sale_order_type ORDER BY 2;"
        ds_order_sale_type = ModelMain._GetDataSet(cmd_cib, "ds_sale_order_type_list")
        With OrderTypeCB
            .DataSource = ds_order_sale_type.Tables(0)
            .DisplayMember = "order_sale_name"
            .ValueMember = "sale_order_type_id"
            .SelectedIndex = 0
        End With


    End Sub

    ''' <summary>
    ''' Runs the search with whatever the filter controls currently hold.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        _SearchSaleDeliveryOrderList()
    End Sub

    ''' <summary>
    ''' Each SelectedValue goes through ToString and is implicitly converted to Integer. The
    ''' sentinel "0" becomes 0, which skips that filter. Each combo must have a selection, because a
    ''' Nothing SelectedValue fails at ToString.
    ''' </summary>
    Sub _SearchSaleDeliveryOrderList()
        Dim customer_id As Integer = CustomerIdCB.SelectedValue.ToString
        Dim supplier_id As Integer = CBSupplier_id.SelectedValue.ToString
        Dim status_id As Integer = StatusIdCB.SelectedValue.ToString
        Dim type_st_id As Integer = OrderTypeCB.SelectedValue.ToString
        Dim rows As Integer
        Dim search As String
        ' SelectedItem is Nothing when nothing is chosen in the channel status box. Its items are
        ' not filled by this class.
        Dim ml_status_shipping As String = ChannelStatusCB.SelectedItem
        search = SearchTxt.Text

        Dim ds_data As DataSet
        Dim cmd As New MySqlCommand
        ' Columns are removed and the source unbound before each run. Without this, the "chk"
        ' insert and the column layout below would stack on top of the previous search's columns.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        ' WHERE 1=1 lets every optional clause below start with " AND" regardless of which ones
        ' are added.
        cmd.CommandText = "SELECT * FROM v_getOrderlistSalidasMenudeo WHERE 1=1"

        ' Free text is applied only when longer than three characters: "1234" filters, "123" is
        ' ignored. The ids and order number must match exactly, while the seller SKU and product
        ' name match on any substring. One @search parameter serves all three exact comparisons.
        If Len(search) > 3 Then
            cmd.CommandText = cmd.CommandText + " AND (sale_order_id = @search OR purchase_order_id = @search OR reference_order_number = @search OR seller_sku like @search_like OR product_name like @search_like)"
            cmd.Parameters.AddWithValue("@search", search)
            cmd.Parameters.AddWithValue("@search_like", "%" & search & "%")
        End If

        ' These ids are Integers, so only digits are concatenated into the SQL text.
        If customer_id <> 0 Then
            cmd.CommandText = cmd.CommandText & " AND (customer_id = " & customer_id & ")"
        End If
        If supplier_id <> 0 Then
            cmd.CommandText = cmd.CommandText & " AND (supplier_id = " & supplier_id & ")"
        End If
        If status_id <> 0 Then
            cmd.CommandText = cmd.CommandText & " AND (sale_order_status_id = " & status_id & ")"
        End If
        If type_st_id <> 0 Then
            cmd.CommandText = cmd.CommandText & " AND (sale_order_type_id = " & type_st_id & ")"
        End If
        If type_st_id <> 0 Then
            cmd.CommandText = cmd.CommandText & " AND (sale_order_type_id = " & type_st_id & ")"
        End If

        If Len(ml_status_shipping) > 0 Or Not IsNothing(ml_status_shipping) Then
            If ml_status_shipping <> "Todos" Then
                cmd.CommandText = cmd.CommandText + " AND (ml_shipping_status = @ml_shipping_status)"
                cmd.Parameters.AddWithValue("@ml_shipping_status", ml_status_shipping)
            End If
        End If

        ' Rows with product_id 30100 are excluded from every search, whatever filters are set.
        cmd.CommandText = cmd.CommandText + " AND (product_id <> 30100)"
        ' The sort is by column position in the view. Reordering the view's columns changes the
        ' result order.
        cmd.CommandText = cmd.CommandText + " ORDER BY 2"
        ds_data = ModelMain._GetDataSet(cmd, "ds_orderlist")
        ' On zero rows, the grid stays empty because it was cleared above. Only the counter and
        ' status label change, and a message box is shown.
        rows = ds_data.Tables(0).Rows.Count
        If rows <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", vbCritical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & rows & " registros"
            ' With auto-generation off, only the columns configured below appear. Each one finds
            ' its data through DataPropertyName, which is the view's column name.
            DataGridView1.AutoGenerateColumns = False
            ' This creates 34 text columns at indexes 0 to 33. Inserting "chk" at index 0 shifts
            ' them to 1 to 34, giving 35 columns in total, which is why the layout runs from
            ' Columns(1) to Columns(34).
            DataGridView1.ColumnCount = 34

            ' The checkbox column has no DataPropertyName, so ticks live only in the grid. They
            ' are lost whenever the search runs again. The bulk action reads it by name, and the
            ' export reads it as Cells(0).
            Dim col As New DataGridViewCheckBoxColumn
            col.HeaderText = ""
            col.Width = 25
            col.Name = "chk"
            DataGridView1.Columns.Insert(0, col)

            ' Kept visible, but only 10 pixels wide.
            DataGridView1.Columns(1).Name = "count_items"
            DataGridView1.Columns(1).HeaderText = "#Items"
            DataGridView1.Columns(1).DataPropertyName = "count_items"
            DataGridView1.Columns(1).Width = 10
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(1).Visible = True

            ' The bulk action reads this cell by the name "sale_order_id" as the order id.
            ' Double-click also reads it to open the order.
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


            ' Although headed "SKU", this column holds product_id. The bulk action reads it as the
            ' item id for the stock update.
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


            ' The bulk action reads this as the quantity passed to the stock update.
            DataGridView1.Columns(10).Name = "quantity"
            DataGridView1.Columns(10).HeaderText = "Cant"
            DataGridView1.Columns(10).DataPropertyName = "quantity"
            DataGridView1.Columns(10).Width = 30
            DataGridView1.Columns(10).ReadOnly = True

            DataGridView1.Columns(11).Name = "qty_available_mkz"
            DataGridView1.Columns(11).HeaderText = "InvMKZ"
            DataGridView1.Columns(11).DataPropertyName = "qty_available_mkz"
            DataGridView1.Columns(11).Width = 30
            DataGridView1.Columns(11).ReadOnly = True

            DataGridView1.Columns(12).Name = "qty_available_almex"
            DataGridView1.Columns(12).HeaderText = "InvAlmex"
            DataGridView1.Columns(12).DataPropertyName = "qty_available_almex"
            DataGridView1.Columns(12).Width = 30
            DataGridView1.Columns(12).ReadOnly = True

            DataGridView1.Columns(13).Name = "purchase_order_id"
            DataGridView1.Columns(13).HeaderText = "#PO_iD"
            DataGridView1.Columns(13).DataPropertyName = "purchase_order_id"
            DataGridView1.Columns(13).Width = 70
            DataGridView1.Columns(13).ReadOnly = True

            DataGridView1.Columns(14).Name = "purchase_line_status_id"
            DataGridView1.Columns(14).HeaderText = "#PO_Estatus"
            DataGridView1.Columns(14).DataPropertyName = "purchase_line_status_id"
            DataGridView1.Columns(14).Width = 70
            DataGridView1.Columns(14).ReadOnly = True

            DataGridView1.Columns(15).Name = "user_name"
            DataGridView1.Columns(15).HeaderText = "Usuario"
            DataGridView1.Columns(15).DataPropertyName = "user_name"
            DataGridView1.Columns(15).Width = 70
            DataGridView1.Columns(15).ReadOnly = True

            DataGridView1.Columns(16).Name = "date_add"
            DataGridView1.Columns(16).HeaderText = "FechaCreacion"
            DataGridView1.Columns(16).DataPropertyName = "date_add"
            DataGridView1.Columns(16).Width = 70
            DataGridView1.Columns(16).ReadOnly = True

            DataGridView1.Columns(17).Name = "DaysDiff"
            DataGridView1.Columns(17).HeaderText = "DaysDiff"
            DataGridView1.Columns(17).DataPropertyName = "DaysDiff"
            DataGridView1.Columns(17).Width = 70
            DataGridView1.Columns(17).ReadOnly = True

            DataGridView1.Columns(18).Name = "customer_name"
            DataGridView1.Columns(18).HeaderText = "Cliente"
            DataGridView1.Columns(18).DataPropertyName = "customer_name"
            DataGridView1.Columns(18).Width = 70
            DataGridView1.Columns(18).ReadOnly = True

            DataGridView1.Columns(19).Name = "carrier_name"
            DataGridView1.Columns(19).HeaderText = "Paqueteria"
            DataGridView1.Columns(19).DataPropertyName = "carrier_name"
            DataGridView1.Columns(19).Width = 70
            DataGridView1.Columns(19).ReadOnly = True

            DataGridView1.Columns(20).Name = "tracking_number"
            DataGridView1.Columns(20).HeaderText = "TrackingNumber"
            DataGridView1.Columns(20).DataPropertyName = "tracking_number"
            DataGridView1.Columns(20).Width = 70
            DataGridView1.Columns(20).ReadOnly = True

            ' The bulk action reads this as the detail id for both the status and stock calls.
            DataGridView1.Columns(21).Name = "sale_order_detail_id"
            DataGridView1.Columns(21).HeaderText = "Linea"
            DataGridView1.Columns(21).DataPropertyName = "sale_order_detail_id"
            DataGridView1.Columns(21).Width = 70
            DataGridView1.Columns(21).ReadOnly = True


            DataGridView1.Columns(22).Name = "warehouse_name"
            DataGridView1.Columns(22).HeaderText = "Almacen"
            DataGridView1.Columns(22).DataPropertyName = "warehouse_name"
            DataGridView1.Columns(22).Width = 70
            DataGridView1.Columns(22).ReadOnly = True

            DataGridView1.Columns(23).Name = "timing"
            DataGridView1.Columns(23).HeaderText = "Timing"
            DataGridView1.Columns(23).DataPropertyName = "timing"
            DataGridView1.Columns(23).Width = 70
            DataGridView1.Columns(23).ReadOnly = True


            ' Columns 24 to 34 are hidden except number 27. They still carry their values with
            ' each row and are written by the export, which walks every column.
            DataGridView1.Columns(24).Name = "customer_id"
            DataGridView1.Columns(24).HeaderText = "CustomerId"
            DataGridView1.Columns(24).DataPropertyName = "customer_id"
            DataGridView1.Columns(24).Width = 10
            DataGridView1.Columns(24).ReadOnly = True
            DataGridView1.Columns(24).Visible = False

            DataGridView1.Columns(25).Name = "shipping_recipient"
            DataGridView1.Columns(25).HeaderText = "ShippingRecipient"
            DataGridView1.Columns(25).DataPropertyName = "shipping_recipient"
            DataGridView1.Columns(25).Width = 10
            DataGridView1.Columns(25).ReadOnly = True
            DataGridView1.Columns(25).Visible = False

            DataGridView1.Columns(26).Name = "url"
            DataGridView1.Columns(26).HeaderText = "URL"
            DataGridView1.Columns(26).DataPropertyName = "url"
            DataGridView1.Columns(26).Width = 10
            DataGridView1.Columns(26).ReadOnly = True
            DataGridView1.Columns(26).Visible = False

            ' Unlike its hidden neighbours, this column stays visible.
            DataGridView1.Columns(27).Name = "shipping_id_number"
            DataGridView1.Columns(27).HeaderText = "CartNo."
            DataGridView1.Columns(27).DataPropertyName = "shipping_id_number"
            DataGridView1.Columns(27).Width = 10
            DataGridView1.Columns(27).ReadOnly = True
            DataGridView1.Columns(27).Visible = True

            DataGridView1.Columns(28).Name = "codebar"
            DataGridView1.Columns(28).HeaderText = "Barcode"
            DataGridView1.Columns(28).DataPropertyName = "codebar"
            DataGridView1.Columns(28).Width = 10
            DataGridView1.Columns(28).ReadOnly = True
            DataGridView1.Columns(28).Visible = False

            DataGridView1.Columns(29).Name = "cost_tax_inc"
            DataGridView1.Columns(29).HeaderText = "cost_tax_inc"
            DataGridView1.Columns(29).DataPropertyName = "cost_tax_inc"
            DataGridView1.Columns(29).Width = 10
            DataGridView1.Columns(29).ReadOnly = True
            DataGridView1.Columns(29).Visible = False

            DataGridView1.Columns(30).Name = "cost_tax_exc"
            DataGridView1.Columns(30).HeaderText = "cost_tax_exc"
            DataGridView1.Columns(30).DataPropertyName = "cost_tax_exc"
            DataGridView1.Columns(30).Width = 10
            DataGridView1.Columns(30).ReadOnly = True
            DataGridView1.Columns(30).Visible = False

            DataGridView1.Columns(31).Name = "is_kit"
            DataGridView1.Columns(31).HeaderText = "is_kit"
            DataGridView1.Columns(31).DataPropertyName = "is_kit"
            DataGridView1.Columns(31).Width = 10
            DataGridView1.Columns(31).ReadOnly = True
            DataGridView1.Columns(31).Visible = False

            DataGridView1.Columns(32).Name = "sale_order_status_id"
            DataGridView1.Columns(32).HeaderText = "sale_order_status_id"
            DataGridView1.Columns(32).DataPropertyName = "sale_order_status_id"
            DataGridView1.Columns(32).Width = 10
            DataGridView1.Columns(32).ReadOnly = True
            DataGridView1.Columns(32).Visible = False

            DataGridView1.Columns(33).Name = "supplier_id"
            DataGridView1.Columns(33).HeaderText = "supplier_id"
            DataGridView1.Columns(33).DataPropertyName = "supplier_id"
            DataGridView1.Columns(33).Width = 10
            DataGridView1.Columns(33).ReadOnly = True
            DataGridView1.Columns(33).Visible = False

            DataGridView1.Columns(34).Name = "tracking_base64"
            DataGridView1.Columns(34).HeaderText = "tracking_base64"
            DataGridView1.Columns(34).DataPropertyName = "tracking_base64"
            DataGridView1.Columns(34).Width = 10
            DataGridView1.Columns(34).ReadOnly = True
            DataGridView1.Columns(34).Visible = False

            ' Binding happens after the layout is set, so rows fill the prepared columns by
            ' DataPropertyName.
            DataGridView1.DataSource = ds_data.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
            ' The status text is set back here when rows were found, and in the branch above
            ' after an empty result.
            MDIParent1.MDIMessage_lbl.Text = "..."
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then applies the action chosen in ActionMerchantCB to every ticked
    ''' row. Afterwards it reruns the search to show the new statuses.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim result As Integer = MessageBox.Show(
            "¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?", "Aviso", MessageBoxButtons.YesNo)

        ' The box offers only Yes and No, so any answer other than No proceeds.
        If (result = DialogResult.No) Then Exit Sub

        Dim order_id As Integer
        Dim detail_id As Integer
        Dim item_id As Integer
        Dim qty As Integer
        Dim action As String

        action = ActionMerchantCB.SelectedItem()

        For a = 0 To DataGridView1.Rows.Count - 1
            ' An untouched checkbox cell holds Nothing, which converts to False, so only rows
            ' explicitly ticked are processed.
            If DataGridView1.Rows(a).Cells("chk").Value Then
                order_id = DataGridView1.Rows(a).Cells("sale_order_id").Value()
                detail_id = DataGridView1.Rows(a).Cells("sale_order_detail_id").Value()
                item_id = DataGridView1.Rows(a).Cells("product_id").Value()
                qty = DataGridView1.Rows(a).Cells("quantity").Value()
                ' "Surtido" updates stock first, then sets status 2. The other actions only set a
                ' status: "Cancelar" sets 5, "Pendiente" sets 1, "Entregado" sets 12 and "Enviado"
                ' sets 11. Any other action, or Nothing, leaves the row untouched.
                If action = "Surtido" Then
                    Call ModelStock._ProductStockUpdate(item_id, qty, 3, order_id, detail_id, 1, 18, "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0", "0", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00")
                    Call ModelSales._updSaleOrderStatus(order_id, detail_id, 2)
                ElseIf action = "Cancelar" Then
                    Call ModelSales._updSaleOrderStatus(order_id, detail_id, 5)
                ElseIf action = "Pendiente" Then
                    Call ModelSales._updSaleOrderStatus(order_id, detail_id, 1)
                ElseIf action = "Entregado" Then
                    Call ModelSales._updSaleOrderStatus(order_id, detail_id, 12)
                ElseIf action = "Enviado" Then
                    Call ModelSales._updSaleOrderStatus(order_id, detail_id, 11)
                End If
            End If
        Next

        ' The refresh rebuilds the grid, so all ticks are cleared after the action.
        _SearchSaleDeliveryOrderList()
    End Sub

    ''' <summary>
    ''' Writes ticked rows to a text file in a folder at the root of the current drive, creating the
    ''' folder if needed. It then opens that folder.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim dr As DateTime = DateTime.Now
        Dim daypath As String = "\MerchantExportRALVENOR"
        'directory for txt export
        If Not System.IO.Directory.Exists(daypath) Then
            System.IO.Directory.CreateDirectory(daypath)
        End If

        Dim objWriter2 As System.IO.StreamWriter
        ' The name joins padded month, day, hour and minute, e.g. 12 Dec at 14:05 gives
        ' "SOlisting_12121405.txt". CreateText overwrites a file of the same name, so exports in the
        ' same minute on the same day replace each other.
        objWriter2 = System.IO.File.CreateText(daypath & "\SOlisting_" & dr.ToString("MMddHHmm") & ".txt")
        ' Finally closes the writer even if a cell fails to convert. The exception still
        ' propagates, so the success message is not shown in that case.
        Try

        'data exporting
        Dim separator As String = ";"

        ' This holds the last column index, not a count. With the 35-column layout it is 34, and
        ' the loops below include index 34.
        Dim ColumnCount As Integer = DataGridView1.Columns().Count - 1

        Dim columnsName As String = ""
        Dim isColumnHeader As Boolean = True

        If isColumnHeader Then
            For i As Integer = 0 To ColumnCount
                ' The header row uses the grid column Names, starting with "chk". Any ";" is
                ' stripped from a name so it cannot split a field, and IIf adds the separator
                ' after every name except the last.
                columnsName += Replace(DataGridView1.Columns(i).Name, separator, "") & IIf(i < ColumnCount, separator, "")
            Next
            objWriter2.WriteLine(columnsName)
        End If

        'Exporta el grid
        For x As Integer = 0 To DataGridView1.Rows.Count - 1

            ' Cells(0) is the "chk" column, so only ticked rows are written. The first field of
            ' each line is therefore "True".
            If DataGridView1.Rows(x).Cells(0).Value() Then
                columnsName = ""
                For y = 0 To ColumnCount
                    ' Separators are removed from values as well, so a product name "A;B" is
                    ' written as "AB". A database null turns into an empty field through ToString.
                    columnsName += Replace(DataGridView1.Rows(x).Cells(y).Value.ToString(), separator, "") & IIf(y < ColumnCount, separator, "")
                Next

                objWriter2.WriteLine(columnsName)
            End If

        Next
        Finally
            objWriter2.Close()
        End Try
        MsgBox("Se exporto correctamente")
        ' On Unix the backslashes become slashes and the folder is passed to xdg-open. Otherwise
        ' the same path is handed to Process.Start.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & "\MerchantExportRALVENOR".Replace("\", "/") & """") Else Process.Start("\MerchantExportRALVENOR")
    End Sub

    ''' <summary>
    ''' Sets every row's tick, which makes the next bulk action or export cover all displayed rows.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = True
        Next
    End Sub

    ''' <summary>
    ''' Clears every row's tick, so a bulk action or export afterwards does nothing until rows are
    ''' ticked again.
    ''' </summary>
    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Uses CurrentRow rather than the clicked row index. SourceLBL is set to 0 before the order id
    ''' is passed, and ShowDialog blocks this form until the order form closes.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        SaleOrderFormFrm.SourceLBL.Text = 0
        SaleOrderFormFrm.TxtSaleOrderId.Text = DataGridView1.CurrentRow.Cells("sale_order_id").Value
        SaleOrderFormFrm.ShowDialog()
    End Sub


End Class
