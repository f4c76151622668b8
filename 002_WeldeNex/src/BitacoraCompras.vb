' Builds a purchase-order line search screen over the mu_v_bitacoracompras_2 view, with an export
' of the lines the user ticks to a semicolon-delimited text file. Load fills the supplier, line
' status, channel status and purchase type lists, each headed by a placeholder row, and sets
' default dates. _Search reads those selections into SQL filters, runs the query through
' ModelMain._GetDataSet and rebuilds the grid columns by hand. The grid's "chk" column is shared
' by the select-all links, the export and CellFormatting, which locks the checkbox on rows that
' already carry a pay note.
Imports MySql.Data.MySqlClient
Public Class BitacoraCompras
  Private Sub BitacoraCompras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' This one command object is reused for the supplier, line status and purchase type queries,
    ' changing only its CommandText before each fetch; the channel status list uses its own
    ' command.
    Dim _cmd_statuslist As New MySqlCommand
    Dim _cmd_channelstatuslist As New MySqlCommand
    Dim _ds_statuslist As DataSet
    Dim _ds_supplierlist As DataSet
    Dim _ds_channelstatuslist As DataSet
    Dim _ds_potypelist As DataSet

    '--Carga listbox proveedor
    _cmd_statuslist.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
    ' The UNION adds a row with id 0 as the "choose an option" entry, and _Search treats a
    ' selection of just "0" as no supplier filter.
    _ds_supplierlist = ModelMain._GetDataSet(_cmd_statuslist, "ds_supplier_list")
    With SupplierIdLB
      .DataSource = _ds_supplierlist.Tables(0)
      .DisplayMember = "supplier_name"
      .ValueMember = "supplier_id"
      ' Selecting index 0 picks the first row after the ORDER BY, so the list starts on one entry
      ' rather than none.
      .SelectedIndex = 0
    End With
    '--Carga listbox status merchant
    _cmd_statuslist.CommandText = "SELECT 0 AS 'purchase_order_status_id', '--Todos--' AS 'status_name' UNION SELECT purchase_order_status_id,status_name FROM purchase_order_status ORDER BY 2;"
    ' The status list works the same way, with id 0 meaning all statuses.
    _ds_statuslist = ModelMain._GetDataSet(_cmd_statuslist, "ds_status_list")
    With StatusIdLB
      .DataSource = _ds_statuslist.Tables(0)
      .DisplayMember = "status_name"
      .ValueMember = "purchase_order_status_id"
      .SelectedIndex = 0
    End With
    '--Carga listbox status canal
    _cmd_channelstatuslist.CommandText = "SELECT '--Todos--' AS 'status_name' UNION SELECT status_name FROM sale_mkp_status ORDER BY 1;"
    _ds_channelstatuslist = ModelMain._GetDataSet(_cmd_channelstatuslist, "ds_status_list")
    With ChannelStatusLB
      .DataSource = _ds_channelstatuslist.Tables(0)
      .DisplayMember = "status_name"
      .ValueMember = "status_name"
      .SelectedIndex = 0
    End With
    '--Carga listbox tipo de compra
    _cmd_statuslist.CommandText = "SELECT 0 AS 'id_purchase_type', '--Todos--' AS 'purchase_type_name' UNION SELECT id_purchase_type,purchase_type_name FROM purchase_type ORDER BY 2;"
    ' Purchase type 0 is the "all types" entry; _Search adds a type filter only for a non-zero
    ' value.
    _ds_potypelist = ModelMain._GetDataSet(_cmd_statuslist, "ds_potype_list")
    With PurchaseOrderTypeCB
      .DataSource = _ds_potypelist.Tables(0)
      .DisplayMember = "purchase_type_name"
      .ValueMember = "id_purchase_type"
      .SelectedIndex = 0
    End With

    '--Fechas
    DateTimePicker1.Value = DateTime.Now.AddDays(0)
    ' The end date defaults to tomorrow.
    DateTimePicker2.Value = DateTime.Now.AddDays(1)
  End Sub

  Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
    ' The only caller in this class; _Search is Public, so it can also be run from outside the
    ' form.
    _Search()
  End Sub

  Public Sub _Search()
    Dim _date1 As DateTime
    _date1 = Convert.ToDateTime(DateTimePicker1.Text) ' ** Returns 0:00:00 AM for the time value
    ' Fixed-width year-month-day text compares as a string in the same order as the dates, which
    ' the date check below relies on.
    Dim _date1_string As String = String.Format("{0:yyyy-MM-dd}", _date1)   ' ** Formats for sort

    Dim _date2 As DateTime
    _date2 = Convert.ToDateTime(DateTimePicker2.Text) ' ** Returns 0:00:00 AM for the time value
    Dim _date2_string As String = String.Format("{0:yyyy-MM-dd}", _date2)   ' ** Formats for sort

    Dim _potype As Integer
    Dim _channel_status As String
    Dim _search_term As String
    Dim _selected_payn_option As String
    Dim _supplier_ids As String = ""
    Dim _rows As Integer
    Dim _cmd_orderlist As MySqlCommand
    Dim _ds_orderlist As DataSet
    Dim _status_id_list As String = ""

    For Each itm In SupplierIdLB.SelectedItems
      ' The list items are bound rows, so ItemArray(0) is the id column; choosing ids 3 and 7
      ' builds "3,7," and the next line trims the trailing comma to "3,7".
      _supplier_ids += itm.Row.ItemArray(0) & ","
    Next
    If _supplier_ids.Length > 0 Then _supplier_ids = _supplier_ids.Substring(0, _supplier_ids.Length - 1)

    For Each itm In StatusIdLB.SelectedItems
      _status_id_list += itm.Row.ItemArray(0) & ","
    Next
    If _status_id_list.Length > 0 Then _status_id_list = _status_id_list.Substring(0, _status_id_list.Length - 1)
    _potype = CInt(PurchaseOrderTypeCB.SelectedValue.ToString)

    _channel_status = ""
    For Each itm In ChannelStatusLB.SelectedItems
      ' Names are joined with "','" so they can sit inside one quoted IN list: choosing A and B
      ' gives "A','B','", and cutting the last two characters leaves "A','B'".
      _channel_status += itm.Row.ItemArray(0) & "','"
    Next
    If _channel_status.Length > 1 Then _channel_status = _channel_status.Substring(0, _channel_status.Length - 2)


    _search_term = SearchTxt.Text
    ' With no selection CStr yields Nothing, and the pay note block below then adds no filter.
    _selected_payn_option = CStr(PayNotesCB.SelectedItem)
    _cmd_orderlist = New MySqlCommand
    ' The columns are built by hand further down, so clearing them first keeps repeated searches
    ' from stacking a second set.
    DataGridView1.Columns.Clear()
    DataGridView1.DataSource = Nothing
    ' The status label is set back to "..." on each exit shown below: the date error, the empty
    ' result and the filled grid.
    MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
    ' The subquery adds, for each line, the invoice_amount of the most recent detail row of the
    ' same product with status id 2, shown as the last-entry cost column.
    _cmd_orderlist.CommandText = "SELECT a.purchase_order_id,a.status_name,a.purchase_type_name,a.linio_order_number,a.product_id,a.seller_sku,a.product_name,a.supplier_name,a.quantity,a.quantity_rec,a.unit_cost_tax_inc,a.unit_cost_tax_exc,a.discount,a.date_add,a.invoice_nbr,a.invoice_amount,a.purchase_order_detail_id,a.channel_status, a.codebar, a.paynote_id, a.supplier_id, a.sale_order_id, a.sale_order_detail_id, " +
                                 "a.tracking_number, " +
                                 "(SELECT x.invoice_amount FROM purchase_order_detail AS x WHERE x.product_id = a.product_id and x.purchase_order_status_id = 2 ORDER BY x.date_add DESC LIMIT 1) as 'unit_cost_tax_exc_last_rec'" +
                                 "FROM mu_v_bitacoracompras_2 as a WHERE 1=1 "

    ' The free-text filter only applies for more than three characters; it is passed as a
    ' parameter and matches ids, SKU, product name and channel order number exactly, and the
    ' invoice number as a substring.
    If Len(_search_term) > 3 Then
      _cmd_orderlist.CommandText += " And (a.purchase_order_id = @search_term OR a.product_id = @search_term OR a.product_name = @search_term OR a.seller_sku = @search_term OR a.linio_order_number = @search_term OR a.invoice_nbr like CONCAT('%', @search_term, '%') )"
      _cmd_orderlist.Parameters.AddWithValue("@search_term", _search_term)
    End If


    If chb_FilterByDate.Checked = True Then
      ' When the start date is after the end date both pickers are reset to today and the search
      ' stops without querying.
      If _date1_string > _date2_string Then
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = Today
        MDIParent1.MDIMessage_lbl.Text = "..."
        MsgBox("La fecha final debe ser posterior a la inicial.")
        Exit Sub
      End If

    Else
      _date1_string = "0"
      _date2_string = "0"
    End If
    ' A selection of only the placeholder id "0" adds no supplier filter; any other selection is
    ' placed into the IN list as the comma-separated ids.
    If Len(_supplier_ids) > 0 And _supplier_ids <> "0" Then _cmd_orderlist.CommandText += " AND (a.supplier_id in (" + _supplier_ids + "))"
    ' The line status filter follows the same rule as suppliers, with "0" meaning all statuses.
    If Len(_status_id_list) > 0 And _status_id_list <> "0" Then _cmd_orderlist.CommandText += " AND (a.purchase_order_status_id in (" + _status_id_list + "))"
    If _potype <> 0 Then _cmd_orderlist.CommandText += " AND (a.purchase_type = " + CStr(_potype) + ")"
    If Len(_channel_status) > 0 And _channel_status <> "0" Then
      If _channel_status <> "--Todos--'" Then _cmd_orderlist.CommandText += " AND (a.channel_status in ('" + _channel_status + "))"
    End If

    If Len(_selected_payn_option) > 0 Or Not IsNothing(_selected_payn_option) Then
      ' Only these two option texts add a condition; any other selected text leaves pay notes
      ' unfiltered.
      If _selected_payn_option = "ConNotaPago" Then
        _cmd_orderlist.CommandText += " AND (a.paynote_id >0)"
      ElseIf _selected_payn_option = "SinNotaPago" Then
        _cmd_orderlist.CommandText += " AND (a.paynote_id is null or a.paynote_id = 0)"
      End If
    End If
    If _date1_string <> "0" And _date2_string <> "0" Then
      ' A single day matches the day prefix of date_add as text. A range runs up to, but not
      ' including, midnight after the end date, so the whole end day is included.
      If _date1_string = _date2_string Then
        _cmd_orderlist.CommandText += " AND (a.date_add like '%" + _date1_string + "%')"
      Else
        _cmd_orderlist.CommandText += " AND (a.date_add >= '" + _date1_string + "' AND a.date_add < DATE_ADD('" + _date2_string + "', INTERVAL 1 DAY))"
      End If
    End If

    ' Rows come back oldest first by creation date.
    _cmd_orderlist.CommandText += " ORDER BY date_add"
    _ds_orderlist = ModelMain._GetDataSet(_cmd_orderlist, "ds_orderlist")
    _rows = _ds_orderlist.Tables(0).Rows.Count

    ' With no rows the grid stays empty and the status label is set back.
    If _rows <= 0 Then
      GroupBox2.Text = "Resultado: 0"
      MDIParent1.MDIMessage_lbl.Text = "..."
      MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
      Exit Sub
    End If

    ' The group box caption shows the row count, for example "Resultado: 12 registros".
    GroupBox2.Text = "Resultado: " + CStr(_rows) + " registros"
    With DataGridView1
      ' With auto-generation off, only columns whose DataPropertyName is set below show data;
      ' other columns returned by the query are not displayed.
      .AutoGenerateColumns = False
      ' This creates 22 text columns at indexes 0 to 21; inserting the checkbox at index 0 shifts
      ' them to 1 to 22, which is why the settings below run from 1 to 22.
      .ColumnCount = 22
      Dim ChkBoxColumn As New DataGridViewCheckBoxColumn()
      ChkBoxColumn.HeaderText = ""
      ChkBoxColumn.Width = 25
      ' The name "chk" is what the select-all links and CellFormatting look up, while the export
      ' reads it by position as cell 0.
      ChkBoxColumn.Name = "chk"
      .Columns.Insert(0, ChkBoxColumn)
      .Columns(1).Name = "purchase_order_id"
      .Columns(1).HeaderText = "#PO_iD"
      .Columns(1).DataPropertyName = "purchase_order_id"
      .Columns(1).Width = 60
      .Columns(1).ReadOnly = True
      .Columns(2).Name = "status_name"
      .Columns(2).HeaderText = "EstatusLinea"
      .Columns(2).DataPropertyName = "status_name"
      .Columns(2).ReadOnly = True
      .Columns(2).Width = 5
      .Columns(3).Name = "purchase_type_name"
      .Columns(3).HeaderText = "TipoCompra"
      .Columns(3).DataPropertyName = "purchase_type_name"
      .Columns(3).Width = 50
      .Columns(3).ReadOnly = True
      .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
      .Columns(3).Resizable = DataGridViewTriState.True
      .Columns(4).Name = "linio_order_number"
      .Columns(4).HeaderText = "OrdenCanal"
      .Columns(4).DataPropertyName = "linio_order_number"
      .Columns(4).Width = 50
      .Columns(4).ReadOnly = True
      .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
      .Columns(4).Resizable = DataGridViewTriState.True
      .Columns(5).Name = "channel_status"
      .Columns(5).HeaderText = "EstatusCanal"
      .Columns(5).DataPropertyName = "channel_status"
      .Columns(5).Width = 50
      .Columns(5).ReadOnly = True
      .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
      .Columns(5).Resizable = DataGridViewTriState.True
      .Columns(6).Name = "product_id"
      .Columns(6).HeaderText = "SKU"
      .Columns(6).DataPropertyName = "product_id"
      .Columns(6).Width = 50
      .Columns(6).ReadOnly = True
      .Columns(7).Name = "seller_sku"
      .Columns(7).HeaderText = "SellerSku"
      .Columns(7).DataPropertyName = "seller_sku"
      .Columns(7).Width = 70
      .Columns(7).ReadOnly = True
      .Columns(8).Name = "product_name"
      .Columns(8).HeaderText = "Item"
      .Columns(8).DataPropertyName = "product_name"
      .Columns(8).ReadOnly = True
      .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
      .Columns(8).Resizable = DataGridViewTriState.True
      .Columns(9).Name = "supplier_name"
      .Columns(9).HeaderText = "Proveedor"
      .Columns(9).DataPropertyName = "supplier_name"
      .Columns(9).ReadOnly = True
      .Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
      .Columns(9).Resizable = DataGridViewTriState.True
      .Columns(10).Name = "quantity"
      .Columns(10).HeaderText = "Cant"
      .Columns(10).DataPropertyName = "quantity"
      .Columns(10).Width = 30
      .Columns(10).ReadOnly = True
      .Columns(11).Name = "quantity_rec"
      .Columns(11).HeaderText = "CantRec."
      .Columns(11).DataPropertyName = "quantity_rec"
      .Columns(11).Width = 30
      .Columns(11).ReadOnly = True
      .Columns(12).Name = "unit_cost_tax_inc"
      .Columns(12).HeaderText = "CostoU(c/IVA)"
      .Columns(12).DataPropertyName = "unit_cost_tax_inc"
      .Columns(12).Width = 70
      .Columns(12).ReadOnly = True
      .Columns(13).Name = "unit_cost_tax_exc"
      .Columns(13).HeaderText = "CostoU(s/IVA)"
      .Columns(13).DataPropertyName = "unit_cost_tax_exc"
      .Columns(13).Width = 70
      .Columns(13).ReadOnly = True
      .Columns(14).Name = "discount"
      .Columns(14).HeaderText = "Descuento"
      .Columns(14).DataPropertyName = "discount"
      .Columns(14).Width = 70
      .Columns(14).ReadOnly = True
      .Columns(15).Name = "invoice_amount"
      .Columns(15).HeaderText = "CostoFactura"
      .Columns(15).DataPropertyName = "invoice_amount"
      .Columns(15).Width = 70
      .Columns(15).ReadOnly = True
      .Columns(16).Name = "unit_cost_tax_exc_last_rec"
      .Columns(16).HeaderText = "CostoUltimaEntrada"
      .Columns(16).DataPropertyName = "unit_cost_tax_exc_last_rec"
      .Columns(16).Width = 70
      .Columns(16).ReadOnly = True
      .Columns(17).Name = "date_add"
      .Columns(17).HeaderText = "FechaCreacion"
      .Columns(17).DataPropertyName = "date_add"
      .Columns(17).Width = 70
      .Columns(17).ReadOnly = True
      .Columns(18).Name = "invoice_nbr"
      .Columns(18).HeaderText = "#Factura"
      .Columns(18).DataPropertyName = "invoice_nbr"
      .Columns(18).Width = 70
      .Columns(18).ReadOnly = True
      .Columns(19).Name = "purchase_order_detail_id"
      .Columns(19).HeaderText = "Linea"
      .Columns(19).DataPropertyName = "purchase_order_detail_id"
      .Columns(19).Width = 70
      .Columns(19).ReadOnly = True
      ' The hidden line id column is still part of Columns, so the export writes it too.
      .Columns(19).Visible = False
      .Columns(20).Name = "paynote_id"
      .Columns(20).HeaderText = "NotaPago"
      .Columns(20).DataPropertyName = "paynote_id"
      .Columns(20).Width = 25
      .Columns(20).ReadOnly = True
      .Columns(20).Visible = True
      .Columns(21).Name = "tracking_number"
      .Columns(21).HeaderText = "NoGuia"
      .Columns(21).DataPropertyName = "tracking_number"
      .Columns(21).Width = 70
      .Columns(21).ReadOnly = True
      .Columns(22).Name = "operator_name"
      .Columns(22).HeaderText = "Operador"
      .Columns(22).DataPropertyName = "operator_name"
      .Columns(22).Width = 70
      .Columns(22).ReadOnly = True

      ' Binding happens after the columns are set up so each one picks up its DataPropertyName.
      .DataSource = _ds_orderlist.Tables(0)
      .AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
      MDIParent1.MDIMessage_lbl.Text = "..."
    End With


  End Sub

  Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
    ' Every grid row is ticked, including rows whose checkbox CellFormatting made read-only.
    For index = 0 To DataGridView1.Rows.Count - 1
      DataGridView1.Rows(index).Cells("chk").Value = True
    Next
  End Sub

  Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
    For index = 0 To DataGridView1.Rows.Count - 1
      DataGridView1.Rows(index).Cells("chk").Value = False
    Next
  End Sub

  Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
    Dim _dt As DateTime = DateTime.Now
    Dim _directory As String = "\MerchantExportRALVENOR"
    ' The folder is created on first use; CreateDirectory is only reached when it is missing.
    If Not System.IO.Directory.Exists(_directory) Then System.IO.Directory.CreateDirectory(_directory)
    ' The file name carries the full date and time to the second, and File.CreateText replaces any
    ' file already there.
    Dim _file_name As System.IO.StreamWriter = System.IO.File.CreateText(_directory + "\bitacora_compras_" + _dt.ToString("yyyyMMdd_HHmmss") + ".txt")
    Dim _delimiter = ";"
    Dim _data As String
    Dim _data_temp As String
    ' This is the last column index, used both as the loop bound and to leave the delimiter off
    ' after the final field.
    Dim _total_columns = DataGridView1.Columns.Count - 1
    Dim _line_headers As String = ""
    Dim _write_headers As Boolean = True

    If _write_headers = True Then
      For i = 0 To _total_columns
        ' The header line uses the column Names, including "chk" and the hidden line id column,
        ' with any semicolon stripped.
        _line_headers += (Replace(DataGridView1.Columns(i).Name, _delimiter, "") & IIf(i < _total_columns, _delimiter, ""))
      Next
      _file_name.WriteLine(_line_headers)
    End If

    '--READER FOR EACH ROW
    For i = 0 To DataGridView1.Rows.Count - 1
      ' Only ticked rows are written; an untouched checkbox cell holds Nothing, which CBool turns
      ' into False.
      If CBool(DataGridView1.Rows(i).Cells(0).Value) Then
        _data = "" 'Reset data after new row
        '--READER FOR EACH CELL IN EACH ROW
        For j = 0 To _total_columns
          If IsDBNull(DataGridView1.Rows(i).Cells(j).Value) Or IsNothing(DataGridView1.Rows(i).Cells(j).Value) Then
            ' Empty or database-null cells are written as "NA" so every line keeps the same number
            ' of fields.
            _data += (Replace("NA", _delimiter, "") & IIf(j < _total_columns, _delimiter, ""))
          Else
            _data_temp = DataGridView1.Rows(i).Cells(j).Value.ToString()
            ' Carriage returns and line feeds are removed so each grid row stays on one line of
            ' the file, and semicolons are removed from values so they cannot split a field.
            _data_temp = _data_temp.Replace(ControlChars.Cr, "")
            _data_temp = _data_temp.Replace(ControlChars.Lf, "")
            _data += (Replace(_data_temp, _delimiter, "") & IIf(j < _total_columns, _delimiter, ""))
          End If
        Next
        _file_name.WriteLine(_data)
      End If
    Next
    ' Closing the writer flushes the buffered lines to disk before the folder is opened.
    _file_name.Close()
    MsgBox("Se exporto correctamente")
    ' On Unix the folder is opened with xdg-open after turning the backslashes into slashes;
    ' elsewhere Process.Start opens the folder path directly.
    If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & _directory.Replace("\", "/") & """") Else Process.Start(_directory)
  End Sub

  Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
    ' Header cells have a negative row index and are skipped.
    If e.RowIndex < 0 Then Exit Sub
    Dim _payn_id As Integer
    ' A database-null pay note counts as 0, meaning the line has no pay note.
    If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("paynote_id").Value) Or DataGridView1.Columns("paynote_id") Is Nothing Then
      _payn_id = 0
    Else
      _payn_id = CInt(DataGridView1.Rows(e.RowIndex).Cells("paynote_id").Value)
    End If
    If _payn_id <> 0 Then
      ' Lines that already have a pay note get a read-only checkbox and a grey background, so the
      ' user cannot tick them by clicking; rows without one are set back to editable and white,
      ' since this handler runs again each time a cell is formatted.
      DataGridView1.Rows(e.RowIndex).Cells("chk").ReadOnly = True
      DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Gainsboro
    Else
      DataGridView1.Rows(e.RowIndex).Cells("chk").ReadOnly = False
      DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
    End If
  End Sub
End Class
