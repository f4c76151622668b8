Imports System.IO
Partial Public Class CatPublicacionesML

    Public ds_category_list As DataSet
    ''' <summary>
    ''' Fills the supplier and status list boxes through _GetDataSet, turns the bulk action controls
    ''' on or off from the logged-in user's row in ds_userinfo, and selects the first logistic type.
    ''' LoadFlagLbl is set to 1 as the last step, so it only reads 1 once every step above has run.
    ''' </summary>
    Private Sub ProductListfrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load



        ' One command per list box. Each result is bound as the DataSource of its list, so the
        ' rows stay reachable later through each selected item's Row.
        Dim _cmd_supplier As New MySql.Data.MySqlClient.MySqlCommand
        Dim _cmd_channelstatus As New MySql.Data.MySqlClient.MySqlCommand
        Dim _ds_supplier_list As DataSet
        Dim _ds_productstatus_list As DataSet

        ' Row 0 is the "choose" placeholder. After ORDER BY 2 sorts by name, SelectedIndex 0
        ' selects whichever row comes first.
        _cmd_supplier.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        _ds_supplier_list = _GetDataSet(_cmd_supplier, "ds_supplier_list")


        With SupplierIdLB
            .DataSource = _ds_supplier_list.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With


        _cmd_channelstatus.CommandText = "SELECT '--Todos--' AS 'status_name' UNION SELECT status_name FROM product_mkp_status WHERE mkp = 'ML' ORDER BY 1;"
        _ds_productstatus_list = _GetDataSet(_cmd_channelstatus, "ds_status_list")

        With ChannelStatusLB
            .DataSource = _ds_productstatus_list.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "status_name"
            .SelectedIndex = 0
        End With


        ' A zero permission value for the logged-in user disables the bulk action controls. Any
        ' other value enables them.
        If ds_userinfo.Tables(0).Rows(0).Item("product_publication_actions") = 0 Then
            ActionMerchantCB.Enabled = False
            Button2.Enabled = False
        Else
            ActionMerchantCB.Enabled = True
            Button2.Enabled = True
        End If

        LogisticTypeCB.SelectedIndex = 0
        LoadFlagLbl.Text = 1

    End Sub


    ''' <summary>
    ''' Runs the search with the current filter settings.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        _LoadDataGridViewProductList()
    End Sub

    ''' <summary>
    ''' Builds one SELECT from the form's filters, runs it and rebuilds the grid. The base query
    ''' ends in WHERE 1=1, so every optional filter below can be appended as " AND (...)" in any
    ''' combination. The filters are search text, logistic type, suppliers, statuses and the
    ''' inventory radio buttons. The grid is then rebuilt with fixed, named columns that Button2,
    ''' the export and the double-click handler rely on.
    ''' </summary>
    Sub _LoadDataGridViewProductList()

        ' Clearing columns and source first keeps the rebuilt columns from stacking on the old
        ' ones. It also leaves an empty grid when the search returns no rows.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        Dim _cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim _rowCount As Integer
        Dim _ds As DataSet
        Dim x As Object
        Dim _channelstatus_val As String
        Dim _OriginalParam As String
        Dim _mlm_logistic_type As String


        ' The combo is a DropDownList and load sets index 0, so SelectedItem is always an item
        ' here.
        If IsDBNull(LogisticTypeCB.SelectedItem.ToString) Or IsNothing(LogisticTypeCB.SelectedItem.ToString) Then
            _mlm_logistic_type = ""
        Else
            _mlm_logistic_type = LogisticTypeCB.SelectedItem.ToString
        End If


        '===== Create the suppliers string 
        Dim _supplier_id_val As String = ""
        ' Selecting suppliers 3 and 7 builds "3,7,", and the trim below makes it "3,7". Selecting
        ' only the placeholder gives "0", which the supplier filter treats as "no filter".
        ' Selecting the placeholder together with others gives "0,3,7", and the filter then
        ' applies.
        For Each x In SupplierIdLB.SelectedItems
            ' Each item is a bound DataRowView. ItemArray(0) is supplier_id, the first column of
            ' the supplier query.
            _supplier_id_val += x.Row.ItemArray(0) & ","
        Next

        If _supplier_id_val.Length > 0 Then _supplier_id_val = _supplier_id_val.Substring(0, _supplier_id_val.Length - 1)

        _channelstatus_val = ""
        For Each x In ChannelStatusLB.SelectedItems
            ' ItemArray(0) is status_name, the only column of the status query.
            _channelstatus_val += x.Row.ItemArray(0) & "','"
        Next

        If _channelstatus_val.Length > 1 Then _channelstatus_val = _channelstatus_val.Substring(0, _channelstatus_val.Length - 2)

        Dim str As String = SearchTxt.Text
        ' LEFT JOIN keeps listings whose seller_custom_field matches no product row. Those rows
        ' come back with NULL in every b column, including product_id and qty_available.
        ' qty_available sums quantity only over rows with warehouse type 1, location types 1 and
        ' 6, and warehouses 1, 28 and 11.
        _cmd.CommandText = "SELECT
	                        `b`.`is_kit` AS `is_kit`,
	                        `b`.`product_id` AS `product_id`,
	                        `b`.`supplier_id` AS `supplier_id`,
	                        `b`.`supplier_name` AS `supplier_name`,
	                        `a`.`CuentaMLM` AS `user`,
	                        `a`.`TiedaOficialMLM` AS `official_store`,
	                        `a`.`IDMLM` AS `item_id`,
	                        `a`.`variation_id` AS `variation_id`,
	                        `a`.`Tipo_de_PublicacionMLM` AS `type_publication`,
	                        `a`.`categoriaMLM` AS `category`,
	                        `a`.`NombreMLM` AS `Name`,
	                        `a`.`Variacion1MLM` AS `variation_1`,
	                        `a`.`Variacion2MLM` AS `variation_2`,
	                        `a`.`CantidadMLM` AS `qty`,
	                        `a`.`CantidadVendidaMLM` AS `sold_quantity`,
	                        `a`.`seller_custom_field` AS `seller_custom_field`,
	                        `a`.`SalePriceMLM` AS `sale_price`,
	                        `a`.`PriceMLM` AS `price`,
	                        `a`.`LogisticaMLM` AS `logistic_type`,
	                        `a`.`Estado_de_la_publicacionMLM` AS `status`,
	                        `a`.`Ultima_ActualizacionMLM` AS `date_upd`,
	                        `a`.`FechadeCreacion` AS `date_created`,
	                        `a`.`CostoEnvioMLM` AS `shipping_cost`,
	                        `b`.`class` AS `class`,
                            b.product_name,
                            b.seller_sku,
                            a.permalink,
                            (
	                        SELECT
		                        sum( `pi_x6`.`quantity` ) 
	                        FROM
		                        `mu_v_product_to_location` `pi_x6` 
	                        WHERE
		                        ((
				                        `pi_x6`.`warehouse_type_id` = 1 
				                        ) 
			                        AND (
			                        `pi_x6`.`location_type_id` IN ( 1, 6 )) 
			                        AND (
			                        `pi_x6`.`warehouse_id` IN ( 1, 28, 11 )) 
		                        AND ( `pi_x6`.`product_id` = `b`.`product_id` ))) AS `qty_available` 
                        FROM
	                        (
		                        `mu_v_meliitemvariation_3` `a`
		                        LEFT JOIN `v_getProductListFull_2` `b` ON ((
				                        `a`.`seller_custom_field` = `b`.`seller_sku` 
			                        )))
                        WHERE 1=1 "

        ' Search runs only for text longer than 3 characters. The text is split on commas, e.g.
        ' "1234,5678" gives @search_id0 and @search_id1, matched against both product_id and the
        ' item id. The whole text also goes to the LIKE matches.
        If Len(str) > 3 Then
            ' Pieces are not trimmed. "1234, 5678" therefore sends " 5678", with its leading
            ' space, as @search_id1.
            Dim _searchIds As String() = str.Split(","c)
            _OriginalParam = ""
            For n As Integer = 0 To _searchIds.Length - 1
                _OriginalParam += If(n > 0, ",", "") & "@search_id" & n
                _cmd.Parameters.AddWithValue("@search_id" & n, _searchIds(n))
            Next
            _cmd.Parameters.AddWithValue("@search_text", str)
            _cmd.CommandText += " AND (b.product_id in (" + _OriginalParam + ") OR `a`.`IDMLM` in (" + _OriginalParam + ") OR `a`.`NombreMLM` LIKE CONCAT('%', @search_text, '%') OR b.product_name LIKE CONCAT('%', @search_text, '%') OR b.seller_sku LIKE CONCAT('%', @search_text, '%') OR `a`.`IDMLM` LIKE CONCAT('%', @search_text, '%'))"
        End If
        ' Only these two values add a filter. Any other item in the combo, such as its first one,
        ' leaves the logistic type unrestricted.
        If _mlm_logistic_type = "drop_off" Or _mlm_logistic_type = "fulfillment" Then _cmd.CommandText += " AND (`a`.`LogisticaMLM` = '" & _mlm_logistic_type & "')"
        ' The filter compares against b.supplier_id. Unmatched listings, whose b columns are NULL,
        ' therefore drop out whenever suppliers are chosen.
        If Len(_supplier_id_val) > 0 And _supplier_id_val <> "0" Then _cmd.CommandText += " AND (`b`.`supplier_id` in (" + _supplier_id_val + "))"
        If Len(_channelstatus_val) > 0 And _channelstatus_val <> "0" Then
            If _channelstatus_val <> "--Todos--'" Then _cmd.CommandText += " AND (`a`.`Estado_de_la_publicacionMLM` in ('" + _channelstatus_val + "))"
        End If

        ' When a product has no matching location rows, or the listing has no product, SUM gives
        ' NULL. Such rows match neither "> 0" nor "<= 0", so either radio button excludes them.
        ' With neither button checked, no inventory filter is added.
        If Inventory1RB.Checked Then
            _cmd.CommandText += " AND ((
	                        SELECT
		                        sum( `pi_x6`.`quantity` ) 
	                        FROM
		                        `mu_v_product_to_location` `pi_x6` 
	                        WHERE
		                        ((
				                        `pi_x6`.`warehouse_type_id` = 1 
				                        ) 
			                        AND (
			                        `pi_x6`.`location_type_id` IN ( 1, 6 )) 
			                        AND (
			                        `pi_x6`.`warehouse_id` IN ( 1, 28, 11 )) 
		                        AND ( `pi_x6`.`product_id` = `b`.`product_id` ))) >0 )"
        ElseIf Inventory0RB.Checked Then
            _cmd.CommandText += " AND ((
	                        SELECT
		                        sum( `pi_x6`.`quantity` ) 
	                        FROM
		                        `mu_v_product_to_location` `pi_x6` 
	                        WHERE
		                        ((
				                        `pi_x6`.`warehouse_type_id` = 1 
				                        ) 
			                        AND (
			                        `pi_x6`.`location_type_id` IN ( 1, 6 )) 
			                        AND (
			                        `pi_x6`.`warehouse_id` IN ( 1, 28, 11 )) 
		                        AND ( `pi_x6`.`product_id` = `b`.`product_id` ))) <=0 )"
        End If

        ' Column 2 of the SELECT is product_id.
        _cmd.CommandText += " ORDER BY 2"

        ' _GetDataSet runs the finished command and returns the result set as table 0.
        _ds = _GetDataSet(_cmd, "ds_productlist")

        _rowCount = _ds.Tables(0).Rows.Count

        ' The grid was already emptied at the start, so a search without results shows no stale
        ' rows.
        If _rowCount <= 0 Then
            GroupBox2.Text = "Resultado: " + "0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else


            GroupBox2.Text = "Resultado: " & _rowCount & " registros"
            ' Turning off auto-generation keeps the grid to the columns defined below, even though
            ' the query returns more fields.
            DataGridView1.AutoGenerateColumns = False
            Dim Checkbox As New DataGridViewCheckBoxColumn

            ' Creates 14 unbound text columns. Inserting the checkbox at 0 then shifts them to
            ' indexes 1 to 14. The select links, Button2 and the export find the checkbox by name
            ' "chk" or index 0. The double-click handler relies on indexes 1 and 7.
            DataGridView1.ColumnCount = 14
            Checkbox.HeaderText = ""
            Checkbox.Width = 25
            Checkbox.Name = "chk"
            DataGridView1.Columns.Insert(0, Checkbox)

            DataGridView1.Columns(1).Name = "product_id"
            DataGridView1.Columns(1).HeaderText = "SKU"
            DataGridView1.Columns(1).DataPropertyName = "product_id"
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name = "seller_sku"
            DataGridView1.Columns(2).HeaderText = "SellerSku"
            DataGridView1.Columns(2).DataPropertyName = "seller_sku"
            DataGridView1.Columns(2).Width = 70
            DataGridView1.Columns(2).ReadOnly = True

            DataGridView1.Columns(3).Name = "product_name"
            DataGridView1.Columns(3).HeaderText = "Item"
            DataGridView1.Columns(3).DataPropertyName = "product_name"
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

            DataGridView1.Columns(4).Name = "status"
            DataGridView1.Columns(4).HeaderText = "EstatusMKP"
            DataGridView1.Columns(4).DataPropertyName = "status"
            DataGridView1.Columns(4).ReadOnly = True

            DataGridView1.Columns(5).Name = "qty_available"
            DataGridView1.Columns(5).HeaderText = "InvAsignado"
            DataGridView1.Columns(5).DataPropertyName = "qty_available"
            DataGridView1.Columns(5).ReadOnly = True

            DataGridView1.Columns(6).Name = "class"
            DataGridView1.Columns(6).HeaderText = "Clase"
            DataGridView1.Columns(6).DataPropertyName = "class"
            DataGridView1.Columns(6).ReadOnly = True

            DataGridView1.Columns(7).Name = "item_id"
            DataGridView1.Columns(7).HeaderText = "Publicacion"
            DataGridView1.Columns(7).DataPropertyName = "item_id"
            DataGridView1.Columns(7).ReadOnly = True
            DataGridView1.Columns(7).Width = 50

            DataGridView1.Columns(8).Name = "sale_price"
            DataGridView1.Columns(8).HeaderText = "SalePrice"
            DataGridView1.Columns(8).DataPropertyName = "sale_price"
            DataGridView1.Columns(8).ReadOnly = True
            DataGridView1.Columns(8).Width = 50

            DataGridView1.Columns(9).Name = "price"
            DataGridView1.Columns(9).HeaderText = "Price"
            DataGridView1.Columns(9).DataPropertyName = "price"
            DataGridView1.Columns(9).ReadOnly = True
            DataGridView1.Columns(9).Width = 50


            DataGridView1.Columns(10).Name = "sold_quantity"
            DataGridView1.Columns(10).HeaderText = "CantVendidos"
            DataGridView1.Columns(10).DataPropertyName = "sold_quantity"
            ' Unlike its neighbours this column is left editable. Nothing in this class reads
            ' edited values back from the grid except the export, which writes whatever the cells
            ' hold.
            DataGridView1.Columns(10).ReadOnly = False
            DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            DataGridView1.Columns(11).Name = "logistic_type"
            DataGridView1.Columns(11).HeaderText = "TipoLogis"
            DataGridView1.Columns(11).DataPropertyName = "logistic_type"
            DataGridView1.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader


            DataGridView1.Columns(12).Name = "date_upd"
            DataGridView1.Columns(12).HeaderText = "UltimaActualizacion"
            DataGridView1.Columns(12).DataPropertyName = "date_upd"
            DataGridView1.Columns(12).ReadOnly = True
            DataGridView1.Columns(12).Width = 50

            DataGridView1.Columns(13).Name = "variation_id"
            DataGridView1.Columns(13).HeaderText = "variation_id"
            DataGridView1.Columns(13).DataPropertyName = "variation_id"
            DataGridView1.Columns(13).ReadOnly = True


            DataGridView1.Columns(14).Name = "permalink"
            DataGridView1.Columns(14).HeaderText = "permalink"
            DataGridView1.Columns(14).DataPropertyName = "permalink"
            DataGridView1.Columns(14).ReadOnly = True
            ' The column is hidden but stays in the grid because the double-click on column 7
            ' reads its value.
            DataGridView1.Columns(14).Visible = False
            ' Bound only after the columns exist. With AutoGenerateColumns off, only the 15
            ' columns above are shown.
            DataGridView1.DataSource = _ds.Tables(0)

            MDIParent1.MDIMessage_lbl.Text = "..."

        End If

    End Sub

    ''' <summary>
    ''' Applies the chosen bulk action to every checked row, one API call per row. Pausar and
    ''' Activar call _Meli_ItemStatusChange with "paused" or "active". StockUpd calls
    ''' _Meli_ItemStockChange. Each row's result is added to ProductApiResponseList's grid, and that
    ''' list is shown as a modal dialog after the loop.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim _msg As Integer
        Dim _flag As Boolean
        Dim _meli_id As String
        Dim _variation_id As String
        Dim _qty As Integer
        Dim _actionmerchant As String
        Dim _apiresponse As String
        Dim _crescentgroupid As Integer
        Dim row As String()


        _msg = MessageBox.Show("¿Esta a punto de hacer un cambio masivo en Mercadolibre, desea continuar?", "Aviso", MessageBoxButtons.YesNo)

        ' The box only offers Yes and No, so any answer other than No continues.
        If _msg = DialogResult.No Then Exit Sub

        ' The action is checked only when the loop reaches a checked row. Every row uses the same
        ' value, so an invalid or empty action exits at the first checked row before any API call.
        ' With no checked rows, no message appears and the empty results dialog opens.
        _actionmerchant = ActionMerchantCB.SelectedItem


        ' Clears results from the previous run so the dialog lists only this batch.
        ProductApiResponseList.DataGridView1.Rows.Clear()


        For i = 0 To DataGridView1.Rows.Count - 1

            ' An unchecked checkbox cell holds Nothing, which converts to False here.
            _flag = DataGridView1.Rows(i).Cells("chk").Value

            If _flag = True Then
                _meli_id = DataGridView1.Rows(i).Cells("item_id").Value
                ' Empty stock and product id cells are sent as 0. Stock comes from qty_available,
                ' the summed warehouse quantity in the grid.
                _qty = If(IsDBNull(DataGridView1.Rows(i).Cells("qty_available").Value), 0, DataGridView1.Rows(i).Cells("qty_available").Value)
                _crescentgroupid = If(IsDBNull(DataGridView1.Rows(i).Cells("product_id").Value), 0, DataGridView1.Rows(i).Cells("product_id").Value)

                ' Listings without a variation are sent with "0" as the variation id.
                If IsDBNull(DataGridView1.Rows(i).Cells("variation_id").Value) Then
                    _variation_id = "0"
                Else
                    _variation_id = DataGridView1.Rows(i).Cells("variation_id").Value
                End If


                _apiresponse = ""

                If _actionmerchant = "Pausar" Then
                    _apiresponse = _Meli_ItemStatusChange(_meli_id, "paused", _qty, _crescentgroupid, _variation_id)
                ElseIf _actionmerchant = "Activar" Then
                    _apiresponse = _Meli_ItemStatusChange(_meli_id, "active", _qty, _crescentgroupid, _variation_id)
                ElseIf _actionmerchant = "PrecioUpd" Then

                ElseIf _actionmerchant = "StockUpd" Then
                    _apiresponse = _Meli_ItemStockChange(_meli_id, _qty, _crescentgroupid)
                Else
                    MsgBox("Seleccione una accion valida", MsgBoxStyle.Information, "Aviso")
                    Exit Sub
                End If

                ' One result line per checked row: product id, item id, action and the API
                ' response text.
                row = New String() {_crescentgroupid, _meli_id, _actionmerchant, _apiresponse}
                ProductApiResponseList.DataGridView1.Rows.Add(row)
            End If


        Next
        ' Modal, so the form waits until the results dialog is closed. It also opens when no row
        ' was checked.
        ProductApiResponseList.ShowDialog()

    End Sub

    ''' <summary>
    ''' Column indexes 1 and 7 match the layout built in _LoadDataGridViewProductList. The values
    ''' are read from CurrentRow by column name.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Dim _url As String
        Dim _productid As String

        If e.ColumnIndex = 1 Then
            ' Column 1 is the SKU column. Column 7 is the item column, which opens its permalink.
            _productid = DataGridView1.CurrentRow.Cells("product_id").Value
            ProductFormfrm.TXTProductID.Text = _productid
            ProductFormfrm.ShowDialog()
        ElseIf e.ColumnIndex = 7 Then
            ' The permalink comes from the hidden column 14 of the same row.
            _url = DataGridView1.CurrentRow.Cells("permalink").Value
            ' Opens the permalink with the system's default handler for that URL.
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", _url) Else Process.Start(_url)
        End If


    End Sub

    ''' <summary>
    ''' Sets the "chk" cell of every grid row. Button2 and the export read these values to pick
    ''' rows.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked

        For i As Integer = 0 To (DataGridView1.Rows.Count - 1)
            DataGridView1.Rows(i).Cells("chk").Value = True
        Next i


    End Sub

    ''' <summary>
    ''' Clears "chk" on every row, so Button2 and the export then skip all rows.
    ''' </summary>
    Private Sub LinkUnselectAll_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked

        For i As Integer = 0 To (DataGridView1.Rows.Count - 1)
            DataGridView1.Rows(i).Cells("chk").Value = False
        Next i

    End Sub


    ''' <summary>
    ''' Writes the grid's checked rows as a semicolon-separated text file with one header line of
    ''' column names. The file goes into the export folder under a name with a timestamp. The folder
    ''' is then opened with the system's default handler.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click


        '---- export
        Dim separator As String
        Dim columnCount As Integer
        Dim datarow As String
        Dim flagV As Boolean
        Dim i As Integer
        Dim y As Integer

        Dim _dtNow As Date = DateTime.Now

        ' With a leading backslash and no drive letter, on Windows this path resolves against the
        ' root of the current drive.
        Dim _exportFolder As String = "\MerchantExportRALVENOR"

        '=========== CREATE DIR TO SAVE
        If Not Directory.Exists(_exportFolder) Then Directory.CreateDirectory(_exportFolder)

        ' The name uses the zero-padded year, month, day, hour, minute and second. File.CreateText
        ' overwrites an existing file with the same name.
        Dim sw As StreamWriter = File.CreateText(_exportFolder + "\lista_publicaciones_ml_" & _dtNow.ToString("yyyyMMddHHmmss") & ".txt")
        separator = ";"
        ' This holds the last column index, not the count. With the 15 grid columns it is 14, so
        ' the loops run from 0 to 14 and add no separator after the last field.
        columnCount = DataGridView1.Columns.Count - 1
        datarow = ""
        flagV = True

        ' flagV is set to True just above, so the header line is always written. It includes the
        ' hidden permalink column.
        If flagV = True Then
            For i = 0 To columnCount
                ' The separator is stripped from names and values so each line keeps exactly
                ' columnCount + 1 fields. The header also includes the "chk" column.
                datarow += Replace(DataGridView1.Columns(i).Name, separator, "") & IIf(i < columnCount, separator, "")
            Next i
            sw.WriteLine(datarow)
        End If

        For y = 0 To (DataGridView1.Rows.Count - 1)
            ' Only checked rows are written. Column 0 is the checkbox column.
            If DataGridView1.Rows(y).Cells(0).Value = True Then
                datarow = ""
                For i = 0 To columnCount
                    If IsDBNull(DataGridView1.Rows(y).Cells(i).Value) Or IsNothing(DataGridView1.Rows(y).Cells(i).Value) Then
                        ' Null or empty cells are written as NA so that no field is left blank.
                        datarow += Replace("NA", separator, "") & IIf(i < columnCount, separator, "")
                    Else
                        ' A value such as "a;b" is written as "ab", so it cannot add an extra
                        ' field.
                        datarow += Replace(DataGridView1.Rows(y).Cells(i).Value.ToString(), separator, "") & IIf(i < columnCount, separator, "")
                    End If
                Next i
                sw.WriteLine(datarow)
            End If


        Next y
        ' Closing flushes the writer and releases the file before the folder is opened.
        sw.Close()


        MsgBox("Se exporto correctamente")
        ' On Unix, xdg-open gets the folder path with forward slashes, wrapped in quotes.
        ' Elsewhere the folder path is passed directly to Process.Start.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & _exportFolder.Replace("\", "/") & """") Else Process.Start(_exportFolder)
    End Sub

End Class
