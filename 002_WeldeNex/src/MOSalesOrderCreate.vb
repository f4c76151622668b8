' Builds a sales order for manufactured products from a WinForms screen. On load, the customer
' combo is filled with a placeholder row of value 0, and every manufacturing product is cached in
' skuMap under a "(ID) SKU - Name" label. Typing in the SKU box filters those labels into a
' floating list. Confirming one stores the product ID in LblSelectedProductID, which Button3 reads
' to add a grid row with its on-hand stock. Button1 checks the customer and warehouse, writes one
' order header plus one detail per grid row, then disposes the form.
Imports WeldeNex.ModelStockUpdate
Imports WeldeNex.EasyShipModel_Test
Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports Telerik.WinControls.UI.Localization

Public Class MOSalesOrderCreate
    ''' <summary>
    ''' Maps each display label to its product ID. Because the ID is part of the label, two products
    ''' with the same SKU and name still get separate keys.
    ''' </summary>
    Private skuMap As New Dictionary(Of String, Integer)
    Private SkuautocompleteList As New AutoCompleteStringCollection

    Private Sub MOSalesOrderCreate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dslst_customer As DataSet
        ' The UNION adds a row with ID 0 and the placeholder text. ORDER BY 2 sorts by name, so
        ' the placeholder's position depends on how it sorts against the real names. SelectedIndex
        ' 0 picks whatever row sorts first.
        Dim query_dslst_customer = "SELECT 0 as 'customer_id', '--Elija una opcion--' as 'customer_name' " &
            "UNION select customer_id,customer_name from customer ORDER BY 2"
        Dim Cmd_query_dslst_customer As New MySqlCommand
        Cmd_query_dslst_customer.CommandText = query_dslst_customer

        dslst_customer = _GetDataSet(Cmd_query_dslst_customer, "ds_customer_list")

        With CustomerIDCB
            .DataSource = dslst_customer.Tables(0)
            .DisplayMember = "customer_name"
            .ValueMember = "customer_id"
            .SelectedIndex = 0
        End With


        ' The SKU cache is filled once per form load. Products added to the database later only
        ' appear after the form is reopened.
        LoadSkuMap()

        ' LoadFlagLbl holds 1 when no combo rebinding is in progress; the warehouse handler sets
        ' it to 0 while it rebinds.
        LoadFlagLbl.Text = 1

    End Sub
    Private Sub CustomerIDCB_SelectedValueChanged(sender As Object, e As EventArgs) Handles CustomerIDCB.SelectedValueChanged
        Dim Customer As Integer
        Dim Cmd_getCustomerWarehouse As New MySqlCommand
        Dim query_ds As String


        query_ds = Nothing

        ' While the DataSource is being bound, Text can briefly read "System.Data.DataRowView" or
        ' the placeholder. Both cases fall to customer 0, so no warehouse query runs for them.
        If CustomerIDCB.Items.Count > 0 And CustomerIDCB.Text <> "System.Data.DataRowView" And CustomerIDCB.Text <> "--Elija una opcion--" Then
            ' The string value is implicitly converted to Integer, so a customer_id such as 1
            ' becomes the number 1.
            Customer = CustomerIDCB.SelectedValue.ToString()
        Else
            Customer = 0
        End If
        ' Only customer 1 gets the warehouse selector. For any other value, the selector is hidden
        ' and its last bound list stays in place.
        If Customer = 1 Then

            CustomerWarehouseLabel.Visible = True
            CustomerWarehouseIDCB.Visible = True

            'SI MOSTRAR
            query_ds = "SELECT 0 as location_id, '--Elija una opcion--' as location_ref_name " +
                        "UNION SELECT location_id, reference AS location_ref_name FROM mu_v_locationinfo " +
                        "WHERE location_id in (4,398,430) AND warehouse_active = 1 order by 2;"

            Cmd_getCustomerWarehouse.CommandText = query_ds
            ' The warehouse list is read through _GetDataSetMX rather than _GetDataSet. It offers
            ' three fixed location IDs, limited to active warehouses, plus a 0 placeholder that
            ' Button1 rejects.
            Dim DS_customerwarehouse As DataSet = _GetDataSetMX(Cmd_getCustomerWarehouse, "ds_warehouse_rec_list")
            LoadFlagLbl.Text = 0

            With CustomerWarehouseIDCB
                .DataSource = DS_customerwarehouse.Tables(0)
                .DisplayMember = "location_ref_name"
                .ValueMember = "location_id"
                .SelectedIndex = 0
            End With

            LoadFlagLbl.Text = 1
        Else
            CustomerWarehouseLabel.Visible = False
            CustomerWarehouseIDCB.Visible = False
        End If
    End Sub
    Private Sub LoadSkuMap()
        ' Clearing first means a reload replaces the map rather than merging stale labels into it.
        skuMap.Clear()

        Dim cmd As New MySqlCommand
        cmd.CommandText = "
        SELECT 
          p.product_id,
          p.seller_sku,
          p.product_name
        FROM product AS p
        WHERE p.is_manufacturing = 1;"

        Dim ds As DataSet = _GetDataSet(cmd, "ds_ckdlist")

        For Each row As DataRow In ds.Tables(0).Rows
            Dim productId As Integer = CInt(row("product_id"))
            Dim sellerSku = row("seller_sku").ToString()
            Dim productName = row("product_name").ToString()

            ' Formato a mostrar: (ID) SKU - Nombre
            Dim displayText = $"({productId}) {sellerSku} - {productName}"
            ' Guardamos el texto que se verá en la lista y su ID correspondiente
            skuMap(displayText) = productId
        Next
    End Sub
    Private Sub SKUConfirmarSeleccion()
        ' Without a selection there is nothing to resolve, so the textbox and label are left
        ' unchanged.
        If LstSkuFixed.SelectedItem Is Nothing Then Return

        ' Obtener la cadena seleccionada
        Dim selectedText = LstSkuFixed.SelectedItem.ToString()

        ' The label is looked up directly. The list is only ever filled from skuMap keys, so a
        ' selected item always has an entry.
        Dim selectedId As Integer = skuMap(selectedText)

        ' Worked example: for "(12) AB-7 - Tornillo", IndexOf(")") is 3, and adding 2 skips ") "
        ' to give "AB-7 - Tornillo". The next line cuts at the first " - " to get "AB-7".
        Dim afterId = selectedText.Substring(selectedText.IndexOf(")") + 2)
        Dim sku = afterId.Substring(0, afterId.IndexOf(" - "))
        Dim nombre = afterId.Substring(afterId.IndexOf(" - ") + 3)

        ' Colocar el SKU en el textbox y guardar el ID en la etiqueta del producto seleccionado
        TxtSkuFixed.Text = sku
        ' The ID goes into a label because Button3 reads its product from
        ' LblSelectedProductID.Text, not from the textbox.
        LblSelectedProductID.Text = selectedId
        LstSkuFixed.Visible = False
    End Sub
    Private Sub TxtSkuFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSkuFixed.KeyDown
        ' Down arrow moves focus into the list and preselects the first match. Enter confirms from
        ' either control, and Escape just hides the list.
        If e.KeyCode = Keys.Down AndAlso LstSkuFixed.Visible AndAlso LstSkuFixed.Items.Count > 0 Then
            LstSkuFixed.Focus()
            LstSkuFixed.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Enter Then
            SKUConfirmarSeleccion()
        ElseIf e.KeyCode = Keys.Escape Then
            TxtSkuFixed.Visible = True
            LstSkuFixed.Visible = False
        End If
    End Sub

    Private Sub TxtSkuFixed_TextChanged(sender As Object, e As EventArgs) Handles TxtSkuFixed.TextChanged
        ' Matching is a case-insensitive substring test on the whole label, so the ID, SKU or name
        ' can all match. An empty box matches every key, so clearing the text shows the full list.
        Dim buscado = TxtSkuFixed.Text.Trim().ToLower()

        Dim filtros = skuMap.Keys.
          Where(Function(k) k.ToLower().Contains(buscado)).
          ToList()

        LstSkuFixed.Items.Clear()

        If filtros.Count > 0 Then
            LstSkuFixed.Items.AddRange(filtros.ToArray())

            ' The textbox's bottom-left corner is converted to screen coordinates and then to form
            ' coordinates. The list is reparented to the form so it can float over other
            ' containers directly under the box.
            Dim screenPoint As Point = TxtSkuFixed.PointToScreen(New Point(0, TxtSkuFixed.Height))

            LstSkuFixed.Location = Me.PointToClient(screenPoint)

            LstSkuFixed.Height = 200
            LstSkuFixed.Width = 350
            LstSkuFixed.Parent = Me
            LstSkuFixed.BringToFront()
            LstSkuFixed.Visible = True
        Else
            LstSkuFixed.Visible = False
        End If
    End Sub

    Private Sub LstSkuFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles LstSkuFixed.KeyDown
        If e.KeyCode = Keys.Enter Then SKUConfirmarSeleccion()
    End Sub

    Private Sub LstSkuFixed_DoubleClick(sender As Object, e As EventArgs) Handles LstSkuFixed.DoubleClick
        SKUConfirmarSeleccion()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim dsstockonhand As DataSet
        Dim query_stock_onhand As String
        ' The label text is implicitly converted to Integer, so this only works after a product
        ' has been confirmed.
        Dim SelectedProductID As Integer = LblSelectedProductID.Text

        Dim Cmd3 As New MySqlCommand

        ' The LEFT JOIN keeps the product even when it has no stock rows at location 4197;
        ' stock_onhand then comes back NULL. Columns c1 and c2 are constant and not read below.
        query_stock_onhand = "SELECT
                              p.product_id,
                              p.seller_sku,
                              p.product_name,
                              '0.0' as c1,
                              '0.0' as c2,
                              oh.stock_onhand
                            FROM product as p 
                            LEFT JOIN (

                              SELECT 
                                x.product_id,
                                SUM(x.quantity) as 'stock_onhand'
                              FROM product_location as x
                              WHERE x.location_id = 4197
                              GROUP BY x.product_id
  
                            ) as oh on oh.product_id = p.product_id
                            WHERE p.product_id = '" & SelectedProductID & "';"

        Cmd3.CommandText = query_stock_onhand
        dsstockonhand = _GetDataSet(Cmd3, "ds_dataresult")
        Dim maxrows = dsstockonhand.Tables(0).Rows.Count

        If maxrows > 0 Then
        Else
            GroupBox2.Text = "Resultado: 0"
            MsgBox("Sin resultados en la búsqueda", vbCritical, "Sin resultados")
            Exit Sub
        End If

        'Verificación de duplicado
        For Each r As DataGridViewRow In DataGridView1.Rows
            If Not r.IsNewRow Then
                ' Duplicates are detected by the product ID held in the first grid column, so each
                ' product can appear in the grid only once.
                If r.Cells(0).Value.ToString() = SelectedProductID.ToString Then
                    MsgBox("Este producto ya ha sido agregado.", MsgBoxStyle.Information, "Duplicado")
                    Exit Sub
                End If
            End If
        Next

        DataGridView1.AutoGenerateColumns = False


        ' Columns are built the first time only; later calls reuse them because Columns.Count is
        ' then non-zero. Only quantity and sale_price are editable.
        If DataGridView1.Columns.Count = 0 Then
            ' Crea columna SKU
            Dim skuCol As New DataGridViewTextBoxColumn()
            skuCol.Name = "product_id" ' Este nombre no se verá
            skuCol.HeaderText = "SKU"
            skuCol.ValueType = GetType(Integer)   ' <-- clave
            skuCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            skuCol.ReadOnly = True
            skuCol.SortMode = DataGridViewColumnSortMode.Automatic
            DataGridView1.Columns.Add(skuCol)


            ' Crea columna Sellersku
            Dim selllerskuCol As New DataGridViewTextBoxColumn()
            selllerskuCol.Name = "seller_sku" ' Este nombre no se verá
            selllerskuCol.HeaderText = "SellerSku"
            selllerskuCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            selllerskuCol.ReadOnly = True
            selllerskuCol.SortMode = DataGridViewColumnSortMode.Automatic
            DataGridView1.Columns.Add(selllerskuCol)

            ' Crea columna Item
            Dim itemCol As New DataGridViewTextBoxColumn()
            itemCol.Name = "product_name" ' Este nombre no se verá
            itemCol.HeaderText = "Item"
            itemCol.Width = 150
            itemCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            itemCol.ReadOnly = True
            itemCol.SortMode = DataGridViewColumnSortMode.Automatic
            DataGridView1.Columns.Add(itemCol)

            Dim qtyCol As New DataGridViewTextBoxColumn()
            qtyCol.Name = "quantity"
            qtyCol.HeaderText = "Cantidad"
            qtyCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            qtyCol.ValueType = GetType(Integer)
            qtyCol.ReadOnly = False
            qtyCol.SortMode = DataGridViewColumnSortMode.Automatic
            DataGridView1.Columns.Add(qtyCol)

            Dim priceCol As New DataGridViewTextBoxColumn()
            priceCol.Name = "sale_price"
            priceCol.HeaderText = "PrecioVenta"
            priceCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            priceCol.ValueType = GetType(Decimal)
            priceCol.ReadOnly = False
            priceCol.SortMode = DataGridViewColumnSortMode.Automatic
            DataGridView1.Columns.Add(priceCol)

            Dim stockOnHand As New DataGridViewTextBoxColumn()
            stockOnHand.Name = "stock_onhand"
            stockOnHand.HeaderText = "StockDisponible"
            stockOnHand.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            stockOnHand.ValueType = GetType(Integer)
            stockOnHand.ReadOnly = True
            stockOnHand.SortMode = DataGridViewColumnSortMode.Automatic
            DataGridView1.Columns.Add(stockOnHand)

        End If

        For i As Integer = 0 To maxrows - 1

            Dim RowIn = dsstockonhand.Tables(0).Rows(i)
            Dim row_seller_sku = RowIn.Item("seller_sku").ToString()
            Dim row_product_name = RowIn.Item("product_name").ToString()
            Dim row_qty As Integer = 0
            Dim row_sale_price As Decimal = 0.0
            ' A NULL sum from the LEFT JOIN becomes 0 stock. Quantity and price start at 0 for the
            ' user to fill in.
            Dim row_stock_onhand As Integer = If(IsDBNull(RowIn.Item("stock_onhand")), 0, CInt(RowIn.Item("stock_onhand")))

            Dim rowIdx = DataGridView1.Rows.Add(SelectedProductID, row_seller_sku, row_product_name, row_qty, row_sale_price, row_stock_onhand)

        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim Customer As Integer
        Dim SalesOrderOut As Integer
        Dim CustomerCheckID As Integer
        ' Every order created here uses payment mode 7, with empty shipping terms and dispatch
        ' warehouse.
        Dim payment_mode As Integer = 7
        Dim shipping_terms As String = ""
        Dim warehouse_dispatch As String = ""
        Dim Cmd3 As New MySqlCommand


        Customer = CustomerIDCB.SelectedValue
        ' The placeholder value 0 fails this check, which forces a real customer.
        If Customer > 0 Then
        Else
            MsgBox("Seleccione el cliente", MsgBoxStyle.OkOnly)
            Return
        End If

        If Customer = 1 Then
            ' Any exception while reading or converting the warehouse value is treated the same as
            ' selecting no warehouse.
            Try
                CustomerCheckID = CustomerWarehouseIDCB.SelectedValue
            Catch ex As Exception
                MsgBox("Debe de selecionar un almacen", MsgBoxStyle.OkOnly)
                Return
            End Try
            If CustomerCheckID = 0 Then
                MsgBox("Debe de selecionar un almacen", MsgBoxStyle.OkOnly)
                Return
            End If
        Else
            MsgBox("Solo puede hacer ventas de MO en MX-Lormelix", MsgBoxStyle.OkOnly)
            Return
        End If

        Dim l_shipment_cost As Decimal
        Dim l_shipment_service As String
        Dim selected_Sku As Integer
        Dim l_sale_price As Decimal
        Dim l_handling_fee As Decimal
        Dim l_commission_fee As Decimal
        Dim l_gateway_fee As Decimal
        Dim l_other_fee As Decimal
        Dim l_local_tax As Decimal
        Dim warehouseout As String

        l_local_tax = 0

        Dim customer_warehouse_txt As String
        If Customer = 1 Then
            customer_warehouse_txt = CustomerWarehouseIDCB.SelectedValue.ToString()
        End If

        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            ' The header is created on the first row only, and its ID is reused for every detail.
            ' An empty grid creates no header, but the success message still shows.
            If i = 0 Then SalesOrderOut = _addSaleOrderHeader(Customer, payment_mode, 1, "", shipping_terms, warehouse_dispatch, customer_warehouse_txt)

            Dim itemSkuQuantity As Integer
            ' Values come from the typed columns, so quantity and price arrive as Integer and
            ' Decimal. Untouched cells keep the 0 written by Button3.
            itemSkuQuantity = DataGridView1.Rows(i).Cells("quantity").Value
            selected_Sku = DataGridView1.Rows(i).Cells("product_id").Value

            ' añade este producto (col 1 del DataGridView)

            l_shipment_cost = "0.00"
            l_sale_price = DataGridView1.Rows(i).Cells("sale_price").Value
            l_handling_fee = "0.00"
            l_commission_fee = "0.00"
            l_gateway_fee = "0.00"
            l_other_fee = "0.00"
            warehouseout = "0"
            l_shipment_service = "0"

            ' The price typed in the grid is the line's price with tax, as on the sale order form.
            _addSaleOrderDetail(SalesOrderOut, selected_Sku, itemSkuQuantity, l_shipment_cost, "0.00", l_handling_fee, l_commission_fee, l_gateway_fee, l_other_fee, l_local_tax, 1, l_sale_price, l_sale_price / 1.16, warehouseout, l_shipment_service)

        Next
        MsgBox("Se crearon las extracciones correctamente", MsgBoxStyle.OkOnly)
        ' Disposing the form closes it after the order is written, so it cannot be submitted a
        ' second time from the same screen.
        Dispose()
    End Sub
End Class
