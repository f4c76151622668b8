' Lists quotation rows from a database view on a grid, with filters for keywords, supplier, status
' and production date, and sums three USD columns into text boxes. Load fills the supplier and
' status list boxes, whose first columns supply the ids that _SearchBitacora joins into the query.
' _SearchBitacora clears the grid, appends one " AND ..." clause per active filter, rebuilds a
' fixed column layout with a leading check column, binds the result and then calls _getTotals,
' which finds its cells by the column names set there. The select links and the export read that
' same check column, so all of them need a search to have run first.
Imports MySql.Data.MySqlClient

''' <summary>
''' This form lists quotations from the ralvenor_v_bitacora_quote_ligth view. It filters by supplier,
''' status, production date and keywords, totals the dollar amounts, and exports the ticked rows.
''' </summary>
Public Class PaymentQuoteList
    Public paynote_id As Integer = 0
    Public payment_type_id As Integer = 0

    ''' <summary>
    ''' Fills both filter lists, each with a placeholder row of id 0 joined by UNION to the real
    ''' rows, then sets the date pickers to default values.
    ''' </summary>
    Private Sub PaymentQuoteList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        ' ORDER BY 2 sorts by supplier_name, so the placeholder sits wherever its text sorts among
        ' the names, and SelectedIndex 0 selects whichever row comes first.
        cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        ' The same command object is reused for the status query below; only CommandText changes,
        ' and no parameters are ever added to it.
        Dim ds As DataSet = _GetDataSet(cmd, "ds_supplier_list")
        With SupplierIdLB
            .DataSource = ds.Tables(0)
            .DisplayMember = "supplier_name"
            ' supplier_id is the first selected column, which is why _SearchBitacora can read the
            ' id with ItemArray(0).
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        cmd.CommandText = "SELECT 0 AS 'status_id', '--Todos--' AS 'status_name' UNION SELECT status_id,status_name FROM quotation_status ORDER BY 1;"
        Dim dsStatus As DataSet = _GetDataSet(cmd, "ds_status_list")
        With StatusIdLB
            .DataSource = dsStatus.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "status_id"
            .SelectedIndex = 0
        End With

        ' AddDays(0) leaves the current date and time. The end picker is set to the next day, so
        ' the default range covers today and all of tomorrow.
        DateTimePicker1.Value = Date.Now.AddDays(0)
        DateTimePicker2.Value = Date.Now.AddDays(1)
    End Sub

    ''' <summary>
    ''' Runs a search with the current filter values.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _SearchBitacora()
    End Sub

    Public Sub _SearchBitacora()
        Dim fdesde As DateTime
        ' The picker Text is parsed back to a DateTime with the current culture, and only the date
        ' part is kept in the yyyy-MM-dd string.
        fdesde = Convert.ToDateTime(DateTimePicker1.Text)
        ' The fixed-width yyyy-MM-dd form is used both as a SQL literal and in the string
        ' comparison below, where character order matches date order.
        Dim ffromXX As String = String.Format("{0:yyyy-MM-dd}", fdesde)
        Dim fhasta As DateTime
        fhasta = Convert.ToDateTime(DateTimePicker2.Text)
        Dim fbis As String = String.Format("{0:yyyy-MM-dd}", fhasta)

        ' Builds a comma list of the selected supplier ids. For example, ids 3 and 7 give "3,7,"
        ' and the trailing comma is then cut, leaving "3,7". With nothing selected the string
        ' stays empty and no supplier filter is added.
        Dim supplier_string = ""
        For Each selitem In SupplierIdLB.SelectedItems
            ' selitem is typed Object, so Row and ItemArray are resolved at run time; each list
            ' item is a row view over the table bound at load.
            supplier_string += selitem.Row.ItemArray(0) & ","
        Next
        If supplier_string.Length > 0 Then
            supplier_string = supplier_string.Substring(0, supplier_string.Length - 1)
        End If

        Dim status_string = ""
        ' Same as the supplier list, using the status_id of each selected status row.
        For Each selitem In StatusIdLB.SelectedItems
            status_string += selitem.Row.ItemArray(0) & ","
        Next
        If status_string.Length > 0 Then
            status_string = status_string.Substring(0, status_string.Length - 1)
        End If

        Dim _quoteid As String = SearchTxt.Text()

        Dim cmd As New MySqlCommand
        ' Clearing the columns means each search rebuilds the layout from zero columns. Because
        ' this happens before any check below, a search that stops early leaves the grid empty.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        ' WHERE 1=1 lets every later filter be appended as " AND ..." without tracking whether it
        ' is the first condition.
        cmd.CommandText = "SELECT * FROM ralvenor_v_bitacora_quote_ligth AS a  WHERE 1=1"

        ' Assigned only inside the keyword branch, which is the only place it is read.
        Dim lista_items As String
        'Validando keywords
        If Len(_quoteid) > 3 Then
            ' Each comma-separated piece becomes its own parameter, used as an exact value. For
            ' example, "1234,5678" gives @item0 = "1234" and @item1 = "5678".
            Dim quote_items As String() = _quoteid.Split(","c)
            ' Text of three characters or fewer adds no keyword filter at all; for example, "123"
            ' is ignored.
            Dim quote_params As New List(Of String)
            For item_index As Integer = 0 To quote_items.Length - 1
                ' The pieces are not trimmed, so "1234, 5678" gives @item1 = " 5678" with its
                ' leading space.
                Dim item_value As String = quote_items(item_index)
                ' Each piece gets its own numbered name. The same named parameters appear in both
                ' IN lists below, so one value binds to both.
                cmd.Parameters.AddWithValue("@item" & item_index, item_value)
                quote_params.Add("@item" & item_index)
            Next
            lista_items = String.Join(",", quote_params)
            ' The whole text, commas included, is matched as a substring; "1234,5678" searches for
            ' "%1234,5678%" in the SKU, product name and container name.
            cmd.Parameters.AddWithValue("@search", "%" & _quoteid & "%")
            ' The OR alternatives are wrapped in parentheses so that the AND filters appended
            ' later still apply to every one of them.
            cmd.CommandText &= " AND (a.quote_id in (" & lista_items & ") OR a.purchase_order_id in (" & lista_items & ") OR a.seller_sku LIKE @search OR a.product_name LIKE @search OR a.container_name LIKE @search)"
        End If

        ' The dates are compared as yyyy-MM-dd strings only when the date filter is ticked.
        If chb_FilterByDate.Checked = True Then
            If ffromXX > fbis Then
                ' Both pickers are reset to today and the search stops before any query runs, so
                ' the already cleared grid stays empty.
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If
        Else
            ' "0" marks that there is no date filter; the date clause further down is built only
            ' when neither string is "0".
            ffromXX = "0"
            fbis = "0"
        End If

        'validating input
        If Len(supplier_string) > 0 And supplier_string <> "0" Then
            ' The filter is skipped when the selection is exactly the placeholder "0". A mixed
            ' selection such as "0,5" still filters, giving IN (0,5). The check uses And, so both
            ' sides are always evaluated.
            cmd.CommandText &= " AND (supplier_id in (" & supplier_string & "))"
        End If
        If Len(status_string) > 0 And status_string <> "0" Then
            ' Same rule as suppliers, here with current_status_id.
            cmd.CommandText &= " AND (current_status_id in (" & status_string & "))"
        End If

        If ffromXX <> "0" And fbis <> "0" Then
            ' When both dates are equal, a single day is matched by LIKE on its yyyy-MM-dd text.
            ' Otherwise the range runs up to, but not including, midnight after the end date, so
            ' the whole end day is included.
            If ffromXX = fbis Then
                cmd.CommandText &= " AND (date_production like '%" & ffromXX & "%')"
            Else
                cmd.CommandText &= " AND (date_production >= '" & ffromXX & "' AND date_production < DATE_ADD('" & fbis & "', INTERVAL 1 DAY))"
            End If
        End If

        ' Runs the fully built command; the rows are read from the first table of the returned
        ' DataSet.
        Dim ds = _GetDataSet(cmd, "ds_quotelist")

        Dim _rowsfound As Integer = ds.Tables(0).Rows.Count
        ' With no rows, _getTotals runs over the empty grid, so the total boxes show zero.
        If _rowsfound <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            _getTotals()
            MDIParent1.MDIMessage_lbl.Text = "..."
            ' The grid keeps zero columns here, because the layout below is built only when rows
            ' exist.
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & _rowsfound & " registros"
            ' With auto-generation off, only the columns defined below are shown. Each is filled
            ' from the view column named in its DataPropertyName, and view columns not listed do
            ' not appear.
            DataGridView1.AutoGenerateColumns = False
            ' This creates 38 unbound columns at indexes 0 to 37. Inserting the check column at 0
            ' then shifts them to 1 to 38, which the index assignments below rely on.
            DataGridView1.ColumnCount = 38

            'Add a CheckBox column to the DataGridView at the first position.
            Dim checkColumn As New DataGridViewCheckBoxColumn()
            checkColumn.HeaderText = ""
            checkColumn.Width = 25
            ' The "chk" name is used by the select and unselect links. The export reads the same
            ' column as Cells(0).
            checkColumn.Name = "chk"
            DataGridView1.Columns.Insert(0, checkColumn)

            ' The Name values set here are the keys _getTotals uses to find cells, and they become
            ' the export header line.
            DataGridView1.Columns(1).Name = "quote_id"
            DataGridView1.Columns(1).HeaderText = "#Q_iD"
            DataGridView1.Columns(1).DataPropertyName = "quote_id"
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name = "purchase_order_id"
            DataGridView1.Columns(2).HeaderText = "#PO_iD"
            DataGridView1.Columns(2).DataPropertyName = "purchase_order_id"
            DataGridView1.Columns(2).Width = 60
            DataGridView1.Columns(2).ReadOnly = True

            DataGridView1.Columns(3).Name = "product_name"
            DataGridView1.Columns(3).HeaderText = "Item"
            DataGridView1.Columns(3).DataPropertyName = "product_name"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).Width = 50

            DataGridView1.Columns(4).Name = "seller_sku"
            DataGridView1.Columns(4).HeaderText = "SellerSku"
            DataGridView1.Columns(4).DataPropertyName = "seller_sku"
            DataGridView1.Columns(4).Width = 50
            DataGridView1.Columns(4).ReadOnly = True

            DataGridView1.Columns(5).Name = "supplier_name"
            DataGridView1.Columns(5).HeaderText = "Proveedor"
            DataGridView1.Columns(5).DataPropertyName = "supplier_name"
            DataGridView1.Columns(5).ReadOnly = True
            DataGridView1.Columns(5).Width = 50

            DataGridView1.Columns(6).Name = "quantity"
            DataGridView1.Columns(6).HeaderText = "Cantidad"
            DataGridView1.Columns(6).DataPropertyName = "quantity"
            DataGridView1.Columns(6).Width = 70
            DataGridView1.Columns(6).ReadOnly = True

            DataGridView1.Columns(7).Name = "unit_cost"
            DataGridView1.Columns(7).HeaderText = "CostoUSD"
            DataGridView1.Columns(7).DataPropertyName = "unit_cost"
            DataGridView1.Columns(7).Width = 70
            DataGridView1.Columns(7).ReadOnly = True

            DataGridView1.Columns(8).Name = "special_price"
            DataGridView1.Columns(8).HeaderText = "SubUSD"
            DataGridView1.Columns(8).DataPropertyName = "special_price"
            DataGridView1.Columns(8).Width = 70
            DataGridView1.Columns(8).ReadOnly = True
            ' Hidden columns stay in the Columns collection, so the export still writes their
            ' values.
            DataGridView1.Columns(8).Visible = False

            DataGridView1.Columns(9).Name = "exchange_type"
            DataGridView1.Columns(9).HeaderText = "TipoCambio"
            DataGridView1.Columns(9).DataPropertyName = "exchange_type"
            DataGridView1.Columns(9).Width = 70
            DataGridView1.Columns(9).ReadOnly = True

            DataGridView1.Columns(10).Name = "CBM"
            DataGridView1.Columns(10).HeaderText = "cbm"
            DataGridView1.Columns(10).DataPropertyName = "CBM"
            DataGridView1.Columns(10).Width = 70
            DataGridView1.Columns(10).ReadOnly = True

            DataGridView1.Columns(11).Name = "M3"
            DataGridView1.Columns(11).HeaderText = "m3"
            DataGridView1.Columns(11).DataPropertyName = "M3"
            DataGridView1.Columns(11).Width = 70
            DataGridView1.Columns(11).ReadOnly = True

            DataGridView1.Columns(12).Name = "Arancel"
            DataGridView1.Columns(12).HeaderText = "arancel"
            DataGridView1.Columns(12).DataPropertyName = "Arancel"
            DataGridView1.Columns(12).Width = 70
            DataGridView1.Columns(12).ReadOnly = True

            DataGridView1.Columns(13).Name = "dta"
            DataGridView1.Columns(13).HeaderText = "DTA"
            DataGridView1.Columns(13).DataPropertyName = "dta"
            DataGridView1.Columns(13).Width = 70
            DataGridView1.Columns(13).ReadOnly = True

            DataGridView1.Columns(14).Name = "seafreight"
            DataGridView1.Columns(14).HeaderText = "FleteMar"
            DataGridView1.Columns(14).DataPropertyName = "seafreight"
            DataGridView1.Columns(14).Width = 70
            DataGridView1.Columns(14).ReadOnly = True

            DataGridView1.Columns(15).Name = "landfreight"
            DataGridView1.Columns(15).HeaderText = "FleteTerr"
            DataGridView1.Columns(15).DataPropertyName = "landfreight"
            DataGridView1.Columns(15).Width = 70
            DataGridView1.Columns(15).ReadOnly = True

            DataGridView1.Columns(16).Name = "aduana"
            DataGridView1.Columns(16).HeaderText = "Aduana"
            DataGridView1.Columns(16).DataPropertyName = "aduana"
            DataGridView1.Columns(16).Width = 70
            DataGridView1.Columns(16).ReadOnly = True

            DataGridView1.Columns(17).Name = "nom"
            DataGridView1.Columns(17).HeaderText = "NOM"
            DataGridView1.Columns(17).DataPropertyName = "nom"
            DataGridView1.Columns(17).Width = 70
            DataGridView1.Columns(17).ReadOnly = True

            DataGridView1.Columns(18).Name = "aditional_cost"
            DataGridView1.Columns(18).HeaderText = "GastosAdicionales"
            DataGridView1.Columns(18).DataPropertyName = "aditional_cost"
            DataGridView1.Columns(18).Width = 70
            DataGridView1.Columns(18).ReadOnly = True
            ' "0,0.00" shows group separators and two decimals, following the current culture.
            DataGridView1.Columns(18).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(19).Name = "advance_usd"
            DataGridView1.Columns(19).HeaderText = "AnticipoUSD"
            DataGridView1.Columns(19).DataPropertyName = "advance_USD"
            DataGridView1.Columns(19).Width = 70
            DataGridView1.Columns(19).ReadOnly = True
            DataGridView1.Columns(19).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(20).Name = "advance_payment_note_id"
            DataGridView1.Columns(20).HeaderText = "AnticipoNotaPago"
            DataGridView1.Columns(20).DataPropertyName = "advance_payment_note_id"
            DataGridView1.Columns(20).Width = 70
            DataGridView1.Columns(20).ReadOnly = True

            DataGridView1.Columns(21).Name = "advance_mxn"
            DataGridView1.Columns(21).HeaderText = "AnticipoMXN"
            DataGridView1.Columns(21).DataPropertyName = "advance_mxn"
            DataGridView1.Columns(21).Width = 70
            DataGridView1.Columns(21).ReadOnly = True
            DataGridView1.Columns(21).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(21).Visible = False

            DataGridView1.Columns(22).Name = "final_payment_wout_sub_usd"
            DataGridView1.Columns(22).HeaderText = "PagoFinalSinSubUSD"
            DataGridView1.Columns(22).DataPropertyName = "final_payment_wout_sub_usd"
            DataGridView1.Columns(22).Width = 70
            DataGridView1.Columns(22).ReadOnly = True
            DataGridView1.Columns(22).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(23).Name = "final_payment_wout_sub_payment_note_id"
            DataGridView1.Columns(23).HeaderText = "PagoFinalSinSubNotaPago"
            DataGridView1.Columns(23).DataPropertyName = "final_payment_wout_sub_payment_note_id"
            DataGridView1.Columns(23).Width = 70
            DataGridView1.Columns(23).ReadOnly = True

            DataGridView1.Columns(24).Name = "final_payment_wout_sub_mxn"
            DataGridView1.Columns(24).HeaderText = "PagoFinalSinSubMXN"
            DataGridView1.Columns(24).DataPropertyName = "final_payment_wout_sub_mxn"
            DataGridView1.Columns(24).Width = 70
            DataGridView1.Columns(24).ReadOnly = True
            DataGridView1.Columns(24).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(24).Visible = False

            DataGridView1.Columns(25).Name = "subtotal_usd"
            DataGridView1.Columns(25).HeaderText = "PagoSubUSD"
            DataGridView1.Columns(25).DataPropertyName = "subtotal_usd"
            DataGridView1.Columns(25).Width = 70
            DataGridView1.Columns(25).ReadOnly = True
            DataGridView1.Columns(25).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(26).Name = "subtotal_payment_note_id"
            DataGridView1.Columns(26).HeaderText = "PagoSubNotaPago"
            DataGridView1.Columns(26).DataPropertyName = "subtotal_payment_note_id"
            DataGridView1.Columns(26).Width = 70
            DataGridView1.Columns(26).ReadOnly = True
            DataGridView1.Columns(26).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(27).Name = "subtotal_mxn"
            DataGridView1.Columns(27).HeaderText = "PagoSubMXN"
            DataGridView1.Columns(27).DataPropertyName = "subtotal_mxn"
            DataGridView1.Columns(27).Width = 70
            DataGridView1.Columns(27).ReadOnly = True
            DataGridView1.Columns(27).DefaultCellStyle.Format = "0,0.00"
            DataGridView1.Columns(27).Visible = False

            DataGridView1.Columns(28).Name = "pago_restante"
            DataGridView1.Columns(28).HeaderText = "PagoRestanteMXN"
            DataGridView1.Columns(28).DataPropertyName = "pago_restante"
            DataGridView1.Columns(28).Width = 70
            DataGridView1.Columns(28).ReadOnly = True
            DataGridView1.Columns(28).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(29).Name = "quote_current_status_name"
            DataGridView1.Columns(29).HeaderText = "EstatusCotizacion"
            DataGridView1.Columns(29).DataPropertyName = "quote_current_status_name"
            DataGridView1.Columns(29).Width = 70
            DataGridView1.Columns(29).ReadOnly = True
            DataGridView1.Columns(29).DefaultCellStyle.Format = "0,0.00"

            DataGridView1.Columns(30).Name = "user_name"
            DataGridView1.Columns(30).HeaderText = "Usuario"
            DataGridView1.Columns(30).DataPropertyName = "user_name"
            DataGridView1.Columns(30).ReadOnly = True

            DataGridView1.Columns(31).Name = "date_production"
            DataGridView1.Columns(31).HeaderText = "FechaProduccion"
            DataGridView1.Columns(31).DataPropertyName = "date_production"
            DataGridView1.Columns(31).ReadOnly = True

            DataGridView1.Columns(32).Name = "date_delivery"
            DataGridView1.Columns(32).HeaderText = "FechaEntrega"
            DataGridView1.Columns(32).DataPropertyName = "date_delivery"
            DataGridView1.Columns(32).ReadOnly = True

            DataGridView1.Columns(33).Name = "date_arrival"
            DataGridView1.Columns(33).HeaderText = "FechaLlegada"
            DataGridView1.Columns(33).DataPropertyName = "date_arrival"
            DataGridView1.Columns(33).ReadOnly = True

            DataGridView1.Columns(34).Name = "container_id"
            DataGridView1.Columns(34).HeaderText = "NoContenedor"
            DataGridView1.Columns(34).DataPropertyName = "container_id"
            DataGridView1.Columns(34).ReadOnly = True

            DataGridView1.Columns(35).Name = "container_name"
            DataGridView1.Columns(35).HeaderText = "Contenedor"
            DataGridView1.Columns(35).DataPropertyName = "container_name"
            DataGridView1.Columns(35).ReadOnly = True

            DataGridView1.Columns(36).Name = "supplier_id"
            DataGridView1.Columns(36).HeaderText = "supplier_id"
            DataGridView1.Columns(36).DataPropertyName = "supplier_id"
            DataGridView1.Columns(36).ReadOnly = True
            DataGridView1.Columns(36).Visible = False

            DataGridView1.Columns(37).Name = "product_id"
            DataGridView1.Columns(37).HeaderText = "product_id"
            DataGridView1.Columns(37).DataPropertyName = "product_id"
            DataGridView1.Columns(37).ReadOnly = True
            DataGridView1.Columns(37).Visible = False

            DataGridView1.Columns(38).Name = "production_days"
            DataGridView1.Columns(38).HeaderText = "DiasProduccion"
            DataGridView1.Columns(38).DataPropertyName = "production_days"
            DataGridView1.Columns(38).ReadOnly = True
            DataGridView1.Columns(38).Visible = True

            ' Binding happens after the columns are defined, so the rows fill this layout instead
            ' of generated columns.
            DataGridView1.DataSource = ds.Tables(0)
            MDIParent1.MDIMessage_lbl.Text = "..."

            ' Totals are computed from the grid cells, so they must run after DataSource is set.
            _getTotals()
        End If
    End Sub

    ''' <summary>
    ''' Sums the advance, final-payment-without-sub and subtotal USD columns over every grid row,
    ''' ticked or not. Cells are found by the Name given in _SearchBitacora, and each value is
    ''' turned to text and parsed with the current culture.
    ''' </summary>
    Public Sub _getTotals()
        Dim total_advance_usd As Double
        Dim total_final_payment_wout_sub_usd As Double
        Dim total_subtotal_usd As Double

        For index = 0 To DataGridView1.Rows.Count - 1
            total_advance_usd += Convert.ToDouble(DataGridView1.Rows(index).Cells("advance_usd").Value.ToString)
            total_final_payment_wout_sub_usd += Convert.ToDouble(DataGridView1.Rows(index).Cells("final_payment_wout_sub_usd").Value.ToString)
            total_subtotal_usd += Convert.ToDouble(DataGridView1.Rows(index).Cells("subtotal_usd").Value.ToString)
        Next

        ' For example, under a culture using comma groups and period decimals, a total of 1234.5
        ' shows as "1,234.50".
        AdvanceUSDTxt.Text = total_advance_usd.ToString("0,0.00")
        PaymentFinalWOSubUSDTxt.Text = total_final_payment_wout_sub_usd.ToString("0,0.00")
        SubTotalUSDTxt.Text = total_subtotal_usd.ToString("0,0.00")
    End Sub

    ''' <summary>
    ''' Ticks every row by writing True into the "chk" cell; the export then includes all rows.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        For index = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(index).Cells("chk").Value = True
        Next
    End Sub

    ''' <summary>
    ''' Clears every tick, so an export after this writes only the header line.
    ''' </summary>
    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        For index = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(index).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Writes the header and every ticked row to a semicolon-separated text file, then opens the
    ''' folder. On Windows, a path starting with "\" is rooted at the current drive.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim today_date As Date = Date.Now
        Dim chromedir As String = "\MerchantExportRALVENOR"
        If Not IO.Directory.Exists(chromedir) Then
            IO.Directory.CreateDirectory(chromedir)
        End If
        Dim swFile As System.IO.StreamWriter
        ' The file name holds the padded date and time to the second. A later export that produces
        ' the same name overwrites the earlier file.
        swFile = System.IO.File.CreateText(chromedir & "\quote_list_" & today_date.ToString("yyyyMMddHHmmss") & ".txt")
        ' Semicolons are removed from every header and value below, so each line holds exactly one
        ' field per grid column.
        Dim sep As String = ";"
        Dim cell_txt_string As String
        ' This holds the last column index, not the count; it is the loop bound and also the point
        ' after which no separator is written.
        Dim columnCount As Integer = DataGridView1.Columns.Count - 1
        Dim outputline As String = ""
        Dim export_headers As Boolean = True

        'export all headers
        If export_headers Then
            For counter As Integer = 0 To columnCount
                ' The header includes the "chk" column, so every data line starts with its check
                ' value, such as "True".
                outputline = outputline + (Replace(DataGridView1.Columns(counter).Name, sep, "") & IIf(counter < columnCount, sep, ""))
            Next
            swFile.WriteLine(outputline)
        End If

        'export all rows
        For rowCount As Integer = 0 To DataGridView1.Rows.Count - 1
            ' CBool(Nothing) is False, so rows whose check cell was never set are skipped along
            ' with unticked ones.
            If CBool(DataGridView1.Rows(rowCount).Cells(0).Value) Then
                outputline = ""
                For columnCount2 As Integer = 0 To columnCount
                    ' DBNull and Nothing cells are both written as "NA". Or evaluates both tests,
                    ' which is harmless here.
                    If IsDBNull(DataGridView1.Rows(rowCount).Cells(columnCount2).Value) Or IsNothing(DataGridView1.Rows(rowCount).Cells(columnCount2).Value) Then
                        outputline = outputline + (Replace("NA", sep, "") & IIf(columnCount2 < columnCount, sep, ""))
                    Else
                        cell_txt_string = DataGridView1.Rows(rowCount).Cells(columnCount2).Value.ToString
                        ' Removing CR and LF keeps each grid row on a single line; for example,
                        ' "a" CR LF "b" becomes "ab".
                        cell_txt_string = cell_txt_string.Replace(ControlChars.Cr, "")
                        cell_txt_string = cell_txt_string.Replace(ControlChars.Lf, "")
                        ' A value such as "a;b" is written as "ab", so the field count per line
                        ' stays fixed.
                        outputline = outputline + (Replace(cell_txt_string, sep, "") & IIf(columnCount2 < columnCount, sep, ""))
                    End If

                Next
                swFile.WriteLine(outputline)
            End If
        Next

        ' Closing flushes the buffered text to disk before the message and the folder window
        ' appear.
        swFile.Close()
        MsgBox("Se exporto correctamente")
        ' On Unix the folder is opened with xdg-open, after backslashes are turned into slashes
        ' and the path is quoted. On other platforms the folder path is passed directly to
        ' Process.Start.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & chromedir.Replace("\", "/") & """") Else Process.Start(chromedir)
    End Sub
End Class
