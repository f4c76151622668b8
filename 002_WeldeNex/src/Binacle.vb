' Looks up purchase-order detail rows that belong to containers, filtered by free text, by a
' payment-date window and by one or more suppliers, and totals what is still owed in USD. Loading
' the form fills the supplier list and both date pickers and fills the total box once before any
' search. The search button rebuilds the grid from the filters, and a search that gets past the
' date check ends by recomputing the pending total from the grid's cells. Entering an exchange
' rate converts that total to pesos, so the conversion reads whatever the last load or search left
' in the total box. Every query goes through _GetDataSet, and only the first table of its result
' is used.
Imports System
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports System.Data.OleDb
''' <summary>
''' Form whose state lives in its controls: the search box, date pickers and supplier list are the
''' inputs, DataGridView1 holds the results, and AccumulatedTtx and amountMxnTxt carry the USD total
''' and its peso conversion between handlers.
''' </summary>
Public Class Binacle

    ''' <summary>
    ''' Rebuilds the grid from ralvenor_v_purchase_order_detail with the text, payment-date and supplier
    ''' filters. The old columns and data source are dropped first, so an empty result or a rejected
    ''' date range leaves the grid blank.
    ''' </summary>
    Sub _SearchRelationContainer()
        ' Only the command text and parameters are set here; the command is then handed to
        ' _GetDataSet to run.
        Dim cmd As New MySqlCommand
        Dim ds As New DataSet
        Dim reccount As Integer
        Dim searchstring As String = Me.SearchTxt.Text
        Dim Contenedor As String
        ' The pickers' displayed text is parsed back to a date and reformatted as yyyy-MM-dd, so
        ' both bounds become day strings with no time part, which the date clauses below embed
        ' directly.
        Dim dia As DateTime = Convert.ToDateTime(Me.DateTimePicker1.Text)
        Dim FechaD = String.Format("{0:yyyy-MM-dd}", dia)
        Dim dia2 As DateTime = Convert.ToDateTime(Me.DateTimePicker2.Text)
        Dim fechaH = String.Format("{0:yyyy-MM-dd}", dia2)
        ' Every column is recreated on each search that finds rows, so the old ones must go for
        ' the fixed indexes set below to line up.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        ' Within this method only the rejected-date path writes this label again.
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        Contenedor = ""
        ' Each selected item wraps a row of the supplier table bound in Binacle_Load, whose first
        ' column is supplier_id, so ItemArray(0) is the id. Selecting suppliers 5 and 12 builds
        ' "5,12," and the trim below turns it into "5,12".
        For Each drv In SupplierIdLB.SelectedItems
            Contenedor += drv.Row.ItemArray(0) & ","
        Next
        ' Drops the trailing comma. With nothing selected the string stays empty and the supplier
        ' clause is skipped.
        If Contenedor.Length > 0 Then
            Contenedor = Contenedor.Substring(0, Contenedor.Length - 1)
        End If
        If chb_FilterByDate.Checked = True Then
            ' yyyy-MM-dd strings compare in the same order as the dates they hold, so a string
            ' comparison detects an end day before the start day. On rejection the method returns
            ' before _Calculation, so the total box keeps the previous search's value.
            If FechaD > fechaH Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Return
            End If
        Else
            ' With the date filter off, "0" marks both bounds as unused, and the date clause below
            ' is added only when neither bound is "0".
            FechaD = "0"
            fechaH = "0"
        End If
        cmd.CommandText =
            "SELECT * FROM ralvenor_v_purchase_order_detail WHERE container_id IS NOT NULL "

        ' The text is bound as @searchstring, not pasted into the SQL. Four columns match it
        ' anywhere in the value through CONCAT with %, while purchase_order_id gets the bare
        ' pattern and so must match the whole id: "12" finds order 12 but not 112.
        If (searchstring.Length <> 0) Then
            cmd.CommandText += "AND (
                              container_name LIKE CONCAT('%', @searchstring, '%') OR
                              purchase_order_id LIKE (@searchstring) OR
                              product_id LIKE CONCAT('%', @searchstring, '%') OR
                              seller_sku LIKE CONCAT('%', @searchstring, '%') OR
                              product_name LIKE CONCAT('%', @searchstring, '%')
                              ) "
            cmd.Parameters.AddWithValue("@searchstring", searchstring)
        End If
        ' A row passes when any of its four dates (production, advance, rest, tax) falls in the
        ' window. All four tests sit inside one pair of parentheses, so their ORs don't mix with
        ' the surrounding ANDs. In the range form AND binds tighter than OR, so each column's two
        ' bounds stay paired without extra parentheses.
        If (FechaD <> "0" And fechaH <> "0") Then
            ' When start and end are the same day, a substring match is used instead: a date
            ' column whose text contains that yyyy-MM-dd day matches, whatever its time part.
            If (FechaD = fechaH) Then
                cmd.CommandText += " AND (date_production LIKE '%" & FechaD & "%' OR 
                                                               date_advance LIKE '%" & FechaD & "%' OR
                                                               date_rest LIKE '%" & FechaD & "%' OR
                                                               date_tax LIKE '%" & FechaD & "%')"
            Else
                ' Each range runs up to, but not including, midnight after the end day, so the
                ' whole end day is included.
                cmd.CommandText += " AND (date_production >= '" & FechaD & "' AND date_production < DATE_ADD('" & fechaH & "', INTERVAL 1 DAY) OR
                                                               date_advance >= '" & FechaD & "' AND date_advance < DATE_ADD('" & fechaH & "', INTERVAL 1 DAY) OR
                                                               date_rest >= '" & FechaD & "' AND date_rest < DATE_ADD('" & fechaH & "', INTERVAL 1 DAY) OR
                                                               date_tax >= '" & FechaD & "' AND date_tax < DATE_ADD('" & fechaH & "', INTERVAL 1 DAY))"
            End If
        End If
        ' A lone "0" is the placeholder row's id from Binacle_Load, so choosing only '--Elija una
        ' opcion--' adds no supplier filter. If the placeholder is chosen along with real
        ' suppliers, e.g. "0,5", the list is used as built, with the 0 included.
        If Len(Contenedor) > 0 And Contenedor <> "0" Then
            cmd.CommandText += " AND (supplier_id in (" & Contenedor & "))"
        End If
        ' Sorting by container_id keeps the lines of one container next to each other in the grid.
        cmd.CommandText += " ORDER BY container_id "
        ' Only the first table of the result is read. On an empty result the grid gets a count of
        ' 0 and a message but no columns.
        ds = _GetDataSet(cmd, "ds_OCdetail")
        reccount = ds.Tables(0).Rows.Count
        If reccount = 0 Then
            GroupBox2.Text = "Resultado: " & reccount & " registros"
            MsgBox("No existen registros", MsgBoxStyle.Critical, "Aviso")
        Else
            GroupBox2.Text = "Resultado: " & reccount & " registros"
            ' With AutoGenerateColumns off, only the columns defined below appear, each bound to
            ' the field named in its DataPropertyName; other fields of the view's result are not
            ' shown.
            DataGridView1.AutoGenerateColumns = False
            ' ColumnCount creates 38 text columns at indexes 0 to 37. Inserting the checkbox at
            ' index 0 shifts them to 1 to 38, the range the setup below addresses, for 39 columns
            ' in all.
            DataGridView1.ColumnCount = 38
            ' The checkbox column has no DataPropertyName, so it is unbound and stays editable,
            ' while every data column below is set read-only.
            Dim chk As New DataGridViewCheckBoxColumn()
            chk.HeaderText = ""
            chk.Width = 25
            chk.Name = "chk"
            DataGridView1.Columns.Insert(0, chk)
            ' Each column's Name equals its field name, which lets _Calculation read cells by name
            ' instead of by index.
            DataGridView1.Columns(1).Name = "container_name"
            DataGridView1.Columns(1).HeaderText = "NombreContenedor"
            DataGridView1.Columns(1).DataPropertyName = "container_name"
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(2).Name = "purchase_order_id"
            DataGridView1.Columns(2).HeaderText = "#PO_ID"
            DataGridView1.Columns(2).DataPropertyName = "purchase_order_id"
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(3).Name = "supplier_name"
            DataGridView1.Columns(3).HeaderText = "Proveedor"
            DataGridView1.Columns(3).DataPropertyName = "supplier_name"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(4).Name = "product_id"
            DataGridView1.Columns(4).HeaderText = "SKU"
            DataGridView1.Columns(4).DataPropertyName = "product_id"
            DataGridView1.Columns(4).ReadOnly = True
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(5).Name = "seller_sku"
            DataGridView1.Columns(5).HeaderText = "SellerSKU"
            DataGridView1.Columns(5).DataPropertyName = "seller_sku"
            DataGridView1.Columns(5).ReadOnly = True
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(6).Name = "product_name"
            DataGridView1.Columns(6).HeaderText = "NombreProducto"
            DataGridView1.Columns(6).DataPropertyName = "product_name"
            DataGridView1.Columns(6).ReadOnly = True
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(7).Name = "quantity"
            DataGridView1.Columns(7).HeaderText = "Cantidad"
            DataGridView1.Columns(7).DataPropertyName = "quantity"
            DataGridView1.Columns(7).ReadOnly = True
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(8).Name = "unit_cost_tax_exc"
            DataGridView1.Columns(8).HeaderText = "CostoU(USD)"
            DataGridView1.Columns(8).DataPropertyName = "unit_cost_tax_exc"
            DataGridView1.Columns(8).ReadOnly = True
            DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' Format 0,0.00 groups thousands and keeps two decimals; its two integer zeros force
            ' at least two digits, so 1234.5 shows as 1,234.50 and 5 as 05.00.
            DataGridView1.Columns(8).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(9).Name = "exchange_type"
            DataGridView1.Columns(9).HeaderText = "TipoCambio"
            DataGridView1.Columns(9).DataPropertyName = "exchange_type"
            DataGridView1.Columns(9).ReadOnly = True
            DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(9).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(10).Name = "total_usd"
            DataGridView1.Columns(10).HeaderText = "CostoT(USD)"
            DataGridView1.Columns(10).DataPropertyName = "total_usd"
            DataGridView1.Columns(10).ReadOnly = True
            DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(10).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(11).Name = "total_mxn"
            DataGridView1.Columns(11).HeaderText = "CostoT(MXN)"
            DataGridView1.Columns(11).DataPropertyName = "total_mxn"
            DataGridView1.Columns(11).ReadOnly = True
            DataGridView1.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(11).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(12).Name = "total_usd_advance"
            DataGridView1.Columns(12).HeaderText = "Anticipo(USD)"
            DataGridView1.Columns(12).DataPropertyName = "total_usd_advance"
            DataGridView1.Columns(12).ReadOnly = True
            DataGridView1.Columns(12).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(12).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(13).Name = "exchange_type_advance"
            DataGridView1.Columns(13).HeaderText = "TipoCambio"
            DataGridView1.Columns(13).DataPropertyName = "exchange_type_advance"
            DataGridView1.Columns(13).ReadOnly = True
            DataGridView1.Columns(13).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(13).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(14).Name = "total_mxn_advance"
            DataGridView1.Columns(14).HeaderText = "Anticipo(MXN)"
            DataGridView1.Columns(14).DataPropertyName = "total_mxn_advance"
            DataGridView1.Columns(14).ReadOnly = True
            DataGridView1.Columns(14).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(14).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(15).Name = "date_advance"
            DataGridView1.Columns(15).HeaderText = "FechaAnticipo"
            DataGridView1.Columns(15).DataPropertyName = "date_advance"
            DataGridView1.Columns(15).ReadOnly = True
            DataGridView1.Columns(15).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' Format d shows the current culture's short date and drops the time part.
            DataGridView1.Columns(15).DefaultCellStyle.Format = "d"
            DataGridView1.Columns(16).Name = "status_payment_advance"
            DataGridView1.Columns(16).HeaderText = "Status"
            DataGridView1.Columns(16).DataPropertyName = "status_payment_advance"
            DataGridView1.Columns(16).ReadOnly = True
            DataGridView1.Columns(16).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(16).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(17).Name = "total_usd_rest"
            DataGridView1.Columns(17).HeaderText = "PagoFinal(USD)"
            DataGridView1.Columns(17).DataPropertyName = "total_usd_rest"
            DataGridView1.Columns(17).ReadOnly = True
            DataGridView1.Columns(17).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(17).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(18).Name = "exchange_type_rest"
            DataGridView1.Columns(18).HeaderText = "TipoCambio"
            DataGridView1.Columns(18).DataPropertyName = "exchange_type_rest"
            DataGridView1.Columns(18).ReadOnly = True
            DataGridView1.Columns(18).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(18).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(19).Name = "total_mxn_rest"
            DataGridView1.Columns(19).HeaderText = "PagoFinal(MXN)"
            DataGridView1.Columns(19).DataPropertyName = "total_mxn_rest"
            DataGridView1.Columns(19).ReadOnly = True
            DataGridView1.Columns(19).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(19).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(20).Name = "date_rest"
            DataGridView1.Columns(20).HeaderText = "FechaPagoFinal"
            DataGridView1.Columns(20).DataPropertyName = "date_rest"
            DataGridView1.Columns(20).ReadOnly = True
            DataGridView1.Columns(20).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(20).DefaultCellStyle.Format = "d"
            DataGridView1.Columns(21).Name = "status_payment_rest"
            DataGridView1.Columns(21).HeaderText = "Status"
            DataGridView1.Columns(21).DataPropertyName = "status_payment_rest"
            DataGridView1.Columns(21).ReadOnly = True
            DataGridView1.Columns(21).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(21).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(22).Name = "total_usd_tax"
            DataGridView1.Columns(22).HeaderText = "Impuestos(USD)"
            DataGridView1.Columns(22).DataPropertyName = "total_usd_tax"
            DataGridView1.Columns(22).ReadOnly = True
            DataGridView1.Columns(22).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(22).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(23).Name = "exchange_type_tax"
            DataGridView1.Columns(23).HeaderText = "TipoCambio"
            DataGridView1.Columns(23).DataPropertyName = "exchange_type_tax"
            DataGridView1.Columns(23).ReadOnly = True
            DataGridView1.Columns(23).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(23).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(24).Name = "total_mxn_tax"
            DataGridView1.Columns(24).HeaderText = "Impuestos(MXN)"
            DataGridView1.Columns(24).DataPropertyName = "total_mxn_tax"
            DataGridView1.Columns(24).ReadOnly = True
            DataGridView1.Columns(24).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(24).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(25).Name = "date_tax"
            DataGridView1.Columns(25).HeaderText = "FechaPagoImpuestos"
            DataGridView1.Columns(25).DataPropertyName = "date_tax"
            DataGridView1.Columns(25).ReadOnly = True
            DataGridView1.Columns(25).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(25).DefaultCellStyle.Format = "d"

            DataGridView1.Columns(26).Name = "status_payment_tax"
            DataGridView1.Columns(26).HeaderText = "Status"
            DataGridView1.Columns(26).DataPropertyName = "status_payment_tax"
            DataGridView1.Columns(26).ReadOnly = True
            DataGridView1.Columns(26).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(26).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(27).Name = "cbm"
            DataGridView1.Columns(27).HeaderText = "CBM"
            DataGridView1.Columns(27).DataPropertyName = "cbm"
            DataGridView1.Columns(27).ReadOnly = True
            DataGridView1.Columns(27).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' Volumes keep four decimals, so 2.5 shows as 02.5000.
            DataGridView1.Columns(27).DefaultCellStyle.Format = "0,0.0000"
            DataGridView1.Columns(28).Name = "m3"
            DataGridView1.Columns(28).HeaderText = "M3"
            DataGridView1.Columns(28).DataPropertyName = "m3"
            DataGridView1.Columns(28).ReadOnly = True
            DataGridView1.Columns(28).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(28).DefaultCellStyle.Format = "0,0.0000"
            DataGridView1.Columns(29).Name = "arancel"
            DataGridView1.Columns(29).HeaderText = "Arancel"
            DataGridView1.Columns(29).DataPropertyName = "arancel"
            DataGridView1.Columns(29).ReadOnly = True
            DataGridView1.Columns(29).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(29).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(30).Name = "dta"
            DataGridView1.Columns(30).HeaderText = "Dta"
            DataGridView1.Columns(30).DataPropertyName = "dta"
            DataGridView1.Columns(30).ReadOnly = True
            DataGridView1.Columns(30).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(30).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(31).Name = "seafreight"
            DataGridView1.Columns(31).HeaderText = "FleteMar"
            DataGridView1.Columns(31).DataPropertyName = "seafreight"
            DataGridView1.Columns(31).ReadOnly = True
            DataGridView1.Columns(31).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(31).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(32).Name = "landfreight"
            DataGridView1.Columns(32).HeaderText = "FleteTer"
            DataGridView1.Columns(32).DataPropertyName = "landfreight"
            DataGridView1.Columns(32).ReadOnly = True
            DataGridView1.Columns(32).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(32).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(33).Name = "aduana"
            DataGridView1.Columns(33).HeaderText = "Aduana"
            DataGridView1.Columns(33).DataPropertyName = "aduana"
            DataGridView1.Columns(33).ReadOnly = True
            DataGridView1.Columns(33).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(33).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(34).Name = "nom"
            DataGridView1.Columns(34).HeaderText = "NOM"
            DataGridView1.Columns(34).DataPropertyName = "nom"
            DataGridView1.Columns(34).ReadOnly = True
            DataGridView1.Columns(34).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(34).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(35).Name = "aditional_cost"
            DataGridView1.Columns(35).HeaderText = "CostoAdicional"
            DataGridView1.Columns(35).DataPropertyName = "aditional_cost"
            DataGridView1.Columns(35).ReadOnly = True
            DataGridView1.Columns(35).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(35).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(36).Name = "status_name"
            DataGridView1.Columns(36).HeaderText = "Status"
            DataGridView1.Columns(36).DataPropertyName = "status_name"
            DataGridView1.Columns(36).ReadOnly = True
            DataGridView1.Columns(36).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(37).Name = "date_created"
            DataGridView1.Columns(37).HeaderText = "FechaCreacion"
            DataGridView1.Columns(37).DataPropertyName = "date_created"
            DataGridView1.Columns(37).ReadOnly = True
            DataGridView1.Columns(37).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DataGridView1.Columns(38).Name = "quote_id"
            DataGridView1.Columns(38).HeaderText = "#Cot"
            DataGridView1.Columns(38).DataPropertyName = "quote_id"
            DataGridView1.Columns(38).ReadOnly = True
            DataGridView1.Columns(38).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' quote_id is bound but hidden, so each row still carries the value for code to read.
            DataGridView1.Columns(38).Visible = False
            ' The table is attached only after every column is configured, so each field lands in
            ' its named column when binding happens.
            DataGridView1.DataSource = ds.Tables(0)
        End If
        ' Runs on both branches. After an empty result the grid has no columns and therefore no
        ' rows, so the total becomes 00.00.
        _Calculation()
    End Sub

    ''' <summary>
    ''' Sums, over every grid row, the USD amount of each payment stage (advance, rest, tax) whose
    ''' status cell reads Pendiente. For example, a row with advance 500 pending, rest 750 pending
    ''' and tax 200 in another status adds 1,250.00. Cells are found by the column names set in
    ''' _SearchRelationContainer. The result goes to AccumulatedTtx, which the exchange-rate
    ''' handlers parse back with CDec.
    ''' </summary>
    Private Sub _Calculation()
        Dim TotalT As Decimal = 0.00
        For i = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).Cells("status_payment_advance").Value = "Pendiente" Then
                TotalT += DataGridView1.Rows(i).Cells("total_usd_advance").Value
            End If
            If DataGridView1.Rows(i).Cells("status_payment_rest").Value = "Pendiente" Then
                TotalT += DataGridView1.Rows(i).Cells("total_usd_rest").Value
            End If
            If DataGridView1.Rows(i).Cells("status_payment_tax").Value = "Pendiente" Then
                TotalT += DataGridView1.Rows(i).Cells("total_usd_tax").Value
            End If
        Next
        AccumulatedTtx.Text = TotalT.ToString("0,0.00")
    End Sub

    Private Sub Binacle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        ' The UNION adds a placeholder row with id 0 next to the active suppliers, and ORDER BY 2
        ' sorts the combined rows by the name column. _SearchRelationContainer treats that 0 id as
        ' no supplier filter.
        cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        Dim ds As DataSet = _GetDataSet(cmd, "ds_supplier_list")
        With SupplierIdLB
            .DataSource = ds.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            ' Starts with the first row of the sorted list selected, so a search run without
            ' touching the list uses that row's id.
            .SelectedIndex = 0
        End With
        ' Start and end default to today and tomorrow. Because they differ, a date-filtered search
        ' uses the range form and covers both whole days.
        DateTimePicker1.Value = DateTime.Now.AddDays(0)
        DateTimePicker2.Value = DateTime.Now.AddDays(1)
        ' Gives the total box a value before any search, so the exchange-rate handlers find text
        ' to parse even if no search has run yet.
        _Calculation()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Each click rebuilds the grid and the pending total from the current filters.
        _SearchRelationContainer()
    End Sub

    Private Sub exchangeTypeTxt_KeyDown(sender As Object, e As KeyEventArgs) Handles exchangeTypeTxt.KeyDown
        ' Only Enter triggers the conversion; other keys pass through unchanged.
        If e.KeyCode = Keys.Enter Then
            ' Converts the pending USD total to pesos when Enter is pressed: 1,250.00 × 19.50 =
            ' 24,375.00. An empty or non-numeric rate counts as 0, as on leaving the box.
            Dim num1 As Decimal = CDec(AccumulatedTtx.Text)
            Dim num2 As Decimal = If(IsNumeric(exchangeTypeTxt.Text), CDec(exchangeTypeTxt.Text), 0D)
            Dim Total As Decimal = num1 * num2
            amountMxnTxt.Text = Total.ToString("0,0.00")
        End If
    End Sub

    Private Sub exchangeTypeTxt_Leave(sender As Object, e As EventArgs) Handles exchangeTypeTxt.Leave
        ' Same conversion when focus leaves the box. Only the rate is guarded, and it falls back
        ' to 0, which gives 00.00.
        Dim num1 As Decimal = CDec(AccumulatedTtx.Text)
        Dim num2 As Decimal
        Try
            ' Unlike the Enter path, which checks IsNumeric first, this path lets CDec throw on an
            ' empty or non-numeric rate and catches it.
            num2 = CDec(exchangeTypeTxt.Text)
        Catch ex As Exception
            num2 = 0
        End Try
        Dim Total As Decimal = num1 * num2
        amountMxnTxt.Text = Total.ToString("0,0.00")
    End Sub
End Class
