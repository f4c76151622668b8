' Searches stock moves in MySQL by text, date range, supplier, move type and source or destination
' warehouse, shows the hits in a grid with a leading checkbox column, and writes the ticked rows
' to a semicolon-separated text file. Loading the form fills the four filter lists, each headed by
' a row whose value is 0, and _Search reads those lists and treats 0 as no filter. _Search clears
' and rebuilds the grid columns on every run. The select-all links and the export depend on the
' checkbox column it inserts at index 0 under the name chk, so rows can only be ticked or exported
' after a search has filled the grid. Every query goes through _GetDataSet with a command and a
' dataset name, and only its first table is used.
Imports MySql.Data.MySqlClient
Public Class WarehouseStockMoves
    Private Sub WarehouseStockMoves_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With these defaults and the date filter ticked, the two dates differ, so _Search takes
        ' the range branch and matches moves from today's midnight up to the midnight after
        ' tomorrow.
        DateTimePicker1.Value = Date.Now.AddDays(+0)
        DateTimePicker2.Value = Date.Now.AddDays(+1)

        ' One command object serves all four lookup queries. Only CommandText changes and no
        ' parameters are ever added to it, so each query runs on its own.
        Dim Cmd As New MySqlCommand
        ' The UNION adds a row with id 0 that _Search reads as "no supplier filter". ORDER BY 2
        ' sorts the whole union by the display name, that row included, and SelectedIndex = 0 then
        ' selects whichever row sorts first.
        Cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2" 'Obtener los proveedores de la bd
        Dim ds_supplier As DataSet = _GetDataSet(Cmd, "ds_supplier_list")
        With CBSupplier_id
            .DataSource = ds_supplier.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With


        ' Same pattern as the supplier list, but move types are not filtered on an active flag.
        Cmd.CommandText = "SELECT 0 AS 'move_type_id', '--Todos--' AS 'move_type_name' UNION SELECT move_type_id,move_type_name FROM move_type ORDER BY 2;"
        Dim ds_move_type As DataSet = _GetDataSet(Cmd, "ds_move_list")
        With MoveTypeCB
            .DataSource = ds_move_type.Tables(0)
            .DisplayMember = "move_type_name"
            .ValueMember = "move_type_id"
            .SelectedIndex = 0
        End With

        Cmd.CommandText = "SELECT 0 AS 'warehouse_id', '--Todos--' AS 'reference' UNION SELECT warehouse_id,reference FROM warehouse WHERE active = 1 ORDER BY 2"
        Dim ds_warehouse_src As DataSet = _GetDataSet(Cmd, "ds_wh1_list")
        With SourceWHCB
            .DataSource = ds_warehouse_src.Tables(0)
            .DisplayMember = "reference"
            .ValueMember = "warehouse_id"
            .SelectedIndex = 0
        End With

        ' This repeats the source query into a second DataSet instead of reusing the first table.
        ' Two combo boxes bound to one table share a single position in the form's BindingContext,
        ' so choosing in one would move the other.
        Cmd.CommandText = "SELECT 0 AS 'warehouse_id', '--Todos--' AS 'reference' UNION SELECT warehouse_id,reference FROM warehouse WHERE active = 1 ORDER BY 2"
        Dim ds_warehouse_dest As DataSet = _GetDataSet(Cmd, "ds_wh2_list")
        With DestinationWHCB
            .DataSource = ds_warehouse_dest.Tables(0)
            .DisplayMember = "reference"
            .ValueMember = "warehouse_id"
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' The search button only delegates to _Search.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _Search()
    End Sub

    ''' <summary>
    ''' Builds one SQL string from the fixed SELECT plus AND clauses for each active filter, ends it
    ''' with the ORDER BY, runs it, then either rebuilds the grid over the result or reports that
    ''' nothing matched.
    ''' </summary>
    Public Sub _Search()
        Dim Cmd As New MySqlCommand
        Dim controlsum As Integer
        ' Both picker texts become fixed-width yyyy-MM-dd strings. Later they are compared as
        ' strings to check the range order, and they are spliced into the SQL as date literals.
        Dim datestart As String = String.Format("{0:yyyy-MM-dd}", Convert.ToDateTime(DateTimePicker1.Text))
        Dim dateend As String = String.Format("{0:yyyy-MM-dd}", Convert.ToDateTime(DateTimePicker2.Text))
        ' SelectedValue is turned into text and then implicitly converted to Integer. The 0 header
        ' rows from the load step therefore give 0, which each filter below skips.
        Dim suppliervalue As Integer = CBSupplier_id.SelectedValue.ToString
        Dim movetypevalue As Integer = MoveTypeCB.SelectedValue.ToString
        Dim sourcewhvalue As Integer = SourceWHCB.SelectedValue.ToString
        Dim destinationwhvalue As Integer = DestinationWHCB.SelectedValue.ToString

        Dim criteria As String = SearchTxt.Text
        Dim criteria2 As String
        Dim ds_orderlist As DataSet
        ' The grid is emptied before any check can exit. After the date-order error or an empty
        ' result it stays blank rather than showing the previous search.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        ' The status label on the parent MDI form shows progress. Each exit path below resets it
        ' to "...".
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        ' For move type 3 the supplier, RALVENOR number, quote and import type come from the purchase
        ' order whose reference equals the source location name; for type 1 they come from the
        ' destination location; any other type leaves them NULL. Each extrainfo join matches on
        ' reference and product, so a move with several matching order details appears once per
        ' match.
        Cmd.CommandText = "SELECT
	                            a.id AS id,
	                            a.user_id AS user_id,
	                            a.product_id AS product_id,
	                            b.product_name,
	                            b.seller_sku,
	                            CASE WHEN a.move_type_id = 3 THEN
		                            src_extrainfo.supplier_id
	                            WHEN a.move_type_id = 1 THEN
		                            dest_extrainfo.supplier_id
	                            END as 'supplier_id',
	
	                            CASE WHEN a.move_type_id = 3 THEN
		                            src_extrainfo.supplier_name
	                            WHEN a.move_type_id = 1 THEN
		                            dest_extrainfo.supplier_name
	                            END as 'supplier_name',
	                            a.source_location_id AS source_location_id,
	                            concat(
		                            `src`.`reference`,
		                            '/',
	                            CONVERT ( `src`.`location_name` USING utf8 )) AS source_location_ref_name,
	                            src.warehouse_id AS source_warehouse_id,
	                            src.location_name AS source_location_name,
	                            a.destination_location_id AS destination_location_id,
	                            concat(
		                            `dest`.`reference`,
		                            '/',
	                            CONVERT ( `dest`.`location_name` USING utf8 )) AS destination_location_ref_name,
	                            dest.warehouse_id AS destination_warehouse_id,
	                            dest.location_name AS destination_location_name,
	                            a.pedimento_org,
	                            a.pedimento_g1,
	                            a.status_id AS status_id,
	                            a.move_type_id AS move_type_id,
	                            e.move_type_name AS move_type_name,
	                            a.source AS source,
	                            a.quantity AS quantity,
	                            a.comments AS comments,
	                            DATE_FORMAT(a.date_created, '%d/%m/%Y %H:%i:%s') AS date_created,
	                            a.inv_inicial,
	                            a.inv_final,
	                            a.c1,
	                            a.c2,
	                            a.c3,
	                            a.c4,
	                            a.cpp1,
	                            a.cpp2,
	                            a.cpp3,
	                            a.cpp4,
	
	                            CASE WHEN a.move_type_id = 3 THEN
		                            src_extrainfo.num_ralvenor
	                            WHEN a.move_type_id = 1 THEN
		                            dest_extrainfo.num_ralvenor
	                            END as 'num_ralvenor',
	                            CASE WHEN a.move_type_id = 3 THEN
		                            src_extrainfo.quote_number
	                            WHEN a.move_type_id = 1 THEN
		                            dest_extrainfo.quote_number
	                            END as 'quote_number',

                                CASE WHEN a.move_type_id = 3 THEN
		                            src_extrainfo.import_type
	                            WHEN a.move_type_id = 1 THEN
		                            dest_extrainfo.import_type
	                            END as 'import_type',
	
	                            f.user_fullname AS user_fullname
                            FROM
	                            stock_move AS a
	                            LEFT JOIN product AS b ON ( a.product_id = b.product_id )
	                            LEFT JOIN mu_v_locationinfo AS src ON ( a.source_location_id = src.location_id )
	                            LEFT JOIN mu_v_locationinfo AS dest ON ( a.destination_location_id = dest.location_id )
	                            LEFT JOIN move_type AS e ON ( a.move_type_id = e.move_type_id )
	                            LEFT JOIN `user` AS f ON ( a.user_id = f.user_id )
	                            LEFT JOIN (
							                            SELECT
							                            pod.purchase_order_id,
							                            pod.product_id,
							                            poh.reference,
							                            pod.num_ralvenor,
							                            poh.supplier_id,
							                            s.supplier_name,
							                            pod.zoho_quote_id,
							                            pod.quote_number,
							                            pot.purchase_type_name,
							                            pod.real_container_name,
							                            poh.import_type,
							                            poh.purchase_type_id 
						                            FROM
							                            purchase_order_detail AS pod
							                            LEFT JOIN purchase_order_header AS poh ON pod.purchase_order_id = poh.purchase_order_id
							                            LEFT JOIN supplier AS s ON poh.supplier_id = s.supplier_id
							                            LEFT JOIN purchase_type AS pot ON poh.purchase_type_id = pot.id_purchase_type 
						                            /*WHERE
							                            poh.reference = 'DFSU6599348' and product_id = 43744*/
	
	                            ) as src_extrainfo on (src_extrainfo.reference = src.location_name AND src_extrainfo.product_id = a.product_id)
	                            LEFT JOIN (
							                            SELECT
							                            pod.purchase_order_id,
							                            pod.product_id,
							                            poh.reference,
							                            pod.num_ralvenor,
							                            poh.supplier_id,
							                            s.supplier_name,
							                            pod.zoho_quote_id,
							                            pod.quote_number,
							                            pot.purchase_type_name,
							                            pod.real_container_name,
							                            poh.import_type,
							                            poh.purchase_type_id 
						                            FROM
							                            purchase_order_detail AS pod
							                            LEFT JOIN purchase_order_header AS poh ON pod.purchase_order_id = poh.purchase_order_id
							                            LEFT JOIN supplier AS s ON poh.supplier_id = s.supplier_id
							                            LEFT JOIN purchase_type AS pot ON poh.purchase_type_id = pot.id_purchase_type 
						                            /*WHERE
							                            poh.reference = 'DFSU6599348' and product_id = 43744*/
	
	                            ) as dest_extrainfo on (dest_extrainfo.reference = dest.location_name AND dest_extrainfo.product_id = a.product_id)
                            WHERE 1 = 1 "

        ' The text filter applies only above three characters: "abcd" searches, "abc" does not.
        ' The whole text goes in @criteria for the product, name, SKU, source, pedimento and
        ' location matches. Split on commas it also forms the num_ralvenor IN list, e.g. "100,200"
        ' gives "@ralvenor0,@ralvenor1". Parts are not trimmed, so "100, 200" binds " 200".
        If Len(criteria) > 3 Then
            ' Without commas, Split returns the whole text as one element, so "abcd" binds
            ' @ralvenor0 = "abcd" and the IN list becomes "(@ralvenor0)".
            Dim ralvenorValues As String() = criteria.Split(","c)
            For n As Integer = 0 To ralvenorValues.Length - 1
                Cmd.Parameters.AddWithValue("@ralvenor" & n, ralvenorValues(n))
                ' Each element is swapped in place for its parameter name, so the array ends up
                ' holding placeholders and the actual text goes only through the parameters.
                ralvenorValues(n) = "@ralvenor" & n
            Next
            criteria2 = String.Join(",", ralvenorValues) 'para buscar en varios valores
            Cmd.Parameters.AddWithValue("@criteria", criteria)
            Cmd.CommandText = Cmd.CommandText + " AND ( a.product_id = @criteria" _
                + " OR b.product_name like CONCAT('%', @criteria, '%')" _
                + " OR b.seller_sku like CONCAT('%', @criteria, '%')" _
                + " OR a.source = @criteria" _
                + " OR a.pedimento_org like CONCAT('%', @criteria, '%')" _
                + " OR src.location_name like CONCAT('%', @criteria, '%')" _
                + " OR dest.location_name like CONCAT('%', @criteria, '%')" _
                + " OR src_extrainfo.num_ralvenor IN (" + criteria2 + ")" _
                + " OR dest_extrainfo.num_ralvenor IN (" + criteria2 + "))"
        End If


        ' This check runs after the text parameters have been added but before the query runs.
        ' Exiting here leaves the command unused and the grid empty.
        If chb_FilterByDate.Checked = True Then
            ' Because both strings are fixed-width yyyy-MM-dd, a plain string comparison orders
            ' them the same way as the dates. A start date after the end date resets both pickers
            ' to today and abandons the search.
            If datestart > dateend Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If
        Else
            ' "0" is the marker that the date block near the end checks to skip the date filter
            ' entirely.
            datestart = "0"
            dateend = "0"
        End If

        ' The supplier filter tests both extrainfo joins whatever the move type. A move of a type
        ' other than 1 or 3 can therefore match on supplier while its supplier_name column shows
        ' NULL, because the CASE only fills types 3 and 1.
        If suppliervalue = 0 Then
            'Filtro ninguno
        Else
            Cmd.CommandText = Cmd.CommandText + " AND (src_extrainfo.supplier_id = " & suppliervalue _
                                              & " OR dest_extrainfo.supplier_id = " & suppliervalue & ")"
        End If

        If movetypevalue = 0 Then
            'Filtro ninguno
        Else
            ' The move type filter applies directly to stock_move.move_type_id, so it needs no
            ' join.
            Cmd.CommandText = Cmd.CommandText + " AND (a.move_type_id = " & movetypevalue & ")"
        End If

        If sourcewhvalue = 0 Then
            'Filtro ninguno
        Else
            ' The warehouse comes through the LEFT JOIN to the location view. A move with no
            ' matching source location has a NULL warehouse_id and is excluded whenever this
            ' filter is set. The same holds for the destination filter below.
            Cmd.CommandText = Cmd.CommandText + " AND (src.warehouse_id = " & sourcewhvalue & ")"
        End If

        If destinationwhvalue = 0 Then
            'Filtro ninguno
        Else
            Cmd.CommandText = Cmd.CommandText + " AND (dest.warehouse_id = " & destinationwhvalue & ")"
        End If

        ' "0" is the no-date marker set above. Equal dates match any date_created whose text
        ' contains that day. Different dates run up to, but not including, midnight after the end
        ' date, so the whole end day is included. The filter and ORDER BY use the raw
        ' a.date_created, not the dd/mm/yyyy text from the SELECT.
        If datestart <> "0" And dateend <> "0" Then
            If datestart = dateend Then
                Cmd.CommandText = Cmd.CommandText + " AND (a.date_created like '%" + datestart + "%')"
            Else
                ' For example, with the default today and tomorrow, rows from today's midnight up
                ' to the midnight after tomorrow match.
                Cmd.CommandText = Cmd.CommandText + " AND (a.date_created >= '" + datestart + "' AND a.date_created < DATE_ADD('" + dateend + "', INTERVAL 1 DAY))"
            End If
        End If
        ' ORDER BY must come after every WHERE clause, so any new filter has to be appended above
        ' this line.
        Cmd.CommandText = Cmd.CommandText + " ORDER BY a.date_created ASC"
        ds_orderlist = _GetDataSet(Cmd, "ds_orderlist")
        ' The count is of joined rows. A move repeated by several matching order details adds more
        ' than one to the total shown in the group box.
        controlsum = ds_orderlist.Tables(0).Rows.Count
        If controlsum > 0 Then
            GroupBox2.Text = "Resultado: " & controlsum & " registros"
            ' With auto-generation off, only the columns configured below appear. Other selected
            ' fields such as id, user_id and status_id stay in the table but are not shown or
            ' exported.
            DataGridView1.AutoGenerateColumns = False
            ' This creates 27 plain columns at indexes 0 to 26. Inserting the checkbox at index 0
            ' shifts them to 1 to 27, which is why the setup below starts at 1. Adding a grid
            ' field means raising this count as well.
            DataGridView1.ColumnCount = 27

            Dim my_dgv_checkbox_column As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
            my_dgv_checkbox_column.HeaderText = ""
            my_dgv_checkbox_column.Width = 9
            ' The select-all links look this column up by the name chk, while the export reads it
            ' by index 0.
            my_dgv_checkbox_column.Name = "chk"
            DataGridView1.Columns.Insert(0, my_dgv_checkbox_column)

            With DataGridView1
                .Columns(1).Name = "product_id"
                .Columns(1).HeaderText = "SKU"
                .Columns(1).DataPropertyName = "product_id"
                .Columns(1).Width = 50
                .Columns(1).ReadOnly = True
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                .Columns(1).Resizable = DataGridViewTriState.True

                .Columns(2).Name = "seller_sku"
                .Columns(2).HeaderText = "SellerSku"
                .Columns(2).DataPropertyName = "seller_sku"
                .Columns(2).Width = 70
                .Columns(2).ReadOnly = True
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                .Columns(2).Resizable = DataGridViewTriState.True

                .Columns(3).Name = "product_name"
                .Columns(3).HeaderText = "Item"
                .Columns(3).DataPropertyName = "product_name"
                .Columns(3).ReadOnly = True
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                .Columns(3).Resizable = DataGridViewTriState.True

                .Columns(4).Name = "supplier_name"
                .Columns(4).HeaderText = "Proveedor"
                .Columns(4).DataPropertyName = "supplier_name"
                .Columns(4).ReadOnly = True
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                .Columns(4).Resizable = DataGridViewTriState.True

                .Columns(5).Name = "quantity"
                .Columns(5).HeaderText = "Cant"
                .Columns(5).DataPropertyName = "quantity"
                .Columns(5).Width = 30
                .Columns(5).ReadOnly = True

                .Columns(6).Name = "source_location_ref_name"
                .Columns(6).HeaderText = "OrigenMovimiento"
                .Columns(6).DataPropertyName = "source_location_ref_name"
                .Columns(6).Width = 30
                .Columns(6).ReadOnly = True

                .Columns(7).Name = "destination_location_ref_name"
                .Columns(7).HeaderText = "DestinoMovimiento"
                .Columns(7).DataPropertyName = "destination_location_ref_name"
                .Columns(7).Width = 30
                .Columns(7).ReadOnly = True

                .Columns(8).Name = "move_type_name"
                .Columns(8).HeaderText = "TipoMovimiento"
                .Columns(8).DataPropertyName = "move_type_name"
                .Columns(8).Width = 30
                .Columns(8).ReadOnly = True

                .Columns(9).Name = "source"
                .Columns(9).HeaderText = "Origen"
                .Columns(9).DataPropertyName = "source"
                .Columns(9).Width = 70
                .Columns(9).ReadOnly = True

                .Columns(10).Name = "comments"
                .Columns(10).HeaderText = "Comentarios"
                .Columns(10).DataPropertyName = "comments"
                .Columns(10).Width = 70
                .Columns(10).ReadOnly = True
                .Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                .Columns(10).Resizable = DataGridViewTriState.True

                .Columns(11).Name = "pedimento_org"
                .Columns(11).HeaderText = "Pedimento"
                .Columns(11).DataPropertyName = "pedimento_org"
                .Columns(11).Width = 70
                .Columns(11).ReadOnly = True

                .Columns(12).Name = "pedimento_g1"
                .Columns(12).HeaderText = "PedimentoG1"
                .Columns(12).DataPropertyName = "pedimento_g1"
                .Columns(12).Width = 70
                .Columns(12).ReadOnly = True

                .Columns(13).Name = "date_created"
                .Columns(13).HeaderText = "FechaCreacion"
                .Columns(13).DataPropertyName = "date_created"
                .Columns(13).Width = 70
                .Columns(13).ReadOnly = True

                .Columns(14).Name = "inv_inicial"
                .Columns(14).HeaderText = "InvInicial"
                .Columns(14).DataPropertyName = "inv_inicial"
                .Columns(14).Width = 70
                .Columns(14).ReadOnly = True

                .Columns(15).Name = "inv_final"
                .Columns(15).HeaderText = "InvFinal"
                .Columns(15).DataPropertyName = "inv_final"
                .Columns(15).Width = 70
                .Columns(15).ReadOnly = True

                .Columns(16).Name = "c1"
                .Columns(16).HeaderText = "C1"
                .Columns(16).DataPropertyName = "c1"
                .Columns(16).Width = 70
                .Columns(16).ReadOnly = True
                .Columns(16).Visible = True

                .Columns(17).Name = "c2"
                .Columns(17).HeaderText = "C2"
                .Columns(17).DataPropertyName = "c2"
                .Columns(17).Width = 70
                .Columns(17).ReadOnly = True
                .Columns(17).Visible = True


                ' The query returns no tasa_interco field, so this column stays empty. It is
                ' hidden, but the export still writes it.
                .Columns(18).Name = "tasa_interco"
                .Columns(18).HeaderText = "TasaInterco"
                .Columns(18).DataPropertyName = "tasa_interco"
                .Columns(18).Width = 70
                .Columns(18).Visible = False

                .Columns(19).Name = "c3"
                .Columns(19).HeaderText = "C3"
                .Columns(19).DataPropertyName = "c3"
                .Columns(19).Width = 70
                .Columns(19).ReadOnly = True
                .Columns(19).Visible = True

                .Columns(20).Name = "c4"
                .Columns(20).HeaderText = "FOB(USD)"
                .Columns(20).DataPropertyName = "c4"
                .Columns(20).Width = 70
                .Columns(20).ReadOnly = True

                .Columns(21).Name = "num_ralvenor"
                .Columns(21).HeaderText = "NoRALVENOR"
                .Columns(21).DataPropertyName = "num_ralvenor"
                .Columns(21).Width = 70
                .Columns(21).ReadOnly = True

                .Columns(22).Name = "cpp1"
                .Columns(22).HeaderText = "CPP1"
                .Columns(22).DataPropertyName = "cpp1"
                .Columns(22).Width = 70
                .Columns(22).ReadOnly = True

                .Columns(23).Name = "cpp2"
                .Columns(23).HeaderText = "CPP2"
                .Columns(23).DataPropertyName = "cpp2"
                .Columns(23).Width = 70
                .Columns(23).ReadOnly = True

                .Columns(24).Name = "cpp3"
                .Columns(24).HeaderText = "CPP3"
                .Columns(24).DataPropertyName = "cpp3"
                .Columns(24).Width = 70
                .Columns(24).ReadOnly = True

                .Columns(25).Name = "cpp4"
                .Columns(25).HeaderText = "CPP4"
                .Columns(25).DataPropertyName = "cpp4"
                .Columns(25).Width = 70
                .Columns(25).ReadOnly = True
                ' Hidden columns are still exported, because the export loops over every column
                ' whatever its visibility.
                .Columns(25).Visible = False

                .Columns(26).Name = "import_type"
                .Columns(26).HeaderText = "TipoImportacion"
                .Columns(26).DataPropertyName = "import_type"
                .Columns(26).Width = 70
                .Columns(26).ReadOnly = True

                .Columns(27).Name = "user_fullname"
                .Columns(27).HeaderText = "CreadoPor"
                .Columns(27).DataPropertyName = "user_fullname"
                .Columns(27).Width = 70
                .Columns(27).ReadOnly = True


            End With

            ' Binding happens after the columns are configured, so each DataPropertyName attaches
            ' its column to the matching field in the result.
            DataGridView1.DataSource = ds_orderlist.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
            MDIParent1.MDIMessage_lbl.Text = "..." 'Limpiando mensaje Query Ejecuta 
        Else
            ' On an empty result the grid keeps no columns, so the select-all links and the export
            ' have nothing to work on until the next successful search.
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        End If


    End Sub


    ''' <summary>
    ''' Ticks chk on every row currently in the grid. A new search rebuilds the grid, so all ticks
    ''' are lost.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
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
    ''' Writes a header line and then one line per ticked row into a timestamped file, then opens
    ''' the folder that holds it.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim currenttime As Date = Date.Now

        ' On Windows, the leading backslash roots this folder at the top of the current drive.
        Dim toDir As String = "\MerchantExportRALVENOR"
        If Not System.IO.Directory.Exists(toDir) Then
            System.IO.Directory.CreateDirectory(toDir)
        End If

        ' The name holds the padded date and time to the second, and CreateText overwrites an
        ' existing file.
        Dim objWriter As System.IO.StreamWriter = System.IO.File.CreateText(toDir & "\stockmoves_" & currenttime.ToString("yyyyMMddHHmmss") & ".txt")
        ' Any semicolon is stripped from each name and value before writing, so a cell holding
        ' "a;b" is written as "ab" and the column count per line stays fixed.
        Dim columnDelimeter As String = ";" 'Change ";" by any symbol you want to delimitate columns
        ' This is the last column index. A delimiter follows each column except this one, so no
        ' line ends with ";".
        Dim totalcolscount = DataGridView1.Columns.Count - 1
        Dim st As String = ""


        ' The header is always written and lists every column name, starting with chk.
        If True Then 'ExportHeader
            For x As Integer = 0 To totalcolscount
                st += Replace(DataGridView1.Columns(x).Name, columnDelimeter, "") & IIf(x < totalcolscount, columnDelimeter, "")
            Next
            objWriter.WriteLine(st)
        End If

        For y As Integer = 0 To DataGridView1.Rows.Count - 1
            ' The cell value is an Object. A checkbox that was never touched holds Nothing, which
            ' converts to False, so only ticked rows are written, each starting with "True".
            If DataGridView1.Rows(y).Cells(0).Value Then
                st = "" 'Inicializamos la variable que contendra la fila completa, separando columnas con ";"
                For x As Integer = 0 To totalcolscount
                    ' Both database nulls and empty grid cells are written as NA, so tasa_interco
                    ' appears as NA on every exported line.
                    If IsDBNull(DataGridView1.Rows(y).Cells(x).Value) Or IsNothing(DataGridView1.Rows(y).Cells(x).Value) Then
                        st += Replace("NA", columnDelimeter, "") & IIf(x < totalcolscount, columnDelimeter, "")
                    Else
                        st += Replace(DataGridView1.Rows(y).Cells(x).Value.ToString, columnDelimeter, "") & IIf(x < totalcolscount, columnDelimeter, "")
                    End If
                Next
                objWriter.WriteLine(st)
            End If
        Next

        ' Closing flushes the file before the confirmation appears and before the folder is
        ' opened.
        objWriter.Close()
        MsgBox("Se exporto correctamente")
        ' On Unix the folder path is quoted, its backslashes are turned into slashes, and it is
        ' passed to xdg-open. On other systems Process.Start is given the folder path directly.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & toDir.Replace("\", "/") & """") Else Process.Start(toDir)
    End Sub

End Class
