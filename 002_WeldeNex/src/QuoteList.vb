' Lists quotation items from a MySQL view in a grid and runs bulk actions on the rows the user
' ticks. Load fills the supplier, status and action selectors. _SearchBitacora then builds one
' query from those selectors, the keyword box and the date range, and rebuilds the grid columns
' from scratch. The action button reads the grid's hidden id and cost columns by name to change
' item statuses, write tracking rows, link containers, create purchase orders or clone quotes, and
' on most paths then searches again. Searching drops every tick because the checkbox column is
' unbound. The export button writes the ticked rows to a semicolon-delimited text file.
Imports MySql.Data.MySqlClient
Public Class QuoteList
    ''' <summary>
    ''' Button2 resets this to 0 before showing QuoteAssignContainer and reads it after the dialog
    ''' closes, treating 0 as no container chosen.
    ''' </summary>
    Public selected_container_id As Integer = 0
    Private Sub QuoteList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        Dim ds As DataSet
        Dim dss As DataSet
        Dim dsst As DataSet

        'Lista de proveedores
        cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        ' The 0 row is the placeholder. _SearchBitacora skips the supplier filter when the joined
        ' selection is exactly "0", but a mix such as the placeholder plus id 3 gives "0,3" and
        ' filters by those ids.
        ds = _GetDataSet(cmd, "ds_supplier_list")
        With SupplierIdLB
            .DataSource = ds.Tables(0)
            .DisplayMember = ("supplier_name")
            .ValueMember = ("supplier_id")
            ' ORDER BY 2 sorts by name, so the placeholder is the first row only if its text sorts
            ' before every supplier name.
            .SelectedIndex = 0
        End With

        'Lista de estatus
        cmd.CommandText = "SELECT 0 AS 'status_id', '--Todos--' AS 'status_name' UNION SELECT status_id,status_name FROM quotation_status ORDER BY 1;"
        dss = _GetDataSet(cmd, "ds_status_list")
        With StatusIdLB
            .DataSource = dss.Tables(0)
            .DisplayMember = ("status_name")
            .ValueMember = ("status_id")
            .SelectedIndex = 0
        End With

        'Lista de acciones
        cmd.CommandText = "select action_name from merchant_action where action_active = 1 and action_form = 'QuoteList' order by action_order;"
        ' Only active actions for this form are loaded, in action_order. Each name doubles as its
        ' value, and Button2 matches it against fixed case labels, so a renamed row falls to Case
        ' Else. SelectedIndex 0 needs at least one row; on an empty list, setting it raises an
        ' exception.
        dsst = _GetDataSet(cmd, "ds_form_action_list")
        With ActionMerchantCB
            .DataSource = dsst.Tables(0)
            .DisplayMember = ("action_name")
            .ValueMember = ("action_name")
            .SelectedIndex = 0
        End With

        ' The default range is today through tomorrow. It only takes effect when chb_FilterByDate
        ' is ticked.
        DateTimePicker1.Value = Date.Now.AddDays(0)
        DateTimePicker2.Value = Date.Now.AddDays(1)
    End Sub
    ''' <summary>
    ''' Builds one SELECT from the current filters, runs it through _GetDataSet and rebinds the grid
    ''' from scratch. The bulk actions call it afterwards to show fresh data.
    ''' </summary>
    Sub _SearchBitacora()
        ' Parses the picker's displayed text under the current culture and reformats it as
        ' yyyy-MM-dd. In that form, string order equals date order, which the reversed-range check
        ' below relies on.
        Dim dts As DateTime = Convert.ToDateTime(DateTimePicker1.Text)
        Dim dt_Start As String = "{0:yyyy-MM-dd}" 'fecha de busqueda INICIO
        dt_Start = String.Format(dt_Start, dts)

        Dim dte As DateTime = Convert.ToDateTime(DateTimePicker2.Text)
        Dim dt_End As String = "{0:yyyy-MM-dd}" 'fecha de busqueda FIN
        dt_End = String.Format(dt_End, dte)
        Dim SearchString As String

        ' Both selections become comma strings of ids; an empty string means nothing was selected.
        Dim supplier_id_imploded As String = ""
        Dim status_id_imploded As String = ""
        Dim DataNumber As Integer

        ' SelectedItems holds DataRowView objects from the bound table, so late binding reaches
        ' the id through row.Row.ItemArray(0). Selecting ids 3 and 7 gives "3,7,", and the
        ' trailing comma is trimmed next.
        For Each row In SupplierIdLB.SelectedItems
            supplier_id_imploded += row.Row.ItemArray(0) & ","
        Next
        ' The length check guards the trim: with nothing selected the string is empty, and
        ' Substring(0, -1) would throw.
        If supplier_id_imploded.Length > 0 Then
            supplier_id_imploded = supplier_id_imploded.Substring(0, supplier_id_imploded.Length - 1)
        End If

        For Each row In StatusIdLB.SelectedItems
            status_id_imploded += row.Row.ItemArray(0) & ","
        Next
        If status_id_imploded.Length > 0 Then
            status_id_imploded = status_id_imploded.Substring(0, status_id_imploded.Length - 1)
        End If

        'Buscar palabra si trae mas de 3 caracteres
        SearchString = SearchTxt.Text

        Dim ds As DataSet
        Dim cmd As New MySqlCommand
        ' The column set has to be empty here, because ColumnCount and Insert below build the
        ' layout from nothing. An early exit or an empty result therefore leaves a blank grid.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        ' WHERE 1=1 lets every optional filter append with a leading AND. The LEFT JOIN matches a
        ' purchase order line by Zoho id or by local quote id. A quote with no order still
        ' appears, with null order columns, and one matching several lines appears once per line.
        ' IFNULL prefers the order's supplier over the quote's.
        cmd.CommandText = "SELECT
	                            a.zoho_id, 
	                            a.quote_number, 
	                            b.purchase_order_id,
	                            a.usd_cost, 
	                            a.invoice_cost, 
	                            a.comercial_cost, 
	                            a.invoice_ralvenor_cost, 
	                            a.sobre, 
	                            a.sub, 
	                            a.exchange_type, 
	                            a.product_zoho_id, 
	                            a.product_name, 
	                            a.seller_sku, 
	                            a.quantity_real, 
	                            a.quantity, 
	                            a.shipment_quantity, 
	                            a.supplier_zoho_id, 
	                            a.supplier_name, 
                                IFNULL(b.supplier_id, a.supplier_id) AS supplier_id,
	                            a.container_zoho_id, 
	                            a.container_number, 
	                            a.quote_type, 
	                            a.container_name, 
	                            a.`user`, 
	                            a.date_created, 
	                            a.date_update, 
	                            a.date_delivery, 
	                            a.quantity_supplier, 
	                            a.quantity_sbe, 
	                            a.date_sbe, 
	                            a.container_sbe, 
	                            a.zoho_date_created, 
	                            a.date_shipped, 
	                            a.real_container_name, 
	                            a.country, 
	                            a.cbm, 
	                            a.m_cubico, 
	                            a.verify, 
	                            a.reference_sbe, 
	                            a.link_sbe, 
	                            a.password_sbe,
	                            a.quote_status,
                                b.status_name as 'purchase_order_status_name',
	                            a.eta,
                                a.zoho_delivered_estimated_date,
                                a.zoho_arrival_warehouse_estimated_date,
                                a.pedimento,
                                a.zoho_quote_status,
                                a.quote_id, a.product_id, a.container_id, a.date_production, a.unit_cost, a.special_price, a.m3, a.arancel,
                                a.dta, a.seafreight, a.landfreight, a.aduana, a.nom, a.aditional_cost, a.production_days
                            FROM
	                            ralvenor_v_quotelist AS a
                            LEFT JOIN ralvenor_v_purchase_order_detail_list as b on (a.zoho_id = b.zoho_quote_id OR a.quote_id = b.quote_id)
                            WHERE 1=1 "

        'Busqueda por palabras clave
        Dim search_params As String = ""
        ' Four or more characters turn on keyword search. The text is split on commas into
        ' numbered parameters for the exact IN lists, while the LIKE parts use the whole text. For
        ' "AB12,CD34" the IN lists get @search0 and @search1, and LIKE looks for "%AB12,CD34%".
        ' Pieces are not trimmed, so "AB12, CD34" compares " CD34" with its leading space.
        If Len(SearchString) > 3 Then
            Dim search_values = SearchString.Split(","c)
            For p = 0 To search_values.Length - 1
                search_params += If(p > 0, ",", "") & "@search" & p
                cmd.Parameters.AddWithValue("@search" & p, search_values(p))
            Next
            cmd.Parameters.AddWithValue("@search_like", "%" & SearchString & "%")
            ' One placeholder list serves all five IN clauses, since a named parameter is bound
            ' wherever it appears in the command text.
            cmd.CommandText += " AND (a.quote_number in (" + search_params + ") OR b.purchase_order_id in (" + search_params + ")" + " OR a.seller_sku LIKE @search_like" + " OR a.pedimento LIKE @search_like" + " OR a.product_name LIKE @search_like" + " OR a.container_name in (" + search_params + ") OR a.container_number in (" + search_params + ") OR a.container_sbe in (" + search_params + ") )"
        End If


        'Busqueda por fechas
        If chb_FilterByDate.Checked = True Then
            ' The yyyy-MM-dd strings are compared only when the date filter is on. A reversed
            ' range resets both pickers to today and exits with the grid already cleared.
            If dt_Start > dt_End Then
                ' displays MsgBox if date condition fails
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If
        Else
            ' The "0" markers tell the date block below to use the default window instead of a
            ' range.
            dt_Start = "0"
            dt_End = "0"
        End If

        ' final query
        If Len(supplier_id_imploded) > 0 And supplier_id_imploded <> "0" Then
            ' The filter uses the same IFNULL expression as the SELECT, so rows are filtered on
            ' the supplier the grid shows. A lone "0", meaning only the placeholder, adds no
            ' filter.
            cmd.CommandText += " AND (IFNULL(b.supplier_id, a.supplier_id) in (" + supplier_id_imploded + "))"
        End If
        If Len(status_id_imploded) > 0 And status_id_imploded <> "0" Then
            ' All selected status ids go in as one comma list in a single parameter.
            ' FIND_IN_SET(status_id, '2,4') is true for ids 2 and 4, and their names are then
            ' matched against zoho_quote_status.
            cmd.Parameters.AddWithValue("@status_ids", status_id_imploded)
            cmd.CommandText += " AND a.zoho_quote_status IN (SELECT status_name FROM quotation_status WHERE FIND_IN_SET(status_id, @status_ids))"
        End If

        If (dt_Start <> "0" And dt_End <> "0") Then
            ' Equal dates match any time on that day by text. Otherwise the range runs up to, but
            ' not including, midnight after the end date, so the whole end day is included.
            If (dt_Start = dt_End) Then
                cmd.CommandText += " AND a.date_created like '%" + dt_Start + "%'"
            Else
                cmd.CommandText += " AND a.date_created >= '" + dt_Start + "' AND a.date_created < DATE_ADD('" + dt_End + "', INTERVAL 1 DAY)"
            End If
        Else
            ' With the date filter off, only rows created within two months before the database's
            ' current date are returned.
            cmd.CommandText += " AND a.date_created >= DATE_SUB(CURDATE(), INTERVAL 2 MONTH)"
        End If

        cmd.CommandText += " ORDER BY a.date_created DESC"
        ' The rows come back newest first and are read through Tables(0) below.
        ds = _GetDataSet(cmd, "ds_quotelist")

        'EXECUTING QUERY
        DataNumber = ds.Tables(0).Rows.Count
        ' With no rows, the grid stays empty from the clearing above and the count label reads 0.
        If DataNumber <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            ' The count is of returned rows, which can exceed the number of distinct quotes when
            ' the join matches several order lines.
            GroupBox2.Text = "Resultado: " & DataNumber & " registros"

            ' With AutoGenerateColumns off, only the columns defined here and the hidden ones
            ' added below appear. ColumnCount 18 creates columns 0 to 17. Inserting the checkbox
            ' at 0 shifts them to 1 to 18, which is why the setup below runs from index 1 to 18.
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.ColumnCount = 18

            'checkbox
            Dim chkcol As New DataGridViewCheckBoxColumn()
            chkcol.HeaderText = ""
            chkcol.Width = 25
            chkcol.Name() = "chk"
            ' The checkbox column has no DataPropertyName, so ticks live only in the grid and
            ' vanish on the next search. The actions read this column by the name "chk", and the
            ' export reads it as cell 0.
            DataGridView1.Columns.Insert(0, chkcol)


            ' Column 1 is the quote number. CellDoubleClick opens the quote when this index is
            ' double-clicked, so moving the column changes that behaviour.
            DataGridView1.Columns(1).Name() = "quote_number"
            DataGridView1.Columns(1).HeaderText = "#Q_iD"
            DataGridView1.Columns(1).DataPropertyName = "quote_number"
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name() = "zoho_quote_status"
            DataGridView1.Columns(2).HeaderText = "EstatusQZoho"
            DataGridView1.Columns(2).DataPropertyName = "zoho_quote_status"
            DataGridView1.Columns(2).Width = 60
            DataGridView1.Columns(2).ReadOnly = True

            ' Column 3 is the purchase order id. Double-clicking it opens that order, and the
            ' value is null when the quote has no matching order line.
            DataGridView1.Columns(3).Name() = "purchase_order_id"
            DataGridView1.Columns(3).HeaderText = "#PO_iD"
            DataGridView1.Columns(3).DataPropertyName = "purchase_order_id"
            DataGridView1.Columns(3).Width = 60
            DataGridView1.Columns(3).ReadOnly = True

            DataGridView1.Columns(4).Name() = "purchase_order_status_name"
            DataGridView1.Columns(4).HeaderText = "EstatusPO"
            DataGridView1.Columns(4).DataPropertyName = "purchase_order_status_name"
            DataGridView1.Columns(4).Width = 60
            DataGridView1.Columns(4).ReadOnly = True


            DataGridView1.Columns(5).Name() = "product_name"
            DataGridView1.Columns(5).HeaderText = "Item"
            DataGridView1.Columns(5).DataPropertyName = "product_name"
            DataGridView1.Columns(5).ReadOnly = True
            DataGridView1.Columns(5).Width = 50

            DataGridView1.Columns(6).Name() = "seller_sku"
            DataGridView1.Columns(6).HeaderText = "SellerSku"
            DataGridView1.Columns(6).DataPropertyName = "seller_sku"
            DataGridView1.Columns(6).Width = 50
            DataGridView1.Columns(6).ReadOnly = True
            DataGridView1.Columns(6).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(7).Name() = "supplier_name"
            DataGridView1.Columns(7).HeaderText = "Proveedor"
            DataGridView1.Columns(7).DataPropertyName = "supplier_name"
            DataGridView1.Columns(7).ReadOnly = True
            DataGridView1.Columns(7).Width = 50

            DataGridView1.Columns(8).Name() = "quantity"
            DataGridView1.Columns(8).HeaderText = "Cantidad"
            DataGridView1.Columns(8).DataPropertyName = "quantity"
            DataGridView1.Columns(8).Width = 70
            DataGridView1.Columns(8).ReadOnly = True

            DataGridView1.Columns(9).Name() = "usd_cost"
            DataGridView1.Columns(9).HeaderText = "FOB"
            DataGridView1.Columns(9).DataPropertyName = "usd_cost"
            DataGridView1.Columns(9).Width = 70
            DataGridView1.Columns(9).ReadOnly = True
            ' Format "0,0.00" shows a thousands separator and two decimals: 1234.5 displays as
            ' 1,234.50. Values below 10 keep two integer digits, so 5 shows as 05.00.
            DataGridView1.Columns(9).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(10).Name() = "exchange_type"
            DataGridView1.Columns(10).HeaderText = "TCPonderado"
            DataGridView1.Columns(10).DataPropertyName = "exchange_type"
            DataGridView1.Columns(10).Width = 70
            DataGridView1.Columns(10).ReadOnly = True

            DataGridView1.Columns(11).Name() = "eta"
            DataGridView1.Columns(11).HeaderText = "ETA"
            DataGridView1.Columns(11).DataPropertyName = "eta"
            DataGridView1.Columns(11).Width = 70
            DataGridView1.Columns(11).ReadOnly = True

            DataGridView1.Columns(12).Name() = "zoho_arrival_warehouse_estimated_date"
            DataGridView1.Columns(12).HeaderText = "FechaLlegadaAlmacenEst"
            DataGridView1.Columns(12).DataPropertyName = "zoho_arrival_warehouse_estimated_date"
            DataGridView1.Columns(12).Width = 70
            DataGridView1.Columns(12).ReadOnly = True

            DataGridView1.Columns(13).Name() = "container_number"
            DataGridView1.Columns(13).HeaderText = "NoContenedor"
            DataGridView1.Columns(13).DataPropertyName = "container_number"
            DataGridView1.Columns(13).ReadOnly = True

            DataGridView1.Columns(14).Name() = "container_name"
            DataGridView1.Columns(14).HeaderText = "Contenedor"
            DataGridView1.Columns(14).DataPropertyName = "container_name"
            DataGridView1.Columns(14).ReadOnly = True

            DataGridView1.Columns(15).Name() = "pedimento"
            DataGridView1.Columns(15).HeaderText = "Pedimento"
            DataGridView1.Columns(15).DataPropertyName = "pedimento"
            DataGridView1.Columns(15).ReadOnly = True

            'invisible id columns
            DataGridView1.Columns(16).Name() = "supplier_id"
            ' These columns are hidden but bound; _CreateOC and the status actions read
            ' supplier_id and product_id from them by name.
            DataGridView1.Columns(16).HeaderText = "supplier_id"
            DataGridView1.Columns(16).DataPropertyName = "supplier_id"
            DataGridView1.Columns(16).ReadOnly = True
            DataGridView1.Columns(16).Visible = False

            DataGridView1.Columns(17).Name() = "product_id"
            DataGridView1.Columns(17).HeaderText = "product_id"
            DataGridView1.Columns(17).DataPropertyName = "product_id"
            DataGridView1.Columns(17).ReadOnly = True
            DataGridView1.Columns(17).Visible = False

            ' Column 18 is the last of the shifted block and stays visible.
            DataGridView1.Columns(18).Name() = "user"
            DataGridView1.Columns(18).HeaderText = "Usuario"
            DataGridView1.Columns(18).DataPropertyName = "user"
            DataGridView1.Columns(18).ReadOnly = True
            ' Hidden columns for the rest of the query (quote ids and costs) that the actions read by name.
            For Each c As DataColumn In ds.Tables(0).Columns
                ' Adds a hidden bound column for each query field not already in the grid, named
                ' after that field. This lets the actions read quote_id, container_id,
                ' date_production and the cost fields by name. Contains checks column names, which
                ' equal the field names set above, so no field is added twice.
                If Not DataGridView1.Columns.Contains(c.ColumnName) Then DataGridView1.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c.ColumnName, .DataPropertyName = c.ColumnName, .Visible = False})
            Next
            ' Binding comes last, once every column exists, so each column is filled through its
            ' DataPropertyName.
            DataGridView1.DataSource = ds.Tables(0)

            MDIParent1.MDIMessage_lbl.Text = "..."
        End If
    End Sub
    ''' <summary>
    ''' Creates purchase orders from the ticked rows in two passes, then moves headers from status
    ''' 10 to 1.
    ''' </summary>
    Private Sub _CreateOC()
        'CREATE PURCHASE ORDERS
        Dim cmd As New MySqlCommand
        Dim supplier_id As Integer
        Dim quote_id As Integer
        Dim product_id As Integer
        Dim date_production As Date
        Dim quantity As Integer
        Dim unit_cost As Decimal
        Dim special_price As Decimal
        Dim exchange_type As Decimal
        Dim cbm As Decimal
        Dim m3 As Decimal
        Dim arancel As Decimal
        Dim dta As Decimal
        Dim seafreight As Decimal
        Dim landfreight As Decimal
        Dim aduana As Decimal
        Dim nom As Decimal
        Dim aditional_cost As Decimal
        Dim production_days As Decimal

        'Creacion de OC por proovedor
        For f = 0 To DataGridView1.Rows.Count - 1
            ' Convert.ToBoolean turns a never-touched checkbox (Nothing) into False. One header
            ' call is made per ticked row, not per distinct supplier, and every header call
            ' finishes before any detail call.
            If Convert.ToBoolean(DataGridView1.Item("chk", f).Value) = True Then 'If checkbox is checked
                supplier_id = DataGridView1.Rows(f).Cells("supplier_id").Value
                _InsertPurchaseOrderHeader(MDIParent1.UserID_lbl.Text, supplier_id)
            End If
        Next

        'Creacion de OCItem asignada a la OC
        For f = 0 To DataGridView1.Rows.Count - 1
            If Convert.ToBoolean(DataGridView1.Item("chk", f).Value) = True Then 'If checkbox is checked
                'quotes
                quote_id = DataGridView1.Rows(f).Cells("quote_id").Value
                ' Every column read here must be non-null on a ticked row. The implicit
                ' conversions to Integer, Decimal and Date raise an error on DBNull, which stops
                ' the loop after the headers have already been written.
                date_production = Convert.ToDateTime(DataGridView1.Rows(f).Cells("date_production").Value)
                product_id = DataGridView1.Rows(f).Cells("product_id").Value
                supplier_id = DataGridView1.Rows(f).Cells("supplier_id").Value
                quantity = DataGridView1.Rows(f).Cells("quantity").Value
                unit_cost = DataGridView1.Rows(f).Cells("unit_cost").Value
                special_price = DataGridView1.Rows(f).Cells("special_price").Value
                exchange_type = DataGridView1.Rows(f).Cells("exchange_type").Value
                cbm = DataGridView1.Rows(f).Cells("cbm").Value
                m3 = DataGridView1.Rows(f).Cells("m3").Value
                arancel = DataGridView1.Rows(f).Cells("arancel").Value
                dta = DataGridView1.Rows(f).Cells("dta").Value
                seafreight = DataGridView1.Rows(f).Cells("seafreight").Value
                landfreight = DataGridView1.Rows(f).Cells("landfreight").Value
                aduana = DataGridView1.Rows(f).Cells("aduana").Value
                nom = DataGridView1.Rows(f).Cells("nom").Value
                aditional_cost = DataGridView1.Rows(f).Cells("aditional_cost").Value
                production_days = DataGridView1.Rows(f).Cells("production_days").Value

                _InsertPurchaseOrderDetail(quote_id, date_production, product_id, supplier_id, quantity, unit_cost, special_price, exchange_type, cbm, m3, arancel, dta, seafreight, landfreight, aduana, nom, aditional_cost, production_days)
            End If
        Next

        'Reemplazando estatus de Pre-orden a 'Pendiente'
        cmd.CommandText = "UPDATE purchase_order_header SET purchase_order_status_id = '1' WHERE purchase_order_status_id = '10';"
        ' The UPDATE filters only on status 10, so it moves every header in that status, including
        ' ones this call did not create.
        _InsertUpdateData(cmd)
        MsgBox("Ordenes Creadas Satisfactoriamente", MsgBoxStyle.Information, "Aviso")

    End Sub
    Private Sub _availability()
        'COLORES SEGUN ESTADO
        For f = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(f).Cells("status_name").Value = "Produccion" Then
                DataGridView1.Rows(f).DefaultCellStyle.BackColor = Color.FromArgb(191, 191, 191)
            End If
        Next
    End Sub
    Private Sub _Clonar()
        Dim cmd As New MySqlCommand

        ' Ticked rows are counted first so that an empty selection gets a message instead of
        ' passing silently.
        Dim isOneChecked = (From row As DataGridViewRow In DataGridView1.Rows() Where row.Cells("chk").Value = True).ToList().Count

        'checkbox validation
        If isOneChecked <= 0 Then
            MsgBox("No existen cotizaciones seleccionadas", MsgBoxStyle.Information, "Aviso")
        Else
            For f = 0 To DataGridView1.Rows.Count - 1
                If Convert.ToBoolean(DataGridView1.Item("chk", f).Value) = True Then 'If checkbox is checked

                    ' INSERT ... SELECT copies every quotation_items row with this quote_id. The
                    ' copies keep the costs and production data but get NOW(), the current user
                    ' and status 1. Each ticked grid row triggers its own copy, so two ticked rows
                    ' with the same quote_id copy that quote twice.
                    cmd.CommandText = "INSERT INTO quotation_items 
                            (product_id,
                             supplier_id,
                             quantity,
                             unit_cost,
                             special_price,
                             fob_cost,
                             exchange_type,
                             total_cbm,
                             cbm,
                             m3,
                             total_capacity,
                             arancel,
                             dta,
                             seafreight,
                             landfreight,
                             aduana,
                             nom,
                             aditional_cost,
                             date_created,
                             user_id,
                             date_production,
                             current_status_id,
                             production_days)
                            SELECT
                             product_id,
                             supplier_id,
                             quantity,
                             unit_cost,
                             special_price,
                             fob_cost,
                             exchange_type,
                             total_cbm,
                             cbm,
                             m3,
                             total_capacity,
                             arancel,
                             dta,
                             seafreight,
                             landfreight,
                             aduana,
                             nom,
                             aditional_cost,
                             NOW(),
                             @user_id,
                             date_production,
                             '1',
                             production_days
                            FROM
                            quotation_items
                            WHERE quote_id = @quote_id;"
                    ' The command is reused across rows, so its parameters are cleared before each
                    ' row; otherwise AddWithValue would add a second @quote_id.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
                    cmd.Parameters.AddWithValue("@quote_id", DataGridView1.Rows(f).Cells("quote_id").Value)
                    _InsertUpdateData(cmd)
                End If
            Next
            MsgBox("Cotizaciones creadas", MsgBoxStyle.Information, "Aviso")
            ' Refreshes after cloning. When called from Button2, that button then shows its own
            ' message and searches once more.
            _SearchBitacora()
        End If
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Runs the search with the filters as they currently stand.
        _SearchBitacora()
    End Sub

    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        ' Sets the unbound chk cell of each row, so the bulk actions and the export then treat
        ' every row as ticked.
        For f = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(f).Cells("chk").Value = True
        Next
    End Sub

    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        ' Clears every chk cell, so no row is acted on or exported until ticked again.
        For f = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(f).Cells("chk").Value = False
        Next
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Index 1 is quote_number after the checkbox insert. The id comes from the hidden quote_id
        ' column of CurrentRow, which a double-click makes the clicked row. SourceLBL is set to 1
        ' here and to 0 by Button1, and this dialog is modal.
        If (e.ColumnIndex = 1) AndAlso Not IsDBNull(Me.DataGridView1.CurrentRow.Cells("quote_id").Value) Then
            QuoteForm.quoteid = Me.DataGridView1.CurrentRow.Cells("quote_id").Value
            QuoteForm.SourceLBL.Text = 1
            QuoteForm.ShowDialog()
        End If

        If (e.ColumnIndex = 3) Then
            ' A quote without an order line has a null order id, so nothing opens.
            If IsDBNull(Me.DataGridView1.CurrentRow.Cells("purchase_order_id").Value) Then
                Exit Sub
            Else
                PurchaseOrderFormOLD.POIDTxt.Text = Me.DataGridView1.CurrentRow.Cells("purchase_order_id").Value
                PurchaseOrderFormOLD.ShowDialog()
            End If
        End If
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim cmd As New MySqlCommand
        Dim question As Integer
        ' Answering No returns before any write.
        question = MessageBox.Show("¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?", "Aviso", MessageBoxButtons.YesNo)

        If question = DialogResult.No Then
            Exit Sub
        End If

        Dim quote_id As Integer
        Dim product_id As Integer
        Dim orden_id As Integer
        Dim container_id As Integer

        ' The selected action's text picks the branch. The six status cases differ only in the
        ' code they write: Pendiente 1, Aprobada 2, Produccion 3, Transito 4, Aduana 5 and
        ' Recibido 6.
        Select Case CStr(Me.ActionMerchantCB.SelectedValue)
            Case "Pendiente"
                'marcar todas pendientes
                For f = 0 To DataGridView1.Rows.Count - 1
                    ' CBool of an untouched checkbox (Nothing) is False, so only ticked rows are
                    ' written. For each one, the item matching both product_id and quote_id gets
                    ' the new status, and then a quotation_tracking row records it.
                    If CBool(DataGridView1.Rows(f).Cells("chk").Value) Then
                        quote_id = DataGridView1.Rows(f).Cells("quote_id").Value
                        product_id = DataGridView1.Rows(f).Cells("product_id").Value
                        If IsDBNull(DataGridView1.Rows(f).Cells("purchase_order_id").Value) Then
                            orden_id = 0
                        Else
                            orden_id = DataGridView1.Rows(f).Cells("purchase_order_id").Value
                        End If

                        If IsDBNull(DataGridView1.Rows(f).Cells("container_id").Value) Then
                            container_id = 0
                        Else
                            container_id = DataGridView1.Rows(f).Cells("container_id").Value
                        End If

                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@product_id", product_id)
                        cmd.Parameters.AddWithValue("@quote_id", quote_id)
                        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
                        cmd.CommandText = "UPDATE quotation_items SET current_status_id = '1' WHERE product_id = @product_id AND quote_id = @quote_id"
                        _InsertUpdateData(cmd)

                        ' Runs with the parameters already bound for the UPDATE, since they are
                        ' not cleared between the two statements.
                        cmd.CommandText = "INSERT INTO quotation_tracking(quote_id, user_id, status_id, date_created)
                                        VALUES
                                        (@quote_id, @user_id, '1', NOW())"
                        _InsertUpdateData(cmd)
                    End If
                Next
            Case "Aprobada"
                'marcar todas aprobadas
                For f = 0 To DataGridView1.Rows.Count - 1
                    ' Same steps as Pendiente, writing status 2 to the item and to tracking.
                    If CBool(DataGridView1.Rows(f).Cells("chk").Value) Then
                        quote_id = DataGridView1.Rows(f).Cells("quote_id").Value
                        product_id = DataGridView1.Rows(f).Cells("product_id").Value
                        If IsDBNull(DataGridView1.Rows(f).Cells("purchase_order_id").Value) Then
                            orden_id = 0
                        Else
                            orden_id = DataGridView1.Rows(f).Cells("purchase_order_id").Value
                        End If

                        If IsDBNull(DataGridView1.Rows(f).Cells("container_id").Value) Then
                            container_id = 0
                        Else
                            container_id = DataGridView1.Rows(f).Cells("container_id").Value
                        End If

                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@product_id", product_id)
                        cmd.Parameters.AddWithValue("@quote_id", quote_id)
                        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
                        cmd.CommandText = "UPDATE quotation_items SET current_status_id = '2' WHERE product_id = @product_id AND quote_id = @quote_id"
                        _InsertUpdateData(cmd)

                        cmd.CommandText = "INSERT INTO quotation_tracking(quote_id, user_id, status_id, date_created)
                                        VALUES
                                        (@quote_id, @user_id, '2', NOW())"
                        _InsertUpdateData(cmd)
                    End If
                Next
            Case "Produccion"
                'marcar todas produccion
                For f = 0 To DataGridView1.Rows.Count - 1
                    ' Same steps as Pendiente, writing status 3.
                    If CBool(DataGridView1.Rows(f).Cells("chk").Value) Then
                        quote_id = DataGridView1.Rows(f).Cells("quote_id").Value
                        product_id = DataGridView1.Rows(f).Cells("product_id").Value
                        If IsDBNull(DataGridView1.Rows(f).Cells("purchase_order_id").Value) Then
                            orden_id = 0
                        Else
                            orden_id = DataGridView1.Rows(f).Cells("purchase_order_id").Value
                        End If

                        If IsDBNull(DataGridView1.Rows(f).Cells("container_id").Value) Then
                            container_id = 0
                        Else
                            container_id = DataGridView1.Rows(f).Cells("container_id").Value
                        End If

                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@product_id", product_id)
                        cmd.Parameters.AddWithValue("@quote_id", quote_id)
                        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
                        cmd.CommandText = "UPDATE quotation_items SET current_status_id = '3' WHERE product_id = @product_id AND quote_id = @quote_id"
                        _InsertUpdateData(cmd)

                        cmd.CommandText = "INSERT INTO quotation_tracking(quote_id, user_id, status_id, date_created)
                                        VALUES
                                        (@quote_id, @user_id, '3', NOW())"
                        _InsertUpdateData(cmd)
                    End If
                Next
            Case "Transito"
                'marcar todas transito
                For f = 0 To DataGridView1.Rows.Count - 1
                    ' Same steps as Pendiente, writing status 4.
                    If CBool(DataGridView1.Rows(f).Cells("chk").Value) Then
                        quote_id = DataGridView1.Rows(f).Cells("quote_id").Value
                        product_id = DataGridView1.Rows(f).Cells("product_id").Value
                        If IsDBNull(DataGridView1.Rows(f).Cells("purchase_order_id").Value) Then
                            orden_id = 0
                        Else
                            orden_id = DataGridView1.Rows(f).Cells("purchase_order_id").Value
                        End If

                        If IsDBNull(DataGridView1.Rows(f).Cells("container_id").Value) Then
                            container_id = 0
                        Else
                            container_id = DataGridView1.Rows(f).Cells("container_id").Value
                        End If

                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@product_id", product_id)
                        cmd.Parameters.AddWithValue("@quote_id", quote_id)
                        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
                        cmd.CommandText = "UPDATE quotation_items SET current_status_id = '4' WHERE product_id = @product_id AND quote_id = @quote_id"
                        _InsertUpdateData(cmd)

                        cmd.CommandText = "INSERT INTO quotation_tracking(quote_id, user_id, status_id, date_created)
                                        VALUES
                                        (@quote_id, @user_id, '4', NOW())"
                        _InsertUpdateData(cmd)
                    End If
                Next
            Case "Aduana"
                'marcar todas aduana
                For f = 0 To DataGridView1.Rows.Count - 1
                    ' Same steps as Pendiente, writing status 5.
                    If CBool(DataGridView1.Rows(f).Cells("chk").Value) Then
                        quote_id = DataGridView1.Rows(f).Cells("quote_id").Value
                        product_id = DataGridView1.Rows(f).Cells("product_id").Value
                        If IsDBNull(DataGridView1.Rows(f).Cells("purchase_order_id").Value) Then
                            orden_id = 0
                        Else
                            orden_id = DataGridView1.Rows(f).Cells("purchase_order_id").Value
                        End If

                        If IsDBNull(DataGridView1.Rows(f).Cells("container_id").Value) Then
                            container_id = 0
                        Else
                            container_id = DataGridView1.Rows(f).Cells("container_id").Value
                        End If

                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@product_id", product_id)
                        cmd.Parameters.AddWithValue("@quote_id", quote_id)
                        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
                        cmd.CommandText = "UPDATE quotation_items SET current_status_id = '5' WHERE product_id = @product_id AND quote_id = @quote_id"
                        _InsertUpdateData(cmd)

                        cmd.CommandText = "INSERT INTO quotation_tracking(quote_id, user_id, status_id, date_created)
                                        VALUES
                                        (@quote_id, @user_id, '5', NOW())"
                        _InsertUpdateData(cmd)
                    End If
                Next
            Case "Recibido"
                'marcar todas almacen
                For f = 0 To DataGridView1.Rows.Count - 1
                    ' Same steps as Pendiente, writing status 6.
                    If CBool(DataGridView1.Rows(f).Cells("chk").Value) Then
                        quote_id = DataGridView1.Rows(f).Cells("quote_id").Value
                        product_id = DataGridView1.Rows(f).Cells("product_id").Value
                        If IsDBNull(DataGridView1.Rows(f).Cells("purchase_order_id").Value) Then
                            orden_id = 0
                        Else
                            orden_id = DataGridView1.Rows(f).Cells("purchase_order_id").Value
                        End If

                        If IsDBNull(DataGridView1.Rows(f).Cells("container_id").Value) Then
                            container_id = 0
                        Else
                            container_id = DataGridView1.Rows(f).Cells("container_id").Value
                        End If

                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@product_id", product_id)
                        cmd.Parameters.AddWithValue("@quote_id", quote_id)
                        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
                        cmd.CommandText = "UPDATE quotation_items SET current_status_id = '6' WHERE product_id = @product_id AND quote_id = @quote_id"
                        _InsertUpdateData(cmd)

                        cmd.CommandText = "INSERT INTO quotation_tracking(quote_id, user_id, status_id, date_created)
                                        VALUES
                                        (@quote_id, @user_id, '6', NOW())"
                        _InsertUpdateData(cmd)
                    End If
                Next
            Case "->AsignarContenedor"
                ' Cleared before the dialog so that a container from an earlier assignment is not
                ' reused; a value still 0 after the dialog means none was picked.
                selected_container_id = 0
                ' Asignar a contenedor
                QuoteAssignContainer.ShowDialog()

                ' Walks the ticked rows in grid order. A row without a purchase order gets a
                ' message and is skipped, and the loop continues with the next row.
                For f = 0 To DataGridView1.Rows.Count - 1
                    If CBool(DataGridView1.Rows(f).Cells("chk").Value) Then
                        quote_id = DataGridView1.Rows(f).Cells("quote_id").Value
                        product_id = DataGridView1.Rows(f).Cells("product_id").Value
                        If IsDBNull(DataGridView1.Rows(f).Cells("purchase_order_id").Value) Then
                            orden_id = 0
                        Else
                            orden_id = DataGridView1.Rows(f).Cells("purchase_order_id").Value
                        End If

                        If IsDBNull(DataGridView1.Rows(f).Cells("container_id").Value) Then
                            container_id = 0
                        Else
                            container_id = DataGridView1.Rows(f).Cells("container_id").Value
                        End If

                        If orden_id = 0 Then
                            MsgBox("No se puede agregar esta cotizacion porque no tiene orden de compra creada")
                        Else
                            ' A row with no container gets a new container_oc_product link, with
                            ' m3_used fixed at 68. If no container was picked, the sub exits at
                            ' this row: links written for earlier rows stay, and neither the
                            ' success message nor the refresh runs.
                            If container_id = 0 Then
                                If selected_container_id <> 0 Then
                                    cmd.CommandText = "INSERT INTO container_oc_product(
                                                    container_id,
                                                    purchase_order_id,
                                                    product_id,
                                                    m3_used
                                                    ) VALUES (
                                                    '" & selected_container_id & "',
                                                    '" & orden_id & "',
                                                    '" & product_id & "',
                                                    '68');"
                                    _InsertUpdateData(cmd)
                                Else
                                    MsgBox("No se selecciono contenedor.", MsgBoxStyle.Information, "Aviso")
                                    Exit Sub
                                End If
                            Else
                                'asignado correctamente
                                cmd.CommandText = "UPDATE container_oc_product SET container_id = " & selected_container_id & " WHERE purchase_order_id = " & orden_id & " AND product_id = " & product_id
                                ' A row already in a container has its existing link for this
                                ' order and product moved to selected_container_id, whatever that
                                ' value is.
                                _InsertUpdateData(cmd)
                            End If
                        End If
                    End If
                Next
            Case "CrearOC"
                ' CrearOC and Clonar each handle the whole ticked set. Clonar shows its own
                ' messages and refreshes before the shared message below.
                _CreateOC()
            Case "Clonar"
                _Clonar()
            ' ActualizarEstatusZoho and any unmatched action write nothing, yet still reach the
            ' success message and the refresh.
            Case "ActualizarEstatusZoho"

            Case Else

        End Select

        ' Shown on every path that does not exit early. It is followed by a fresh search that
        ' clears all ticks.
        MsgBox("Proceso exitoso", MsgBoxStyle.Information, "Aviso")
        _SearchBitacora()

    End Sub

    Private Sub _StatusChange()
        'checkbox validation
        Dim atleastoneisChecked = CStr(Me.ActionMerchantCB.SelectedItem)

        ' newstatus_id stays 0 unless the action is Pendiente (1) or Aprobada (2).
        Dim newstatus_id = 0
        If atleastoneisChecked <> Nothing Then
            'revision
            Dim isOneChecked = (From row As DataGridViewRow In DataGridView1.Rows() Where row.Cells("chk").Value = True).ToList().Count

            ' With zero ticked rows, a message is shown and nothing is written.
            If isOneChecked = 0 Then
                MsgBox("No hay cotizaciones seleccionadas", MsgBoxStyle.Information, "Aviso")
                Exit Sub
            Else
                For f = 0 To DataGridView1.Rows.Count - 1
                    If Convert.ToBoolean(DataGridView1.Item("chk", f).Value) = True Then 'If checkbox is checked

                        If atleastoneisChecked = "Pendiente" Then
                            newstatus_id = 1
                        ElseIf atleastoneisChecked = "Aprobada" Then
                            newstatus_id = 2
                        ElseIf atleastoneisChecked = "CrearOC" Then
                            ' CrearOC and Clonar act on the whole selection, so they run at the
                            ' first ticked row, and Exit Sub keeps them from repeating for later
                            ' rows.
                            _CreateOC()
                            _SearchBitacora()
                            Exit Sub
                        ElseIf atleastoneisChecked = "Clonar" Then
                            _Clonar()
                            Exit Sub
                        End If

                        ' A fresh command per row keeps its four parameters from colliding with an
                        ' earlier row's. The UPDATE and the tracking INSERT share those
                        ' parameters.
                        Dim cmd As New MySqlCommand
                        cmd.Parameters.AddWithValue("@status_id", newstatus_id)
                        cmd.Parameters.AddWithValue("@product_id", DataGridView1.Rows(f).Cells("product_id").Value)
                        cmd.Parameters.AddWithValue("@quote_id", DataGridView1.Rows(f).Cells("quote_id").Value)
                        cmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
                        cmd.CommandText = "UPDATE quotation_items SET current_status_id = @status_id WHERE product_id = @product_id AND quote_id = @quote_id"
                        _InsertUpdateData(cmd)

                        cmd.CommandText = "INSERT INTO quotation_tracking(quote_id, user_id, status_id, date_created)
                                        VALUES
                                        (@quote_id, @user_id, @status_id, NOW())"
                        _InsertUpdateData(cmd)

                    End If
                Next
            End If
        Else
            MsgBox("Selecciona una accion", MsgBoxStyle.Information, "Aviso")
            Exit Sub
        End If
        MsgBox("Proceso exitoso", MsgBoxStyle.Information, "Aviso")

        _SearchBitacora()
    End Sub

    Private Sub SearchTxt_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchTxt.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same search as Button3.
            _SearchBitacora()
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim today As DateTime = DateTime.Now
        ' A rooted path with no drive, so on Windows it resolves against the root of the current
        ' drive.
        Dim folderPath As String = "\MerchantExportRALVENOR"
        Dim value As String

        If Not System.IO.Directory.Exists(folderPath) Then ''verificar si existe ese directorio
            System.IO.Directory.CreateDirectory(folderPath)
        End If

        ' The name holds the padded date and time to the second, and CreateText overwrites an
        ' existing file.
        Dim objWriter As System.IO.StreamWriter = System.IO.File.CreateText(folderPath & "\ralvenor_quote_list" & today.ToString("yyyyMMddHHmmss") & ".txt") ''crear el archivo
        ' Semicolons separate the fields, so they are stripped from names and values below to keep
        ' the same field count on every line.
        Dim delimitadorBDD As String = ";"
        Dim colmaxIndex As Integer
        Dim filmaxIndex As Integer
        Dim row As String = ""
        Dim header As Boolean = True

        colmaxIndex = DataGridView1.Columns.Count - 1
        ' header is always True here, so the first line lists every grid column name in column
        ' order, including chk and the hidden columns.
        If header = True Then
            For col As Integer = 0 To colmaxIndex
                row += Replace(DataGridView1.Columns(col).Name(), delimitadorBDD, "") & IIf(col < colmaxIndex, delimitadorBDD, "")
            Next
            objWriter.WriteLine(row)
        End If


        filmaxIndex = DataGridView1.Rows.Count - 1

        For fil As Integer = 0 To filmaxIndex
            ' Cell 0 is the chk column, so only ticked rows are exported. With none ticked, the
            ' file holds only the header line.
            If CBool(DataGridView1.Rows(fil).Cells(0).Value) Then 'verificar que el checbox en si
                row = ""
                For col As Integer = 0 To colmaxIndex
                    ' Null or Nothing cells are written as NA. Other values lose CR, LF and
                    ' semicolons, so "Box;2" followed by a line break is written as "Box2".
                    If IsDBNull(DataGridView1.Rows(fil).Cells(col).Value) = True Or IsNothing(DataGridView1.Rows(fil).Cells(col).Value) = True Then
                        row += Replace("NA", delimitadorBDD, "") & IIf(col < colmaxIndex, delimitadorBDD, "") ''si es nulo, poner NA
                    Else
                        value = DataGridView1.Rows(fil).Cells(col).Value.ToString()
                        value = value.Replace(vbCr, "") ''quitar caracteres no necesarios
                        value = value.Replace(vbLf, "")
                        row += Replace(value, delimitadorBDD, "") & IIf(col < colmaxIndex, delimitadorBDD, "")
                    End If
                Next
                objWriter.WriteLine(row)
            End If
        Next
        ' Closing flushes and releases the file before the message and the folder opening.
        objWriter.Close()

        MsgBox("Se exporto correctamente")
        ' On Unix-like systems, the path's backslashes become slashes and xdg-open opens the
        ' folder; elsewhere the path goes straight to Process.Start.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & folderPath.Replace("\", "/") & """") Else System.Diagnostics.Process.Start(folderPath)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Sets SourceLBL to 0 and opens the form without blocking, unlike the double-click path,
        ' which sets 1, passes a quote id and opens it modally.
        QuoteForm.SourceLBL.Text = 0
        QuoteForm.Show()
    End Sub
End Class
