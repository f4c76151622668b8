' Lists order lines that are ready for picking in a grid, and hands a chosen line to
' WarehousePickingForm. Button3 runs _Search, which builds a filtered query over the
' v_getOrderlistSalidasMenudeo view, lays out fixed grid columns by name and binds the result
' table. Double-clicking the order-id cell reads that row's cells by those column names. It fills
' WarehousePickingForm's grid with one row, or one row per kit component, and then shows the form
' modally. The double-click and formatting handlers both look cells up by the names _Search
' assigns, so a search must run before they find those columns.
Imports MySql.Data.MySqlClient

Public Class WarehousePickingList

    Private Sub WarehousePickingList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _Search()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call, so repeated searches never stack columns or
    ''' rows.
    ''' </summary>
    Sub _Search()
        Dim SearchText As String = SearchTxt.Text
        Dim _qty As Integer
        Dim _ds As DataSet
        Dim _cmd As New MySqlCommand
        ' Clearing first means the zero-result exit below leaves an empty grid rather than the
        ' previous search's rows.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        mdiparent1.MDIMessage_lbl.Text = "Ejecutando query..."

        ' WHERE 1=1 lets every later filter start with AND, whether or not the search clause was
        ' added.
        _cmd.CommandText = "SELECT * FROM v_getOrderlistSalidasMenudeo WHERE 1=1"
        ' Search text is applied only with four or more characters. Shorter or empty text lists
        ' every line that passes the fixed filters. The three order-number columns need an exact
        ' match, while the other columns match a substring through @search_like. For example,
        ' "ABCD" becomes "%ABCD%".
        If Len(SearchText) > 3 Then
            _cmd.CommandText += " AND (sale_order_id = @search OR purchase_order_id = @search OR reference_order_number = @search OR seller_sku like @search_like OR product_name like @search_like OR tracking_number like @search_like OR shipping_id_number like @search_like)"
            _cmd.Parameters.AddWithValue("@search", SearchText)
            _cmd.Parameters.AddWithValue("@search_like", "%" & SearchText & "%")
        End If
        ' These filters apply on every search, with or without search text.
        _cmd.CommandText += " AND (sale_order_type_id in (1,2))"
        _cmd.CommandText += " AND (product_id <> 30100)"
        _cmd.CommandText += " AND (sale_order_status_id = 6)"
        _cmd.CommandText += " AND (warehouse_id = 28 OR warehouse_id IS null)"
        ' ORDER BY 2 sorts by the view's second column, whatever that column is.
        _cmd.CommandText += " ORDER BY 2"
        _ds = _GetDataSet(_cmd, "ds_orderlist")

        '// Validar si el query de producto tiene resultados
        _qty = _ds.Tables(0).Rows.Count
        ' Zero rows: the result caption is reset, the status label is cleared and the grid stays
        ' empty.
        If _qty <= 0 Then
            '// Si no tiene resultados mostrar mensaje
            GroupBox2.Text = "Resultado: 0"
            mdiparent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", vbCritical, "Sin resultados")
            Exit Sub
        End If

        GroupBox2.Text = "Resultado: " & _qty & " registros"
        ' With auto-generation off, only the columns defined below appear, each filled through its
        ' DataPropertyName. Any other view columns are ignored.
        DataGridView1.AutoGenerateColumns = False
        ' This creates 17 text columns at indices 0-16. Inserting the checkbox at 0 shifts them to
        ' 1-17, which is why configuration runs from index 1 to 17, for 18 columns in total.
        DataGridView1.ColumnCount = 17

        ' The checkbox column has no DataPropertyName, so it stays unbound and, unlike the
        ' read-only data columns, editable.
        Dim chkcol As New DataGridViewCheckBoxColumn()
        chkcol.HeaderText = ""
        chkcol.Width = 25
        chkcol.Name = "chk"
        DataGridView1.Columns.Insert(0, chkcol)

        ' The Name values are what other handlers look up, for example Cells("sale_order_id").
        ' Renaming a column breaks those lookups.
        DataGridView1.Columns(1).Name = "sale_order_id"
        DataGridView1.Columns(1).HeaderText = "#SO_iD"
        DataGridView1.Columns(1).DataPropertyName = "sale_order_id"
        DataGridView1.Columns(1).Width = 60
        DataGridView1.Columns(1).ReadOnly = True

        DataGridView1.Columns(2).Name = "reference_order_number"
        DataGridView1.Columns(2).HeaderText = "OrdenCanal"
        DataGridView1.Columns(2).DataPropertyName = "reference_order_number"
        DataGridView1.Columns(2).Width = 70
        DataGridView1.Columns(2).ReadOnly = True

        DataGridView1.Columns(3).Name = "status_name"
        DataGridView1.Columns(3).HeaderText = "EstatusMerchant"
        DataGridView1.Columns(3).DataPropertyName = "status_name"
        DataGridView1.Columns(3).Width = 70
        DataGridView1.Columns(3).ReadOnly = True

        DataGridView1.Columns(4).Name = "ml_shipping_status"
        DataGridView1.Columns(4).HeaderText = "EstatusCanal"
        DataGridView1.Columns(4).DataPropertyName = "ml_shipping_status"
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

        DataGridView1.Columns(7).Name = "product_name"
        DataGridView1.Columns(7).HeaderText = "Item"
        DataGridView1.Columns(7).DataPropertyName = "product_name"
        DataGridView1.Columns(7).ReadOnly = True
        DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridView1.Columns(7).Resizable = DataGridViewTriState.True

        DataGridView1.Columns(8).Name = "supplier_name"
        DataGridView1.Columns(8).HeaderText = "Proveedor"
        DataGridView1.Columns(8).DataPropertyName = "supplier_name"
        DataGridView1.Columns(8).ReadOnly = True
        DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridView1.Columns(8).Resizable = DataGridViewTriState.True

        DataGridView1.Columns(9).Name = "quantity"
        DataGridView1.Columns(9).HeaderText = "Cant"
        DataGridView1.Columns(9).DataPropertyName = "quantity"
        DataGridView1.Columns(9).Width = 30
        DataGridView1.Columns(9).ReadOnly = True

        DataGridView1.Columns(10).Name = "date_add"
        DataGridView1.Columns(10).HeaderText = "FechaCreacion"
        DataGridView1.Columns(10).DataPropertyName = "date_add"
        DataGridView1.Columns(10).Width = 70
        DataGridView1.Columns(10).ReadOnly = True

        DataGridView1.Columns(11).Name = "warehouse_name"
        DataGridView1.Columns(11).HeaderText = "Almacen"
        DataGridView1.Columns(11).DataPropertyName = "warehouse_name"
        DataGridView1.Columns(11).Width = 70
        DataGridView1.Columns(11).ReadOnly = True

        DataGridView1.Columns(12).Name = "location_name"
        DataGridView1.Columns(12).HeaderText = "Ubicacion"
        DataGridView1.Columns(12).DataPropertyName = "location_name"
        DataGridView1.Columns(12).Width = 10
        DataGridView1.Columns(12).ReadOnly = True
        DataGridView1.Columns(12).Visible = True

        ' Hidden columns carry values the double-click and formatting handlers read without
        ' showing them.
        DataGridView1.Columns(13).Name = "location_barcode"
        DataGridView1.Columns(13).HeaderText = "location_barcode"
        DataGridView1.Columns(13).DataPropertyName = "location_barcode"
        DataGridView1.Columns(13).Width = 10
        DataGridView1.Columns(13).ReadOnly = True
        DataGridView1.Columns(13).Visible = False

        DataGridView1.Columns(14).Name = "location_id"
        DataGridView1.Columns(14).HeaderText = "location_id"
        DataGridView1.Columns(14).DataPropertyName = "location_id"
        DataGridView1.Columns(14).Width = 10
        DataGridView1.Columns(14).ReadOnly = True
        DataGridView1.Columns(14).Visible = False

        DataGridView1.Columns(15).Name = "is_kit"
        DataGridView1.Columns(15).HeaderText = "is_kit"
        DataGridView1.Columns(15).DataPropertyName = "is_kit"
        DataGridView1.Columns(15).Width = 10
        DataGridView1.Columns(15).ReadOnly = True
        DataGridView1.Columns(15).Visible = False

        DataGridView1.Columns(16).Name = "sale_order_type_name"
        DataGridView1.Columns(16).HeaderText = "TipoVenta"
        DataGridView1.Columns(16).DataPropertyName = "sale_order_type_name"
        DataGridView1.Columns(16).Width = 10
        DataGridView1.Columns(16).ReadOnly = True
        DataGridView1.Columns(16).Visible = True

        ' Holds the comma-separated location ids that the double-click handler splits for kit
        ' lines.
        DataGridView1.Columns(17).Name = "location_id_kit"
        DataGridView1.Columns(17).HeaderText = "location_id_kit"
        DataGridView1.Columns(17).DataPropertyName = "location_id_kit"
        DataGridView1.Columns(17).Width = 10
        DataGridView1.Columns(17).ReadOnly = True
        DataGridView1.Columns(17).Visible = False

        ' Binding after the layout lets each row's values land in the named columns.
        DataGridView1.DataSource = _ds.Tables(0)
        DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
        mdiparent1.MDIMessage_lbl.Text = "..."

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Only the order-id column (index 1) opens the picking form. Every value is then read from
        ' CurrentRow.
        If e.ColumnIndex <> 1 Then
            Exit Sub
        End If

        Dim _sale_order_id As Integer = DataGridView1.CurrentRow.Cells("sale_order_id").Value
        Dim _product_id As Integer = DataGridView1.CurrentRow.Cells("product_id").Value
        Dim _quantity As Integer = DataGridView1.CurrentRow.Cells("quantity").Value
        Dim _is_kit As Integer = DataGridView1.CurrentRow.Cells("is_kit").Value
        Dim _seller_sku As String = DataGridView1.CurrentRow.Cells("seller_sku").Value
        Dim _product_name As String = DataGridView1.CurrentRow.Cells("product_name").Value
        Dim _supplier_name As String = DataGridView1.CurrentRow.Cells("supplier_name").Value
        Dim _location_id As Integer
        Dim _location_name As String
        Dim _ds As DataSet

        ' A kit line expands into one picking row per component, each with its own location. A
        ' plain line becomes a single row.
        If _is_kit = 1 Then
            ' Position n of this list is paired with row n of the _getKitItems result, so the list
            ' needs at least as many entries as there are component rows.
            Dim _locations_text As String() = DataGridView1.CurrentRow.Cells("location_id_kit").Value.Split(","c)
            Dim _cmd As New MySqlCommand
            Dim _total_locations As Integer
            Dim _total_items As Integer = 0
            Dim kit_items As Integer
            WarehousePickingForm.is_kitLbl.Text = 1

            _ds = _getKitItems(_product_id)
            ' Last row index. A kit with no component rows gives -1, and the loop body never runs.
            _total_locations = _ds.Tables(0).Rows.Count - 1
            For kit_items = 0 To _total_locations
                _cmd.CommandText = "SELECT location_name FROM mu_v_locationinfo WHERE location_id = @location_id"
                ' The command object is reused on every pass. Clearing stops a second @location_id
                ' from being added on the next iteration.
                _cmd.Parameters.Clear()
                _cmd.Parameters.AddWithValue("@location_id", _locations_text(kit_items))
                _location_name = _execScalar(_cmd)
                ' The element order matches the picking grid's columns. Because the array is
                ' String, False is stored as the text "False". Every component gets the order
                ' line's quantity.
                Dim _row As String() = {False, _ds.Tables(0).Rows(kit_items).Item("kit_product_id"), _ds.Tables(0).Rows(kit_items).Item("seller_sku"), _ds.Tables(0).Rows(kit_items).Item("product_name"), _ds.Tables(0).Rows(kit_items).Item("supplier_name"), _quantity, _location_name, _locations_text(kit_items)}
                ' Sums quantity once per component. For example, 3 components with quantity 2 give
                ' 6 units left to pick.
                _total_items += _quantity
                WarehousePickingForm.DataGridView1.Rows.Add(_row)
            Next
            ' After the For loop, kit_items is one past the last index, which equals the row
            ' count. 3 rows gives "3 Items", and 0 rows gives "0 Items".
            WarehousePickingForm.GroupBox3.Text = kit_items & " Items"
            WarehousePickingForm.QuantityLeftTxt.Text = _total_items
        Else
            ' DBNull guards. A line without a location leaves _location_id at 0 and _location_name
            ' as Nothing.
            If Not IsDBNull(DataGridView1.CurrentRow.Cells("location_id").Value) Then _location_id = DataGridView1.CurrentRow.Cells("location_id").Value
            If Not IsDBNull(DataGridView1.CurrentRow.Cells("location_name").Value) Then _location_name = DataGridView1.CurrentRow.Cells("location_name").Value
            WarehousePickingForm.is_kitLbl.Text = 0

            _ds = Nothing
            ' Same column order as the kit rows, so the picking grid reads both cases alike.
            Dim _row As String() = {False, _product_id, _seller_sku, _product_name, _supplier_name, _quantity, _location_name, _location_id}
            WarehousePickingForm.GroupBox3.Text = 1 & " Items"
            WarehousePickingForm.DataGridView1.Rows.Add(_row)
            WarehousePickingForm.QuantityLeftTxt.Text = _quantity

        End If

        WarehousePickingForm.SaleOrderIdTxt.Text = _sale_order_id
        ' The kit path never assigns _location_id, so this label gets 0 there. Kit locations
        ' travel in each row's last cell instead.
        WarehousePickingForm.LocationIdLbl.Text = _location_id
        WarehousePickingForm.ProductIdLbl.Text = _product_id

        ' ShowDialog blocks until the picking form closes, so every field is filled beforehand.
        WarehousePickingForm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Runs for each cell as it is drawn, so it colors rows as they appear.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' Header cells come with row index -1 and carry no data.
        If e.RowIndex < 0 Then Exit Sub

        ' Check if the column "is_kit" exists in the DataGridView
        If DataGridView1.Columns("is_kit") Is Nothing Then Exit Sub

        ' Check if the value of the "is_kit" cell is DBNull.Value
        If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("is_kit").Value) Then Exit Sub

        ' Get the value of the "is_kit" cell
        Dim drv = DataGridView1.Rows(e.RowIndex).Cells("is_kit").Value

        ' Convert the value to an Integer
        Dim is_kit As Integer = CInt(drv)

        ' Check if the value is 1
        If is_kit = 1 Then
            ' Beige marks kit lines on the SKU and item columns only.
            DataGridView1.Rows(e.RowIndex).Cells("seller_sku").Style.BackColor = Color.Beige
            DataGridView1.Rows(e.RowIndex).Cells("product_name").Style.BackColor = Color.Beige
        Else
            ' Non-kit cells are set to white explicitly, so each cell's color follows its row's
            ' current is_kit value.
            DataGridView1.Rows(e.RowIndex).Cells("seller_sku").Style.BackColor = Color.White
            DataGridView1.Rows(e.RowIndex).Cells("product_name").Style.BackColor = Color.White
        End If
    End Sub
End Class
