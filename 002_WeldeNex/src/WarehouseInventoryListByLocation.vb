''' <summary>
''' Lets a user filter stored product quantities by supplier, warehouse type, warehouse and
''' location, show the matching rows in a grid, tick rows and export the ticked ones to a text file.
''' Load fills the supplier and warehouse-type lists and then sets LoadFlagLbl to 1. The label's
''' text works as a gate: each SelectedValueChanged handler queries only while it reads 1. Picking a
''' warehouse type reloads the warehouse list, which then reloads the location list. The search
''' button or Enter in the search box rebuilds the grid, and the select links and export all depend
''' on the "chk" column that this rebuild inserts at index 0.
''' </summary>
Public Class WarehouseInventoryListByLocation
    Private Sub WarehouseInventoryListByLocation_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' One command object serves both list queries below; only its CommandText changes between
        ' them.
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        Dim ds_supplier As DataSet
        ' The UNION adds a placeholder row with id 0, and the grid search reads a supplier id of 0
        ' as "no supplier filter". ORDER BY 2 sorts on the name, so where the placeholder lands
        ' depends on how its text collates against the supplier names.
        command.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        ds_supplier = _GetDataSet(command, "ds_supplier_list")
        With CBSupplier_id
            .DataSource = ds_supplier.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With


        Dim ds_warehouseType As DataSet
        ' ORDER BY 1 sorts on the id, so the placeholder with id 0 comes before any positive type
        ' id.
        command.CommandText = "SELECT 0 as 'warehouse_type_id', '--Elija una opcion--' as 'warehouse_type_name' UNION SELECT warehouse_type_id, warehouse_type_name FROM warehouse_type ORDER BY 1"
        ds_warehouseType = _GetDataSet(command, "ds_warehousetype_list")
        With WarehouseTypeIdCB
            .DataSource = ds_warehouseType.Tables(0)
            .DisplayMember = "warehouse_type_name"
            .ValueMember = "warehouse_type_id"
            ' Binding and selecting can raise WarehouseTypeIdCB_SelectedValueChanged, but that
            ' handler queries nothing until LoadFlagLbl reads 1, which happens only on the next
            ' step.
            .SelectedIndex = 0
        End With
        ' An Integer is assigned to Text, so the label holds "1". The handlers compare Text = 1
        ' through VB's implicit string-to-number conversion.
        LoadFlagLbl.Text = 1
    End Sub
    Private Sub WarehouseTypeIdCB_SelectedValueChanged(sender As Object, e As EventArgs) Handles WarehouseTypeIdCB.SelectedValueChanged
        ' Skips all work until Load has finished binding both lists.
        If LoadFlagLbl.Text = 1 Then
            Dim command As New MySql.Data.MySqlClient.MySqlCommand
            Dim ds_warehouse As DataSet
            Dim warehouse_type_id As Integer
            ' The selected value is converted implicitly to Integer. If the placeholder is picked,
            ' this gives 0, and the query looks for warehouses of type 0. When none exist, the
            ' list below is empty and the location list is cleared.
            warehouse_type_id = WarehouseTypeIdCB.SelectedValue.ToString
            ' Unlike the other lists, this one gets no placeholder row, so every entry is a real
            ' warehouse.
            command.CommandText = "SELECT warehouse_id, reference FROM warehouse WHERE warehouse_type_id = " & warehouse_type_id & " ORDER BY 2"
            ds_warehouse = _GetDataSet(command, "ds_warehouse_list")
            ' Cleared while the warehouse list is rebound, so selecting its first row does not run
            ' the location query. The location list is then reloaded for the selected warehouse,
            ' or emptied when the type has no warehouses.
            LoadFlagLbl.Text = 0
            With WarehouseIdCB
                .DataSource = ds_warehouse.Tables(0)
                .DisplayMember = "reference"
                .ValueMember = "warehouse_id"
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With
            LoadFlagLbl.Text = 1
            If WarehouseIdCB.Items.Count > 0 Then
                ' The handler is called directly because the rebind above ran with the flag at 0,
                ' which suppressed the location reload that selection would normally trigger.
                WarehouseIdCB_SelectedValueChanged(WarehouseIdCB, EventArgs.Empty)
            Else
                ' With no warehouses, the location list is unbound. A later search then fails to
                ' read either list's SelectedValue, and both filters fall back to 0.
                LocationIdCB.DataSource = Nothing
            End If
        End If
    End Sub
    Private Sub WarehouseIdCB_SelectedValueChanged(sender As Object, e As EventArgs) Handles WarehouseIdCB.SelectedValueChanged
        ' Same gate as the type handler. It is 0 while the type handler rebinds this list, so the
        ' reload runs only once, through the direct call there.
        If LoadFlagLbl.Text = 1 Then
            Dim command As New MySql.Data.MySqlClient.MySqlCommand
            Dim ds_location As DataSet
            Dim warehouse_id As Integer
            warehouse_id = WarehouseIdCB.SelectedValue.ToString
            command.CommandText = "SELECT 0 as location_id, '--TODOS--' as location_name UNION SELECT location_id, location_name FROM mu_v_locationinfo WHERE warehouse_id = " & warehouse_id & " ORDER BY 2"
            ds_location = _GetDataSet(command, "ds_location_list")
            With LocationIdCB
                .DataSource = ds_location.Tables(0)
                .DisplayMember = "location_name"
                .ValueMember = "location_id"
                .SelectedIndex = 0
            End With
        End If
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Runs the same search as pressing Enter in the search box.
        _LoadDataGridViewProductListbyLocation()
    End Sub

    ''' <summary>
    ''' Builds the stock query from the current filters and runs it through _GetDataSet. It then
    ''' rebuilds the grid columns and binds the result, or shows a no-results message. It is Public,
    ''' so it can also be called from outside the form to refresh the grid.
    ''' </summary>
    Public Sub _LoadDataGridViewProductListbyLocation()
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        Dim ds_product As DataSet
        ' Clears the old columns first; otherwise the columns added below would pile up on every
        ' repeated search.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        Dim countrows As Integer

        Dim searcht As String = SearchTxt.Text
        ' No Try is needed here, because Load always gives the supplier list at least its
        ' placeholder row. A value of 0 means no supplier filter.
        Dim id_supplier As Integer = CBSupplier_id.SelectedValue.ToString
        Dim warehouse_id As Integer
        Dim location_id As Integer
        ' The warehouse list can be empty or unbound, which leaves SelectedValue as Nothing.
        ' ToString then throws, and 0 is used, which means no warehouse filter. The location read
        ' below works the same way.
        Try
            warehouse_id = WarehouseIdCB.SelectedValue.ToString
        Catch ex As Exception
            warehouse_id = 0
        End Try
        Try
            location_id = LocationIdCB.SelectedValue.ToString
        Catch ex As Exception
            location_id = 0
        End Try
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        ' Each product_location row is joined to its location, location type, warehouse and
        ' product, and to derived table g, which holds purchase order lines with their supplier
        ' and quotation costs. g matches on its reference equalling the location name and on the
        ' same product, so a stock row with several matching order lines appears once per line.
        ' Rows with no match keep null g columns. WHERE 1 = 1 lets every filter below be appended
        ' with AND.
        command.CommandText = "SELECT
	                            `a`.`id` AS `id`,
	                            `a`.`location_id` AS `location_id`,
	                            `a`.`product_id` AS `product_id`,
	                            e.product_name,
	                            e.seller_sku,
	                            e.codebar,
	                            e.supplier_id,
	                            g.supplier_name,
	                            `a`.`quantity` AS `quantity`,
	                            `a`.`date_creation` AS `date_creation`,
	                            `a`.`date_updated` AS `date_updated`,
	                            `c`.`reference` AS `reference`,
	                            `c`.`warehouse_name` AS `warehouse_name`,
	                            `d`.`location_name` AS `location_name`,
	                            g.pedimento,
	                            `b`.`location_type_id` AS `location_type_id`,
	                            `b`.`location_type_name` AS `location_type_name`,
	                            `c`.`warehouse_type_id` AS `warehouse_type_id`,
	                            `c`.`warehouse_id` AS `warehouse_id`,
	                            `d`.`barcode` AS `barcode`,
	                            `d`.`pasillo` AS `pasillo`,
	                            `d`.`x` AS `x`,
	                            `d`.`y` AS `y`,
	                            `d`.`z` AS `z`,
	                            `c`.`active` AS `warehouse_active`,
                                 g.comercial_cost,
                                 g.invoice_cost,
                                 g.invoice_ralvenor_cost,
                                 g.usd_cost
                            FROM
	                            `product_location` `a`
	                            LEFT JOIN `location` `d` ON ( `a`.`location_id` = `d`.`location_id` )
	                            LEFT JOIN `location_type` `b` ON ( `d`.`location_type_id` = `b`.`location_type_id` )
	                            LEFT JOIN `warehouse` `c` ON ( `d`.`warehouse_id` = `c`.`warehouse_id` )
	                            LEFT JOIN product AS e ON ( e.product_id = a.product_id )
	                            LEFT JOIN (
	                            SELECT
		                            `a`.`purchase_order_id`,
                                     a.product_id,
		                            `b`.`purchase_type_id`,
		                            `b1`.`purchase_type_name`,
		                            `x1`.`quote_number`,
		                            `c`.`supplier_name`,
		                            `c`.`supplier_id`,
		                            `a`.`pedimento`,
		                            `b`.`import_type`,
		                            `b`.`reference`,
		                            `x1`.`container_name`,
		                            `x1`.`container_number`,
		                            `x1`.`date_delivery`,
		                            `x1`.`quantity_supplier`,
		                            `x1`.`cbm`,
		                            `x1`.`quantity_sbe`,
		                            `x1`.`m_cubico`,
		                            `x1`.`container_sbe`,
		                            `x1`.`reference_sbe`,
		                            `x1`.`link_sbe`,
		                            `x1`.`password_sbe`,
		                            `a`.`invoice_nbr`,
		                            `a`.`invoice_amount`,
		                            `a`.`zoho_quote_id`,
		                            `x1`.`invoice_cost`,
		                            `x1`.`comercial_cost`,
                                     x1.usd_cost,
		                             x1.invoice_ralvenor_cost,
		                            `x1`.`exchange_type`,
		                            `a`.`date_shipped`,
		                            `a`.`real_container_name` 
	                            FROM
		                            `purchase_order_detail` `a`
		                            LEFT JOIN `purchase_order_header` `b` ON ( `a`.`purchase_order_id` = `b`.`purchase_order_id` )
		                            LEFT JOIN `purchase_type` `b1` ON ( `b`.`purchase_type_id` = `b1`.`id_purchase_type` )
		                            LEFT JOIN `supplier` `c` ON ( `b`.`supplier_id` = `c`.`supplier_id` )
		                            LEFT JOIN `product` `d` ON ( `a`.`product_id` = `d`.`product_id` )
		                            LEFT JOIN `m_zohoquotations` `x1` ON ( `a`.`zoho_quote_id` = `x1`.`zoho_id` ) 
	                            ) AS g ON ( g.reference = d.location_name and g.product_id = a.product_id ) 
                            WHERE
	                            1 =1 "

        ' Search text needs at least four characters: "abcd" filters, while "abc" is ignored.
        ' @searchLike wraps the text in % for partial matches on name, seller sku, pedimento and
        ' location. @search matches product_id exactly.
        If Len(searcht) > 3 Then
            command.CommandText = command.CommandText & " AND (e.product_name like @searchLike OR e.seller_sku like @searchLike OR e.product_id = @search OR g.pedimento like @searchLike OR d.location_name like @searchLike)"
            command.Parameters.AddWithValue("@searchLike", "%" & searcht & "%")
            command.Parameters.AddWithValue("@search", searcht)
        End If

        ' Filters on the product's own supplier_id (e), not the supplier from the purchase data in
        ' g.
        If id_supplier <> 0 Then
            command.CommandText = command.CommandText & " AND (e.supplier_id = " & id_supplier & ")"
        End If

        If warehouse_id <> 0 Then
            command.CommandText = command.CommandText & " AND (c.warehouse_id = " & warehouse_id & ")"
        End If
        If location_id <> 0 Then
            command.CommandText = command.CommandText & " AND (d.location_id = " & location_id & ")"
        End If

        ' Inventory1RB keeps positive stock, and Inventory0RB keeps zero or negative stock. With
        ' neither checked, quantity is not filtered.
        If Inventory1RB.Checked Then
            command.CommandText = command.CommandText & " AND (a.quantity > 0)"
        ElseIf Inventory0RB.Checked Then
            command.CommandText = command.CommandText & " AND (a.quantity <=0 )"
        End If

        command.CommandText = command.CommandText & " ORDER BY `d`.`location_name`"
        ds_product = _GetDataSet(command, "ds_productlist")
        countrows = ds_product.Tables(0).Rows.Count

        ' The grid stays empty here, since its columns and source were already cleared above.
        If countrows <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Exit Sub
        Else


            GroupBox2.Text = "Resultado: " & countrows & " registros"

            With DataGridView1
                ' The query returns many more fields than are shown. Turning off auto-generation
                ' keeps only the columns defined below.
                .AutoGenerateColumns = False
                ' This creates text columns 0 to 10. Inserting chk at index 0 shifts them to 1 to
                ' 11, which is why the indexes below run up to 11.
                .ColumnCount = 11
                Dim chk As New DataGridViewCheckBoxColumn
                chk.HeaderText = ""
                chk.Width = 25
                chk.Name = "chk"
                .Columns.Insert(0, chk)
                .Columns(1).Name = "warehouse_name"
                .Columns(1).HeaderText = "Almacen"
                .Columns(1).DataPropertyName = "warehouse_name"
                .Columns(1).ReadOnly = True
                .Columns(2).Name = "location_type_name"
                .Columns(2).HeaderText = "TipoUbicacion"
                .Columns(2).DataPropertyName = "location_type_name"
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(2).ReadOnly = True
                .Columns(3).Name = "location_name"
                .Columns(3).HeaderText = "Ubicacion"
                .Columns(3).DataPropertyName = "location_name"
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(4).Name = "product_id"
                .Columns(4).HeaderText = "Sku"
                .Columns(4).DataPropertyName = "product_id"
                .Columns(4).ReadOnly = True
                .Columns(5).Name = "seller_sku"
                .Columns(5).HeaderText = "SellerSku"
                .Columns(5).DataPropertyName = "seller_sku"
                .Columns(5).ReadOnly = True
                .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(6).Name = "supplier_name"
                .Columns(6).HeaderText = "Proveedor"
                .Columns(6).DataPropertyName = "supplier_name"
                .Columns(6).ReadOnly = True
                .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(7).Name = "quantity"
                .Columns(7).HeaderText = "InvTotal"
                .Columns(7).DataPropertyName = "quantity"
                .Columns(7).ReadOnly = True
                .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(8).Name = "pedimento"
                .Columns(8).HeaderText = "Pedimento"
                .Columns(8).DataPropertyName = "pedimento"
                .Columns(8).ReadOnly = True
                .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(9).Name = "comercial_cost"
                .Columns(9).HeaderText = "CostoComercial(C/IVA)"
                .Columns(9).DataPropertyName = "comercial_cost"
                .Columns(9).ReadOnly = True
                .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(10).Name = "invoice_cost"
                .Columns(10).HeaderText = "CostoFac(S/IVA)"
                .Columns(10).DataPropertyName = "invoice_cost"
                .Columns(10).ReadOnly = True
                .Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(11).Name = "invoice_ralvenor_cost"
                .Columns(11).HeaderText = "CostoInterCo(S/IVA)"
                .Columns(11).DataPropertyName = "invoice_ralvenor_cost"
                .Columns(11).ReadOnly = True
                .Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

                ' Binding comes after the columns are defined so each column picks up its field
                ' through DataPropertyName. chk has no DataPropertyName, so it stays unbound and
                ' every row starts unticked.
                .DataSource = ds_product.Tables(0)
                MDIParent1.MDIMessage_lbl.Text = "..."
            End With
        End If
    End Sub

    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        ' Ticks the chk cell in every grid row. The export reads this column by index 0 to choose
        ' which rows to write.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = True
        Next
    End Sub

    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Writes the ticked rows to a semicolon-delimited file under C:\MerchantExportRALVENOR\inv, then
    ''' opens the folder. Every grid column is written, including the check column.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The time is captured once, so the file name reflects the moment the export started.
        Dim d As DateTime = DateTime.Now
        ' The path has no drive letter, so on Windows it resolves against the root of the current
        ' working directory's drive.
        Dim wrkdir = "\MerchantExportRALVENOR\inv"
        If Not System.IO.Directory.Exists(wrkdir) Then
            System.IO.Directory.CreateDirectory(wrkdir)
        End If

        ' The name holds the padded date and time to the second, so March 5 2024 at 14:30:07 gives
        ' "inv_loc_20240305143007.txt". CreateText overwrites an existing file.
        Dim objWriter As System.IO.StreamWriter = System.IO.File.CreateText(wrkdir & "\inv_loc_" & d.ToString("yyyyMMddHHmmss") & ".txt")
        Dim delimiter = ";"
        ' This holds the last column index, not the count: 12 columns give 11. The IIf checks use
        ' it so a delimiter follows every field except the last.
        Dim columncount = DataGridView1.Columns.Count - 1
        Dim row = ""
        Dim printheader As Boolean
        printheader = True
        Dim indexheaders As Integer
        If printheader Then
            For indexheaders = 0 To columncount
                ' Headers use each column's Name, not its HeaderText, so the first header is
                ' "chk". Delimiter characters are stripped from each name.
                row += (Replace(DataGridView1.Columns(indexheaders).Name, delimiter, "") & IIf((indexheaders < columncount), delimiter, ""))
            Next
            objWriter.WriteLine(row)
        End If

        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            ' Column 0 is chk. An unticked cell holds Nothing, which CBool turns into False, so
            ' only ticked rows are written.
            If (CBool(DataGridView1.Rows(i).Cells(0).Value)) Then
                row = ""
                For index As Integer = 0 To columncount
                    ' Empty cells are written as "NA". For example, a stock row with no matching
                    ' purchase line writes NA for pedimento and all three costs.
                    If IsDBNull(DataGridView1.Rows(i).Cells(index).Value) Or IsNothing(DataGridView1.Rows(i).Cells(index).Value) Then
                        row += (Replace("NA", delimiter, "") & IIf((index < columncount), delimiter, ""))
                    Else
                        ' Delimiter characters inside a value are removed, so "A;B" becomes "AB"
                        ' and every line keeps the same number of fields.
                        row += (Replace(DataGridView1.Rows(i).Cells(index).Value.ToString(), delimiter, "") & IIf((index < columncount), delimiter, ""))
                    End If
                Next
                objWriter.WriteLine(row)
            End If
        Next
        ' Closing flushes the writer, so the file is complete before the folder is opened.
        objWriter.Close()
        MsgBox("Se exporto correctamente")
        ' On Unix, the backslashes become slashes and the quoted path goes to xdg-open. On other
        ' platforms, the folder path is passed to Process.Start.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & wrkdir.Replace("\", "/") & """") Else System.Diagnostics.Process.Start(wrkdir)

    End Sub

    Private Sub SearchTxt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SearchTxt.KeyPress
        ' Enter runs the same search as Button3.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            _LoadDataGridViewProductListbyLocation()
        End If
    End Sub


End Class
