' Fills the sale order detail window when it opens. The Load handler reads the order id, status,
' product and shipment keys already placed in the form's text boxes and labels. It switches
' buttons off according to the order status and the current user's permission columns, then calls
' a chain of loaders. Each loader queries MySQL through _GetDataSet and binds or copies the first
' returned table into a grid, a combo box or text boxes. The loaders share no state except the
' form's controls, so those key controls must be filled before Load runs. Tabs the user may not
' see, or that have no data, are removed rather than hidden.
Imports MerchantBLLWPF
Imports Telerik.WinControls.UI.Data
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Security.Cryptography
Imports Newtonsoft.Json


Partial Public Class SaleOrderDetailForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads; all work is skipped unless the form already holds a real sale
    ''' order id, so a form opened without one keeps its designer defaults.
    ''' </summary>
    Private Sub SaleOrderDetailForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The text is compared with the number 0 through VB's late-bound conversion, so "0" skips
        ' every loader below and leaves the form as designed, while text that cannot be read as a
        ' number raises a conversion error at this point.
        If (SaleOrderIdTxt.Text <> 0) Then

            ' Only status ids 1 and 3 keep the editing actions usable; for example status 2 makes
            ' both tests true (2<>1 and 2<>3) and disables SKU change, kit, cart and PDF label
            ' actions, while Button10 is switched on. And evaluates both sides here, which is
            ' harmless because both are plain comparisons.
            If (SaleOrderStatusIdTxt.Text <> 1 And SaleOrderStatusIdTxt.Text <> 3) Then
                BtnChangeSku.Enabled = False
                BtnAsignarKit.Enabled = False
                ActionSaleDetailCB.Enabled = False
                BtnAsignarCarrito.Enabled = False
                ActionCartCB.Enabled = False
                AddPdfLblBtn.Enabled = False
                Button10.Enabled = True

            End If

            ' Loads the comment type list for the comment combo; the query orders by the first
            ' column, so the ids come back ascending and index 0 is the lowest id.
            Dim sqlComm As New MySql.Data.MySqlClient.MySqlCommand
            Dim ds As DataSet

            sqlComm.CommandText = "SELECT DISTINCT comment_type_id, comment_type FROM comment_type ORDER BY 1"
            ds = _GetDataSet(sqlComm, "ds_comment_list")

            With CommentTypeCB
                .DataSource = ds.Tables(0)
                .DisplayMember = "comment_type"
                .ValueMember = "comment_type_id"
                ' Selecting index 0 requires at least one comment_type row; an empty table makes
                ' the ComboBox raise ArgumentOutOfRangeException and stops the rest of Load.
                .SelectedIndex = 0
            End With

            ' Kit components are only listed when the form was opened for a kit product; the kit
            ' grid is cleared first because _loadKitItems only appends rows and never removes old
            ' ones.
            If (isKitLBL.Text = 1) Then
                DataGridViewKit.Rows.Clear()
                'Obtenemos la lista de 
                Call _loadKitItems(ProductIdTXT.Text)
            End If
            ' Cart lines are looked up by the shipment number rather than by the sale order, so
            ' the grid shows every detail row of the view that shares this shipping id.
            If (isCartLBL.Text = 1) Then
                'Obtenemos la lista de Productos  de la Orden Carrito de la Venta
                Call _loadCartItems(ShippingIdNumberTxt.Text)
            End If
            ' Permission flags come from the first row of the logged-in user's info table; a value
            ' of 0 only ever disables controls, so a button already turned off by the status check
            ' above stays off whatever the flags say.
            If (ModelUser.ds_userinfo.Tables(0).Rows(0).Item("menu_warehouse") = 0) Then
                BtnChangeSku.Enabled = False
                ChangeStatusChannelBtn.Enabled = False
                ChangeCarrierBtn.Enabled = False
                SyncBtn.Enabled = False
                BtnAsignarCarrito.Enabled = False
                BtnAsignarKit.Enabled = False
                AddPdfLblBtn.Enabled = False
                BtnImprimirGarantia.Enabled = False
                BtnAsignarGarantia.Enabled = False
            End If

            ' Users without the sales_invoicing flag cannot start self-invoicing or mediation
            ' actions.
            If (ModelUser.ds_userinfo.Tables(0).Rows(0).Item("sales_invoicing") = 0) Then

                BtnAutofactura.Enabled = False

                BtnMediaciones.Enabled = False

            End If
            ' Without the cs_returnlabels flag the return label tab is removed outright, and its
            ' grid is then never loaded.
            If (ModelUser.ds_userinfo.Tables(0).Rows(0).Item("cs_returnlabels") = 0) Then

                WarrantyStateTxt.TabPages.RemoveByKey("TabPage5")
            Else
                Call _loadReturnLabels()

            End If
            ' The movements tab follows the same rule: it is removed for users without
            ' order_movements, otherwise _loadMovements fills it.
            If (ModelUser.ds_userinfo.Tables(0).Rows(0).Item("order_movements") = 0) Then

                WarrantyStateTxt.TabPages.RemoveByKey("TabMovements")
            Else
                Call _loadMovements()

            End If
            ' Users without the alpha flag cannot change the tracking number.
            If (ModelUser.ds_userinfo.Tables(0).Rows(0).Item("alpha") = 0) Then

                BtnChangeTrackingNumber.Enabled = False

                If Len(TrackingNumberTxt.Text) > 6 Then
                    BtnChangeTrackingNumber.Enabled = False
                End If

            End If

            'Obtenemos los Tracking de Estatus
            Call _loadSaleStatusTrack(SaleOrderIdTxt.Text)

            'Obtenemos la info de Garantia
            Call _loadWarrantyInfo(SaleOrderIdTxt.Text)

            'Obtenemos la info de envio
            Call _loadShippingInfo(SaleOrderIdTxt.Text, ProductIdTXT.Text)

            'Obtenemos si es Mediacion
            Call _loadMediationinfo(ReferenceOrderTxt.Text)

            'Obtenemos la info de Facturacion
            Call _loadInvoice()

            'Obtenemos los comentarios
            Call _loadComments()

            'Obtenemos las facturas del envio
            Call _loadForwardLabels()

            ' The loaders from the status track onward run after the permission checks, so any tab
            ' removed above is already gone before they run; _loadWarrantyInfo may also remove the
            ' warranty tab when the order has no warranty record.
            Call _loadReturnsInfo()

        End If

    End Sub


    ''' <summary>
    ''' Shows the status history of one sale order from the mu_v_salestatustracking view as three
    ''' read-only columns: status, movement date and user.
    ''' </summary>
    Sub _loadSaleStatusTrack(sale_order_id)

        'Actualizamos el datagridview
        DataGridView1.Columns.Clear()
        ' Columns and data source are reset first, so calling this again rebuilds the grid instead
        ' of adding a second set of columns.
        DataGridView1.DataSource = Nothing
        Dim sqlComm As New MySql.Data.MySqlClient.MySqlCommand
        Dim ds As DataSet

        sqlComm.CommandText = "SELECT * FROM mu_v_salestatustracking WHERE sale_order_id = @sale_order_id"
        sqlComm.Parameters.AddWithValue("@sale_order_id", sale_order_id)
        ds = _GetDataSet(sqlComm, "ds_track_info")

        ' Rows.Count is never negative, so execution always reaches the binding branch, and an
        ' order with no history shows only the three headers.
        Dim num As Integer = ds.Tables(0).Rows.Count

        If num < 0 Then

            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Exit Sub

        Else

            ' With auto generation off, only the three columns defined below appear, even though
            ' the view is queried with SELECT *; each one picks its value by DataPropertyName.
            DataGridView1.AutoGenerateColumns = False
            ' Setting the count creates three plain text columns that are then renamed and bound
            ' one by one.
            DataGridView1.ColumnCount = 3

            DataGridView1.Columns(0).Name = "status_name"
            DataGridView1.Columns(0).HeaderText = "Estatus"
            DataGridView1.Columns(0).DataPropertyName = "status_name"
            DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(0).ReadOnly = True

            DataGridView1.Columns(1).Name = "date_created"
            DataGridView1.Columns(1).HeaderText = "FechaMovimiento"
            DataGridView1.Columns(1).DataPropertyName = "date_created"
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name = "user_fullname"
            DataGridView1.Columns(2).HeaderText = "Usuario"
            DataGridView1.Columns(2).DataPropertyName = "user_fullname"
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(2).ReadOnly = True

            DataGridView1.DataSource = ds.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive too narrow for their text

        End If

    End Sub

    ''' <summary>
    ''' Lists the components of a kit product, one grid row per product_kit entry joined to its
    ''' product info, with the required quantity scaled by the ordered quantity.
    ''' </summary>
    Sub _loadKitItems(main_product_id)
        Dim sqlComm As New MySql.Data.MySqlClient.MySqlCommand
        Dim ds As DataSet
        Dim loadstring As String()

        ' The inner join drops any kit entry whose component has no row in mu_v_productinfo, so
        ' such components never appear in the grid.
        sqlComm.CommandText = "SELECT a.kit_id, a.product_id, a.kit_product_id, a.quantity, a.date_created, a.user_id, b.seller_sku, b.product_name, b.qty_available, b.qty_available_mkz, b.qty_available_almex, b.supplier_name" +
            " FROM product_kit AS a " +
            " INNER JOIN mu_v_productinfo AS b ON a.kit_product_id = b.product_id " +
            " WHERE a.product_id = @product_id"
        sqlComm.Parameters.AddWithValue("@product_id", main_product_id)
        ds = _GetDataSet(sqlComm, "ds_kit_items")
        Dim numRows As Integer = ds.Tables(0).Rows.Count

        ' No components means the grid stays as the caller left it, which Load has already
        ' cleared.
        If numRows <= 0 Then
            Exit Sub
        Else

            ' Each kit row becomes one unbound grid row; nothing is data-bound here, so later
            ' changes to the DataSet do not reach the grid.
            For index = 0 To ds.Tables(0).Rows.Count - 1 Step +1
                Dim qty_available_mkz As Integer
                Dim qty_available_almex As Integer
                Dim qty_available As Integer

                ' Missing stock figures from the view are shown as 0 instead of an empty cell; the
                ' same rule is applied to the total and to both warehouse quantities.
                If (IsDBNull(ds.Tables(0).Rows(index).Item("qty_available_mkz"))) Then
                    qty_available_mkz = 0
                Else
                    qty_available_mkz = ds.Tables(0).Rows(index).Item("qty_available_mkz")
                End If

                If (IsDBNull(ds.Tables(0).Rows(index).Item("qty_available_almex"))) Then
                    qty_available_almex = 0
                Else
                    qty_available_almex = ds.Tables(0).Rows(index).Item("qty_available_almex")
                End If

                If (IsDBNull(ds.Tables(0).Rows(index).Item("qty_available"))) Then
                    qty_available = 0
                Else
                    qty_available = ds.Tables(0).Rows(index).Item("qty_available")
                End If

                ' Values fill the grid's columns by position: an unchecked box, component id,
                ' seller SKU, name, supplier, required quantity, three stock figures and the kit
                ' row id, so this order must match DataGridViewKit's column order. Required
                ' quantity is the per-kit quantity times the order quantity text, for example 2
                ' per kit with QuantityTxt "3" gives 6.
                loadstring = {
                        (False),
                        (ds.Tables(0).Rows(index).Item("kit_product_id")),
                        (ds.Tables(0).Rows(index).Item("seller_sku")),
                        (ds.Tables(0).Rows(index).Item("product_name")),
                        (ds.Tables(0).Rows(index).Item("supplier_name")),
                        (ds.Tables(0).Rows(index).Item("quantity") * QuantityTxt.Text),
                        (qty_available),
                        (qty_available_mkz),
                        (qty_available_almex),
                        (ds.Tables(0).Rows(index).Item("kit_id"))
                    }

                ' Rows.Add takes the array as the cell values of the new row, in column order.
                DataGridViewKit.Rows.Add(loadstring)

            Next
        End If

    End Sub

    ''' <summary>
    ''' Lists every sale order detail line that shares the given shipping id number, in a grid with
    ''' a leading checkbox column and 33 bound columns.
    ''' </summary>
    Sub _loadCartItems(shipping_id)
        Dim sqlComm As New MySql.Data.MySqlClient.MySqlCommand
        Dim ds As DataSet

        ' Shipping ids of three characters or fewer are ignored, for example "123" loads nothing
        ' while "1234" is queried, and the grid keeps whatever it showed before.
        If Len(shipping_id) > 3 Then

            sqlComm.CommandText = "SELECT * FROM v_getSaleOrderDetailList2 WHERE 1=1" +
                " AND (shipping_id_number = @shipping_id)"
            sqlComm.Parameters.AddWithValue("@shipping_id", shipping_id)

            ds = _GetDataSet(sqlComm, "ds_cart_items")
            Dim numRows As Integer = ds.Tables(0).Rows.Count

            If numRows <= 0 Then

                Exit Sub
            Else

                ' Old rows are cleared before the columns are rebuilt; auto generation is off, so
                ' only the columns defined below are shown even though the view is read with
                ' SELECT *.
                DataGridViewCart.Rows.Clear()
                DataGridViewCart.AutoGenerateColumns = False
                ' Setting the count to 33 creates text columns at indexes 0 to 32. Inserting the
                ' checkbox at index 0 shifts them to 1 to 33, which is why the bound columns below
                ' start at index 1 and the last one is 33.
                DataGridViewCart.ColumnCount = 33

                Dim deleteBTNCol As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
                deleteBTNCol.HeaderText = ""
                deleteBTNCol.Width = 25
                deleteBTNCol.Name = "chk"

                ' The checkbox column has no DataPropertyName, so its ticks live only in the grid
                ' and are lost when the grid is rebound.
                DataGridViewCart.Columns.Insert(0, deleteBTNCol)

                ' Each bound column takes its value from the view column named in
                ' DataPropertyName; Name is the key for reading a cell back from a row.
                DataGridViewCart.Columns(1).Name = "count_items"
                DataGridViewCart.Columns(1).HeaderText = "#Items"
                DataGridViewCart.Columns(1).DataPropertyName = "count_items"
                DataGridViewCart.Columns(1).Width = 10
                DataGridViewCart.Columns(1).ReadOnly = True
                DataGridViewCart.Columns(1).Visible = True

                DataGridViewCart.Columns(2).Name = "sale_order_id"
                DataGridViewCart.Columns(2).HeaderText = "#SO_iD"
                DataGridViewCart.Columns(2).DataPropertyName = "sale_order_id"
                DataGridViewCart.Columns(2).Width = 60
                DataGridViewCart.Columns(2).ReadOnly = True

                DataGridViewCart.Columns(3).Name = "status_name"
                DataGridViewCart.Columns(3).HeaderText = "EstatusMerchant"
                DataGridViewCart.Columns(3).DataPropertyName = "status_name"
                DataGridViewCart.Columns(3).ReadOnly = True
                DataGridViewCart.Columns(3).Width = 50

                DataGridViewCart.Columns(4).Name = "ml_shipping_status"
                DataGridViewCart.Columns(4).HeaderText = "EstatusCanal"
                DataGridViewCart.Columns(4).DataPropertyName = "ml_shipping_status"
                DataGridViewCart.Columns(4).ReadOnly = True
                DataGridViewCart.Columns(4).Width = 50

                DataGridViewCart.Columns(5).Name = "reference_order_number"
                DataGridViewCart.Columns(5).HeaderText = "OrdenCanal"
                DataGridViewCart.Columns(5).DataPropertyName = "reference_order_number"
                DataGridViewCart.Columns(5).Width = 70
                DataGridViewCart.Columns(5).ReadOnly = True

                DataGridViewCart.Columns(6).Name = "product_id"
                DataGridViewCart.Columns(6).HeaderText = "SKU"
                DataGridViewCart.Columns(6).DataPropertyName = "product_id"
                DataGridViewCart.Columns(6).Width = 50
                DataGridViewCart.Columns(6).ReadOnly = True

                DataGridViewCart.Columns(7).Name = "seller_sku"
                DataGridViewCart.Columns(7).HeaderText = "SellerSku"
                DataGridViewCart.Columns(7).DataPropertyName = "seller_sku"
                DataGridViewCart.Columns(7).Width = 70
                DataGridViewCart.Columns(7).ReadOnly = True

                DataGridViewCart.Columns(8).Name = "product_name"
                DataGridViewCart.Columns(8).HeaderText = "Item"
                DataGridViewCart.Columns(8).DataPropertyName = "product_name"
                DataGridViewCart.Columns(8).ReadOnly = True
                DataGridViewCart.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewCart.Columns(8).Resizable = DataGridViewTriState.True

                DataGridViewCart.Columns(9).Name = "supplier_name"
                DataGridViewCart.Columns(9).HeaderText = "Proveedor"
                DataGridViewCart.Columns(9).DataPropertyName = "supplier_name"
                DataGridViewCart.Columns(9).ReadOnly = True
                DataGridViewCart.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewCart.Columns(9).Resizable = DataGridViewTriState.True

                DataGridViewCart.Columns(10).Name = "quantity"
                DataGridViewCart.Columns(10).HeaderText = "Cant"
                DataGridViewCart.Columns(10).DataPropertyName = "quantity"
                DataGridViewCart.Columns(10).Width = 30
                DataGridViewCart.Columns(10).ReadOnly = True

                DataGridViewCart.Columns(11).Name = "inventory_qty"
                DataGridViewCart.Columns(11).HeaderText = "InvMKZ"
                DataGridViewCart.Columns(11).DataPropertyName = "inventory_qty"
                DataGridViewCart.Columns(11).Width = 30
                DataGridViewCart.Columns(11).ReadOnly = True

                DataGridViewCart.Columns(12).Name = "inventory_qty"
                DataGridViewCart.Columns(12).HeaderText = "InvAlmex"
                DataGridViewCart.Columns(12).DataPropertyName = "qty_onhand_almex"
                DataGridViewCart.Columns(12).Width = 30
                DataGridViewCart.Columns(12).ReadOnly = True


                DataGridViewCart.Columns(13).Name = "purchase_order_id"
                DataGridViewCart.Columns(13).HeaderText = "#PO_iD"
                DataGridViewCart.Columns(13).DataPropertyName = "purchase_order_id"
                DataGridViewCart.Columns(13).Width = 70
                DataGridViewCart.Columns(13).ReadOnly = True

                DataGridViewCart.Columns(14).Name = "purchase_line_status_id"
                DataGridViewCart.Columns(14).HeaderText = "#PO_Estatus"
                DataGridViewCart.Columns(14).DataPropertyName = "purchase_line_status_id"
                DataGridViewCart.Columns(14).Width = 70
                DataGridViewCart.Columns(14).ReadOnly = True

                DataGridViewCart.Columns(15).Name = "user_name"
                DataGridViewCart.Columns(15).HeaderText = "Usuario"
                DataGridViewCart.Columns(15).DataPropertyName = "user_name"
                DataGridViewCart.Columns(15).Width = 70
                DataGridViewCart.Columns(15).ReadOnly = True

                DataGridViewCart.Columns(16).Name = "date_add"
                DataGridViewCart.Columns(16).HeaderText = "FechaCreacion"
                DataGridViewCart.Columns(16).DataPropertyName = "date_add"
                DataGridViewCart.Columns(16).Width = 70
                DataGridViewCart.Columns(16).ReadOnly = True

                DataGridViewCart.Columns(17).Name = "DaysDiff"
                DataGridViewCart.Columns(17).HeaderText = "DaysDiff"
                DataGridViewCart.Columns(17).DataPropertyName = "DaysDiff"
                DataGridViewCart.Columns(17).Width = 70
                DataGridViewCart.Columns(17).ReadOnly = True

                DataGridViewCart.Columns(18).Name = "customer_name"
                DataGridViewCart.Columns(18).HeaderText = "Cliente"
                DataGridViewCart.Columns(18).DataPropertyName = "customer_name"
                DataGridViewCart.Columns(18).Width = 70
                DataGridViewCart.Columns(18).ReadOnly = True

                DataGridViewCart.Columns(19).Name = "carrier_name"
                DataGridViewCart.Columns(19).HeaderText = "Paqueteria"
                DataGridViewCart.Columns(19).DataPropertyName = "carrier_name"
                DataGridViewCart.Columns(19).Width = 70
                DataGridViewCart.Columns(19).ReadOnly = True

                DataGridViewCart.Columns(20).Name = "tracking_number"
                DataGridViewCart.Columns(20).HeaderText = "TrackingNumber"
                DataGridViewCart.Columns(20).DataPropertyName = "tracking_number"
                DataGridViewCart.Columns(20).Width = 70
                DataGridViewCart.Columns(20).ReadOnly = True

                DataGridViewCart.Columns(21).Name = "sale_order_detail_id"
                DataGridViewCart.Columns(21).HeaderText = "Linea"
                DataGridViewCart.Columns(21).DataPropertyName = "sale_order_detail_id"
                DataGridViewCart.Columns(21).Width = 70
                DataGridViewCart.Columns(21).ReadOnly = True

                DataGridViewCart.Columns(22).Name = "warehouse_name"
                DataGridViewCart.Columns(22).HeaderText = "Almacen"
                DataGridViewCart.Columns(22).DataPropertyName = "warehouse_name"
                DataGridViewCart.Columns(22).Width = 70
                DataGridViewCart.Columns(22).ReadOnly = True

                DataGridViewCart.Columns(23).Name = "timing"
                DataGridViewCart.Columns(23).HeaderText = "Timing"
                DataGridViewCart.Columns(23).DataPropertyName = "timing"
                DataGridViewCart.Columns(23).Width = 70
                DataGridViewCart.Columns(23).ReadOnly = True

                DataGridViewCart.Columns(24).Name = "customer_id"
                DataGridViewCart.Columns(24).HeaderText = "CustomerId"
                DataGridViewCart.Columns(24).DataPropertyName = "customer_id"
                DataGridViewCart.Columns(24).Width = 10
                DataGridViewCart.Columns(24).ReadOnly = True
                ' Columns from here on are bound but hidden, except the cart number, so every row
                ' still carries these values for code that reads them without showing them to the
                ' user.
                DataGridViewCart.Columns(24).Visible = False

                DataGridViewCart.Columns(25).Name = "shipping_recipient"
                DataGridViewCart.Columns(25).HeaderText = "ShippingRecipient"
                DataGridViewCart.Columns(25).DataPropertyName = "shipping_recipient"
                DataGridViewCart.Columns(25).Width = 10
                DataGridViewCart.Columns(25).ReadOnly = True
                DataGridViewCart.Columns(25).Visible = False

                DataGridViewCart.Columns(26).Name = "url"
                DataGridViewCart.Columns(26).HeaderText = "URL"
                DataGridViewCart.Columns(26).DataPropertyName = "url"
                DataGridViewCart.Columns(26).Width = 10
                DataGridViewCart.Columns(26).ReadOnly = True
                DataGridViewCart.Columns(26).Visible = False

                DataGridViewCart.Columns(27).Name = "shipping_id_number"
                DataGridViewCart.Columns(27).HeaderText = "CartNo."
                DataGridViewCart.Columns(27).DataPropertyName = "shipping_id_number"
                DataGridViewCart.Columns(27).Width = 10
                DataGridViewCart.Columns(27).ReadOnly = True
                DataGridViewCart.Columns(27).Visible = True

                DataGridViewCart.Columns(28).Name = "codebar"
                DataGridViewCart.Columns(28).HeaderText = "Barcode"
                DataGridViewCart.Columns(28).DataPropertyName = "codebar"
                DataGridViewCart.Columns(28).Width = 10
                DataGridViewCart.Columns(28).ReadOnly = True
                DataGridViewCart.Columns(28).Visible = False

                DataGridViewCart.Columns(29).Name = "cost_tax_inc"
                DataGridViewCart.Columns(29).HeaderText = "cost_tax_inc"
                DataGridViewCart.Columns(29).DataPropertyName = "cost_tax_inc"
                DataGridViewCart.Columns(29).Width = 10
                DataGridViewCart.Columns(29).ReadOnly = True
                DataGridViewCart.Columns(29).Visible = False

                DataGridViewCart.Columns(30).Name = "cost_tax_exc"
                DataGridViewCart.Columns(30).HeaderText = "cost_tax_exc"
                DataGridViewCart.Columns(30).DataPropertyName = "cost_tax_exc"
                DataGridViewCart.Columns(30).Width = 10
                DataGridViewCart.Columns(30).ReadOnly = True
                DataGridViewCart.Columns(30).Visible = False

                DataGridViewCart.Columns(31).Name = "is_kit"
                DataGridViewCart.Columns(31).HeaderText = "is_kit"
                DataGridViewCart.Columns(31).DataPropertyName = "is_kit"
                DataGridViewCart.Columns(31).Width = 10
                DataGridViewCart.Columns(31).ReadOnly = True
                DataGridViewCart.Columns(31).Visible = False

                DataGridViewCart.Columns(32).Name = "sale_order_status_id"
                DataGridViewCart.Columns(32).HeaderText = "sale_order_status_id"
                DataGridViewCart.Columns(32).DataPropertyName = "sale_order_status_id"
                DataGridViewCart.Columns(32).Width = 10
                DataGridViewCart.Columns(32).ReadOnly = True
                DataGridViewCart.Columns(32).Visible = False

                DataGridViewCart.Columns(33).Name = "supplier_id"
                DataGridViewCart.Columns(33).HeaderText = "supplier_id"
                DataGridViewCart.Columns(33).DataPropertyName = "supplier_id"
                DataGridViewCart.Columns(33).Width = 10
                DataGridViewCart.Columns(33).ReadOnly = True
                DataGridViewCart.Columns(33).Visible = False

                ' Binding happens only after all columns exist, so each cell is filled from its
                ' DataPropertyName at once.
                DataGridViewCart.DataSource = ds.Tables(0)

            End If
        End If

    End Sub


    ''' <summary>
    ''' Shows the newest warranty record of a sale order in the warranty tab's text fields, or
    ''' removes that tab when the order has none.
    ''' </summary>
    Sub _loadWarrantyInfo(sale_order_id)
        Dim sqlComm As New MySql.Data.MySqlClient.MySqlCommand
        Dim ds As DataSet

        ' The ORDER BY date_created DESC with LIMIT 1 keeps only the latest warranty; the inner
        ' joins skip a warranty whose type or user row is missing, which then counts as no
        ' warranty.
        sqlComm.CommandText = "SELECT a.id,a.sale_order_id,a.warranty_type_id,a.comments,a.user_id,a.date_created,a.tracking_number,b.warranty_name,c.user_fullname " +
                            " FROM  sale_order_warranty AS a " +
                            " INNER JOIN warranty_type AS b ON a.warranty_type_id = b.warranty_type_id " +
                            " INNER JOIN `user` AS c ON a.user_id = c.user_id " +
                            " WHERE  a.sale_order_id = @sale_order_id ORDER BY a.date_created DESC LIMIT 1;"
        sqlComm.Parameters.AddWithValue("@sale_order_id", sale_order_id)

        ds = _GetDataSet(sqlComm, "warranty_info")
        Dim numRows As Integer = ds.Tables(0).Rows.Count


        ' Without a warranty the tab is removed rather than left empty, so later code cannot
        ' assume TabPage4 still exists.
        If numRows <= 0 Then

            WarrantyStateTxt.TabPages.RemoveByKey("TabPage4")

        Else


            ' Name and user are assigned straight from the row, while the date and comments go
            ' through ToString so that a database null becomes an empty string.
            WarrantyTypeNameTxt.Text = ds.Tables(0).Rows(0).Item("warranty_name")

            WarrantyCreatedByTxt.Text = ds.Tables(0).Rows(0).Item("user_fullname")

            ' The date is shown in the default text form of the returned value.
            WarrantyDatecreatedTxt.Text = ds.Tables(0).Rows(0).Item("date_created").ToString

            WarrantyCommentsTxt.Text = ds.Tables(0).Rows(0).Item("comments").ToString

            ' The warranty type id is kept in a label so it stays available on the form after
            ' loading.
            WarrantyTypeLbl.Text = ds.Tables(0).Rows(0).Item("warranty_type_id")

            ' Warranty labels are loaded only when a warranty exists, after the text fields are
            ' filled.
            Call _loadWarrantyLabels()

        End If

    End Sub

    ''' <summary>
    ''' Lists the return shipping labels of the current sale order, newest first, in a six-column
    ''' grid; only labels with shipment_type 2 are read.
    ''' </summary>
    Sub _loadReturnLabels()
        'Actualizamos el datagridview
        DataGridViewReturnLabel.Columns.Clear()
        DataGridViewReturnLabel.DataSource = Nothing

        Dim sqlComm As New MySql.Data.MySqlClient.MySqlCommand
        Dim ds As DataSet

        ' The order id is taken from the form text and converted to Integer before it is joined
        ' into the SQL text; text that is not a whole number raises a conversion error here.
        Dim saleOrderId As Integer = SaleOrderIdTxt.Text

        ' The inner join with the user table leaves out labels whose user row is missing.
        sqlComm.CommandText = "SELECT
	                        a.`key`,
	                        a.sale_order_id,
	                        a.tracking_number,
	                        a.carrier_name,
	                        a.service_type,
	                        a.shipment_cost,
	                        a.user_id,
	                        a.date_created,
	                        c.user_fullname
                        FROM
	                        shipping_label_info AS a
                        INNER JOIN `user` AS c ON a.user_id = c.user_id
                        WHERE
	                        a.sale_order_id = " & (saleOrderId) & " AND a.shipment_type = 2
                        ORDER BY
	                        a.date_created DESC"
        ds = _GetDataSet(sqlComm, "returnlabel_info")
        Dim num As Integer = ds.Tables(0).Rows.Count

        ' With no labels the grid stays in the cleared state set above, with no columns at all.
        If num <= 0 Then

        Else

            ' Auto generation is off, so only these six columns are shown even though the query
            ' also returns the key, order id and user id.
            DataGridViewReturnLabel.AutoGenerateColumns = False
            DataGridViewReturnLabel.ColumnCount = 6

            DataGridViewReturnLabel.Columns(0).Name = "carrier_name"
            DataGridViewReturnLabel.Columns(0).HeaderText = "Paqueteria"
            DataGridViewReturnLabel.Columns(0).DataPropertyName = "carrier_name"
            DataGridViewReturnLabel.Columns(0).ReadOnly = True
            DataGridViewReturnLabel.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturnLabel.Columns(0).Resizable = DataGridViewTriState.True

            DataGridViewReturnLabel.Columns(1).Name = "service_type"
            DataGridViewReturnLabel.Columns(1).HeaderText = "Servicio"
            DataGridViewReturnLabel.Columns(1).DataPropertyName = "service_type"
            DataGridViewReturnLabel.Columns(1).ReadOnly = True
            DataGridViewReturnLabel.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturnLabel.Columns(1).Resizable = DataGridViewTriState.True

            DataGridViewReturnLabel.Columns(2).Name = "tracking_number"
            DataGridViewReturnLabel.Columns(2).HeaderText = "NoGuia"
            DataGridViewReturnLabel.Columns(2).DataPropertyName = "tracking_number"
            DataGridViewReturnLabel.Columns(2).ReadOnly = True
            DataGridViewReturnLabel.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturnLabel.Columns(2).Resizable = DataGridViewTriState.True

            DataGridViewReturnLabel.Columns(3).Name = "shipment_cost"
            DataGridViewReturnLabel.Columns(3).HeaderText = "Costo"
            DataGridViewReturnLabel.Columns(3).DataPropertyName = "shipment_cost"
            DataGridViewReturnLabel.Columns(3).ReadOnly = True
            DataGridViewReturnLabel.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturnLabel.Columns(3).Resizable = DataGridViewTriState.True

            DataGridViewReturnLabel.Columns(4).Name = "date_created"
            DataGridViewReturnLabel.Columns(4).HeaderText = "FechaGarantia"
            DataGridViewReturnLabel.Columns(4).DataPropertyName = "date_created"
            DataGridViewReturnLabel.Columns(4).ReadOnly = True
            DataGridViewReturnLabel.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReturnLabel.Columns(4).Resizable = DataGridViewTriState.True

            DataGridViewReturnLabel.Columns(5).Name = "user_fullname"
            DataGridViewReturnLabel.Columns(5).HeaderText = "Usuario"
            DataGridViewReturnLabel.Columns(5).DataPropertyName = "user_fullname"
            DataGridViewReturnLabel.Columns(5).ReadOnly = True
            DataGridViewReturnLabel.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReturnLabel.Columns(5).Resizable = DataGridViewTriState.True

            ' Binding fills the six defined columns by DataPropertyName; the date and user columns
            ' keep AutoSizeMode None, so AutoResizeColumns is what widens them to their text.
            DataGridViewReturnLabel.DataSource = ds.Tables(0)
            DataGridViewReturnLabel.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive too narrow for their text

        End If
    End Sub

End Class
