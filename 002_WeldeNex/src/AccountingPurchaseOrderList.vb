' Lists purchase-order lines for accounting, lets the user filter them, act on checked lines in
' bulk, and export checked lines to a text file. Load fills the supplier and status combos, each
' with a 0 placeholder row. _Search reads those combos, the date pickers and the search box to
' build one SQL string over two joined views, then rebuilds the grid columns and binds the result.
' Button2 turns checked lines into pay notes or marks their sale orders delivered, then calls
' _Search again so the grid shows the new state. CellFormatting greys and locks the checkbox of
' any line that already has a pay note, a rule Button2 also checks itself.
Imports MySql.Data.MySqlClient
Public Class AccountingPurchaseOrderList
    Private Sub AccountingPurchaseOrderList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' _cmd_supp is reused for both lookups. Each query overwrites CommandText and no
        ' parameters are added, so nothing carries over from the first query to the second.
        Dim _cmd_supp As New MySqlCommand
        ' The UNION adds a row with id 0 so the combo can show that no supplier is chosen; _Search
        ' skips the supplier filter when the selected value is 0. Only active suppliers are
        ' listed, sorted by the second column, the name.
        _cmd_supp.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        Dim ds_supplier_list = ModelMain._GetDataSet(_cmd_supp, "ds_supplier_list")
        With CBSupplier_id
            .DataSource = ds_supplier_list.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            ' Index 0 selects the first row of the name-sorted table.
            .SelectedIndex = 0
        End With
        ' Purchase-line status filter; 0 is the placeholder meaning all statuses.
        _cmd_supp.CommandText = "SELECT 0 AS 'purchase_order_status_id', '--Todos--' AS 'status_name' UNION SELECT purchase_order_status_id, status_name FROM purchase_order_status ORDER BY 1"
        Dim ds_status_list = ModelMain._GetDataSet(_cmd_supp, "ds_status_list")
        With StatusIdCB
            .DataSource = ds_status_list.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "purchase_order_status_id"
            ' ORDER BY 1 sorts by the id column, so the 0 placeholder sits ahead of any positive
            ' status id.
            .SelectedIndex = 0
        End With
        ' The default range runs from today to tomorrow, so the two date strings differ and
        ' _Search takes the range branch rather than the LIKE branch.
        DateTimePicker1.Value = Date.Now.AddDays(0)
        DateTimePicker2.Value = Date.Now.AddDays(1)
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The search button only runs _Search. Button2 also calls _Search after a bulk action to
        ' reload the grid.
        _Search()
    End Sub
    ''' <summary>
    ''' Builds the query from the current controls, runs it through ModelMain._GetDataSet and
    ''' rebuilds the grid from scratch on each call. Filters are appended as " AND ..." clauses
    ''' after WHERE 1=1, so any subset of them can be added in any order without tracking whether a
    ''' WHERE already exists.
    ''' </summary>
    Sub _Search()
        Dim D1 = Convert.ToDateTime(DateTimePicker1.Text)
        ' The yyyy-MM-dd form has fixed-width, zero-padded fields, so comparing two such strings
        ' with > orders them as dates. For example, a day ending -09 sorts before one ending -10
        ' because '0' is less than '1'.
        Dim Ds1 = String.Format("{0:yyyy-MM-dd}", D1)
        Dim D2 = Convert.ToDateTime(DateTimePicker2.Text)
        Dim Ds2 = String.Format("{0:yyyy-MM-dd}", D2)
        ' SelectedValue is the ValueMember id from the lookup table. Its text is converted to
        ' Integer implicitly, and 0 means the placeholder row.
        Dim _SupplierId As Integer = CBSupplier_id.SelectedValue.ToString
        Dim _StatusId As Integer = StatusIdCB.SelectedValue.ToString
        Dim _PurchaseType As Integer
        ' ChannelStatusCB and PayNotesCB hold fixed text items, and SelectedItem is Nothing when
        ' no item is picked.
        Dim _ChannelStatus As String = ChannelStatusCB.SelectedItem
        Dim _Search = SearchTxt.Text
        Dim _PayNotes As String = PayNotesCB.SelectedItem

        Dim _cmd As New MySqlCommand
        ' Clearing the columns first matters because the steps below set a fixed column count and
        ' insert a checkbox column; without the clear, each search would stack another set of
        ' columns.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        ' Every path that returns control to the user below sets this label back to "...".
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        ' Each purchase-order line from the first view joins a sale-order line only when both the
        ' channel order number and the purchase order id (matched against b.flag) agree. Lines
        ' with no match keep NULLs in the b columns, such as sale_order_id and tracking_number.
        _cmd.CommandText = "SELECT a.purchase_order_id,a.status_name,a.purchase_type_name,a.linio_order_number,a.product_id,a.seller_sku,a.product_name,a.supplier_name,a.quantity,a.quantity_rec,a.unit_cost_tax_inc,a.unit_cost_tax_exc,a.discount,a.date_add,a.invoice_nbr,a.invoice_amount,a.purchase_order_detail_id,b.shipping_status AS channel_status, a.codebar, a.paynote_id, a.supplier_id, b.sale_order_id, b.sale_order_detail_id, b.tracking_number FROM v_getPurchaseOrderDetailByPOID2 as a LEFT JOIN v_getSaleOrderDetailList2 AS b ON (a.linio_order_number = b.reference_order_number) AND (a.purchase_order_id = b.flag) WHERE 1=1 "

        ' Search text of four or more characters adds the search filter; shorter text is ignored.
        If Len(_Search) > 3 Then
            ' Example: "F100,F200" becomes @invoice0 = "F100" and @invoice1 = "F200" for the
            ' invoice IN list. @search keeps the whole "F100,F200" for the exact-match columns. A
            ' single value with no comma yields one invoice parameter equal to @search.
            Dim delimitedValues As String() = _Search.Split(","c)
            Dim invoiceParams As New List(Of String)
            For iValue = 0 To delimitedValues.Length - 1
                invoiceParams.Add("@invoice" & iValue)
                _cmd.Parameters.AddWithValue("@invoice" & iValue, delimitedValues(iValue))
            Next
            _cmd.Parameters.AddWithValue("@search", _Search)
            _cmd.CommandText += " And (a.purchase_order_id = @search OR a.product_id = @search OR a.product_name = @search OR a.seller_sku = @search OR a.linio_order_number = @search OR a.invoice_nbr in (" & String.Join(",", invoiceParams) & ") )"
        End If
        'check if filter by date is checked or not
        If chb_FilterByDate.Checked = True Then
            ' The order check runs only when date filtering is on. On a reversed range both
            ' pickers reset to today and the search stops before any query. The grid was already
            ' cleared, and the status label is set back.
            If Ds1 > Ds2 Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If
        Else
            ' "0" is a sentinel read by the date filter below: when either value is "0", no date
            ' clause is added.
            Ds1 = "0"
            Ds2 = "0"
        End If
        ' The ids come from typed Integer variables, so only digits are appended to the SQL.
        If (_SupplierId <> 0) Then
            _cmd.CommandText += " AND (a.supplier_id = " & _SupplierId & ")"
        End If
        If (_StatusId <> 0) Then
            _cmd.CommandText += " AND (a.purchase_order_status_id = " & _StatusId & ")"
        End If
        If (_PurchaseType <> 0) Then
            _cmd.CommandText += " AND (a.purchase_type = " & _PurchaseType & ")"
        End If
        If Len(_ChannelStatus) > 0 Or Not IsNothing(_ChannelStatus) Then
            If _ChannelStatus <> "Todos" Then
                _cmd.CommandText += " AND (b.ml_shipping_status = '" & _ChannelStatus & "')"
            End If
        End If
        If Len(_PayNotes) > 0 Or Not IsNothing(_PayNotes) Then
            ' ConNotaPago keeps lines with a positive pay note id, and SinNotaPago keeps lines
            ' with none (NULL or 0); any other item adds nothing.
            If _PayNotes = "ConNotaPago" Then
                _cmd.CommandText += " AND (a.paynote_id >0)"
            ElseIf _PayNotes = "SinNotaPago" Then
                _cmd.CommandText += " AND (a.paynote_id is null or a.paynote_id = 0)"
            End If
        End If
        If Ds1 <> "0" And Ds2 <> "0" Then
            ' Equal dates match any date_add whose text contains that day. Different dates match
            ' from the start of the first day through the end of the last day.
            If Ds1 = Ds2 Then
                _cmd.CommandText += " AND (a.date_add like '%" & Ds1 & "%')"
            Else
                ' Example: if Ds1 is the 3rd and Ds2 the 5th, the upper bound becomes midnight of
                ' the 6th, so rows stamped late on the 5th still match.
                _cmd.CommandText += " AND (a.date_add >= '" & Ds1 & "' AND a.date_add < DATE_ADD('" & Ds2 & "', INTERVAL 1 DAY))"
            End If
        End If
        ' Results come back oldest first by creation time.
        _cmd.CommandText += " ORDER BY date_add"
        Dim _ds As DataSet = ModelMain._GetDataSet(_cmd, "ds_orderlist")

        Dim cuenta As Integer = _ds.Tables(0).Rows.Count
        ' With no rows, the grid stays as it was cleared at the start of the call, and only a
        ' message is shown.
        If cuenta <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & cuenta & " registros"
            DataGridView1.AutoGenerateColumns = False
            ' AutoGenerateColumns is off, so only the columns configured here appear. ColumnCount
            ' creates 24 unbound columns at indexes 0 to 23, and inserting the checkbox at 0
            ' shifts them to 1 to 24, which is why the settings below run up to index 24. Each
            ' DataPropertyName must match a column name in the SELECT, or that column stays empty.
            DataGridView1.ColumnCount = 24
            'Add checkbox column
            Dim _chkColumn As New DataGridViewCheckBoxColumn()
            With _chkColumn
                .HeaderText = ""
                .Width = 25
                ' Button2, the select links, the export and CellFormatting all find the checkbox
                ' by the name "chk", and the export also reads it as cell 0.
                .Name = "chk"
            End With
            DataGridView1.Columns.Insert(0, _chkColumn)
            DataGridView1.Columns(1).Name = "purchase_order_id"
            DataGridView1.Columns(1).HeaderText = "#PO_iD"
            DataGridView1.Columns(1).DataPropertyName = "purchase_order_id"
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(2).Name = "status_name"
            DataGridView1.Columns(2).HeaderText = "EstatusLinea"
            DataGridView1.Columns(2).DataPropertyName = "status_name"
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).Width = 70
            DataGridView1.Columns(3).Name = "purchase_type_name"
            DataGridView1.Columns(3).HeaderText = "TipoCompra"
            DataGridView1.Columns(3).DataPropertyName = "purchase_type_name"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(3).Resizable = DataGridViewTriState.True
            DataGridView1.Columns(4).Name = "linio_order_number"
            DataGridView1.Columns(4).HeaderText = "OrdenCanal"
            DataGridView1.Columns(4).DataPropertyName = "linio_order_number"
            DataGridView1.Columns(4).ReadOnly = True
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(4).Resizable = DataGridViewTriState.True
            DataGridView1.Columns(5).Name = "channel_status"
            DataGridView1.Columns(5).HeaderText = "EstatusCanal"
            DataGridView1.Columns(5).DataPropertyName = "channel_status"
            DataGridView1.Columns(5).ReadOnly = True
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(5).Resizable = DataGridViewTriState.True
            DataGridView1.Columns(6).Name = "product_id"
            DataGridView1.Columns(6).HeaderText = "SKU"
            DataGridView1.Columns(6).DataPropertyName = "product_id"
            DataGridView1.Columns(6).Width = 50
            DataGridView1.Columns(6).ReadOnly = True
            DataGridView1.Columns(7).Name = "seller_sku"
            DataGridView1.Columns(7).HeaderText = "SellerSku"
            DataGridView1.Columns(7).DataPropertyName = "seller_sku"
            DataGridView1.Columns(7).Width = 70
            DataGridView1.Columns(7).ReadOnly = True
            DataGridView1.Columns(8).Name = "product_name"
            DataGridView1.Columns(8).HeaderText = "Item"
            DataGridView1.Columns(8).DataPropertyName = "product_name"
            DataGridView1.Columns(8).ReadOnly = True
            DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(8).Resizable = DataGridViewTriState.True
            DataGridView1.Columns(9).Name = "supplier_name"
            DataGridView1.Columns(9).HeaderText = "Proveedor"
            DataGridView1.Columns(9).DataPropertyName = "supplier_name"
            DataGridView1.Columns(9).ReadOnly = True
            DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(9).Resizable = DataGridViewTriState.True
            DataGridView1.Columns(10).Name = "quantity"
            DataGridView1.Columns(10).HeaderText = "Cant"
            DataGridView1.Columns(10).DataPropertyName = "quantity"
            DataGridView1.Columns(10).Width = 30
            DataGridView1.Columns(10).ReadOnly = True
            DataGridView1.Columns(11).Name = "quantity_rec"
            DataGridView1.Columns(11).HeaderText = "CantRec."
            DataGridView1.Columns(11).DataPropertyName = "quantity_rec"
            DataGridView1.Columns(11).Width = 30
            DataGridView1.Columns(11).ReadOnly = True
            DataGridView1.Columns(12).Name = "unit_cost_tax_inc"
            DataGridView1.Columns(12).HeaderText = "CostoU(c/IVA)"
            DataGridView1.Columns(12).DataPropertyName = "unit_cost_tax_inc"
            DataGridView1.Columns(12).Width = 70
            DataGridView1.Columns(12).ReadOnly = True
            DataGridView1.Columns(13).Name = "unit_cost_tax_exc"
            DataGridView1.Columns(13).HeaderText = "CostoU(s/IVA)"
            DataGridView1.Columns(13).DataPropertyName = "unit_cost_tax_exc"
            DataGridView1.Columns(13).Width = 70
            DataGridView1.Columns(13).ReadOnly = True
            DataGridView1.Columns(14).Name = "discount"
            DataGridView1.Columns(14).HeaderText = "Descuento"
            DataGridView1.Columns(14).DataPropertyName = "discount"
            DataGridView1.Columns(14).Width = 70
            DataGridView1.Columns(14).ReadOnly = True
            DataGridView1.Columns(15).Name = "date_add"
            DataGridView1.Columns(15).HeaderText = "FechaCreacion"
            DataGridView1.Columns(15).DataPropertyName = "date_add"
            DataGridView1.Columns(15).Width = 70
            DataGridView1.Columns(15).ReadOnly = True
            DataGridView1.Columns(16).Name = "invoice_nbr"
            DataGridView1.Columns(16).HeaderText = "#Factura"
            DataGridView1.Columns(16).DataPropertyName = "invoice_nbr"
            DataGridView1.Columns(16).Width = 70
            DataGridView1.Columns(16).ReadOnly = True
            DataGridView1.Columns(17).Name = "invoice_amount"
            DataGridView1.Columns(17).HeaderText = "MontoFactura"
            DataGridView1.Columns(17).DataPropertyName = "invoice_amount"
            DataGridView1.Columns(17).Width = 70
            DataGridView1.Columns(17).ReadOnly = True
            DataGridView1.Columns(18).Name = "tracking_number"
            DataGridView1.Columns(18).HeaderText = "NoGuia"
            DataGridView1.Columns(18).DataPropertyName = "tracking_number"
            DataGridView1.Columns(18).Width = 70
            DataGridView1.Columns(18).ReadOnly = True
            DataGridView1.Columns(19).Name = "purchase_order_detail_id"
            DataGridView1.Columns(19).HeaderText = "Linea"
            DataGridView1.Columns(19).DataPropertyName = "purchase_order_detail_id"
            DataGridView1.Columns(19).Width = 70
            DataGridView1.Columns(19).ReadOnly = True
            ' Hidden columns still carry values: Button2 reads purchase_order_detail_id,
            ' sale_order_id, sale_order_detail_id and supplier_id from them by name.
            DataGridView1.Columns(19).Visible = False
            DataGridView1.Columns(20).Name = "codebar"
            DataGridView1.Columns(20).HeaderText = "codebar"
            DataGridView1.Columns(20).DataPropertyName = "codebar"
            DataGridView1.Columns(20).Width = 70
            DataGridView1.Columns(20).ReadOnly = True
            DataGridView1.Columns(20).Visible = False
            DataGridView1.Columns(21).Name = "paynote_id"
            DataGridView1.Columns(21).HeaderText = "NotaPago"
            DataGridView1.Columns(21).DataPropertyName = "paynote_id"
            DataGridView1.Columns(21).Width = 25
            DataGridView1.Columns(21).ReadOnly = True
            DataGridView1.Columns(21).Visible = True
            DataGridView1.Columns(22).Name = "sale_order_id"
            DataGridView1.Columns(22).HeaderText = "sale_order_id"
            DataGridView1.Columns(22).DataPropertyName = "sale_order_id"
            DataGridView1.Columns(22).Width = 25
            DataGridView1.Columns(22).ReadOnly = True
            DataGridView1.Columns(22).Visible = False
            DataGridView1.Columns(23).Name = "sale_order_detail_id"
            DataGridView1.Columns(23).HeaderText = "sale_order_detail_id"
            DataGridView1.Columns(23).DataPropertyName = "sale_order_detail_id"
            DataGridView1.Columns(23).Width = 25
            DataGridView1.Columns(23).ReadOnly = True
            DataGridView1.Columns(23).Visible = False
            DataGridView1.Columns(24).Name = "supplier_id"
            DataGridView1.Columns(24).HeaderText = "supplier_id"
            DataGridView1.Columns(24).DataPropertyName = "supplier_id"
            DataGridView1.Columns(24).Width = 25
            DataGridView1.Columns(24).ReadOnly = True
            DataGridView1.Columns(24).Visible = False
            ' Binding happens after the columns exist, so each row fills them through
            ' DataPropertyName.
            DataGridView1.DataSource = _ds.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
            MDIParent1.MDIMessage_lbl.Text = "..."
        End If
    End Sub

    ''' <summary>
    ''' Runs the action chosen in ActionMerchantCB on every checked grid row. CrearNotaPago refuses
    ''' to start if any checked line already has a pay note, then builds either one note for all
    ''' checked lines or one note per line; -&gt;delivered marks the linked sale orders delivered.
    ''' Both actions end by calling _Search, which reloads the pay note ids that CellFormatting uses
    ''' to lock rows.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim _res = MessageBox.Show("Esta apunto de realizar una accion masiva, ¿desea continuar?", "Aviso", MessageBoxButtons.YesNo)
        ' The dialog offers only Yes and No, so any answer other than No continues.
        If _res = DialogResult.No Then Exit Sub
        ' An action text other than the two handled below does nothing after the confirmation.
        Dim _action As String = ActionMerchantCB.SelectedItem
        Dim _id, _product_id, _purchase_order_id, _purchase_order_detail_id, _quantity, _sale_order_id, _sale_order_detail_id, _paynote_id, _supplier_id As Integer
        If _action = "CrearNotaPago" Then
            Dim _unitpriceinc, _unitpriceexc, _unitpricedisc As Object
            Dim _Supcode As String
            Dim _Supname As String
            Dim _cmd2 As New MySqlCommand
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' CBool of an unset checkbox cell (Nothing) is False, so rows that were never
                ' ticked are skipped.
                If CBool(row.Cells("chk").Value) = True Then
                    If IsDBNull(row.Cells("paynote_id").Value) Then
                        _paynote_id = 0
                    Else
                        _paynote_id = row.Cells("paynote_id").Value
                    End If
                    ' This check runs over all checked rows before any note is created, so one
                    ' line that is already paid stops the whole action with nothing written.
                    If _paynote_id <> 0 Then
                        MsgBox("Una de las lineas seleccionada ya tiene Nota de Pago asignada: ", MsgBoxStyle.Information, "Error")
                        Exit Sub
                    End If
                End If
            Next
            Dim result = MessageBox.Show("¿Desea crear nota de pago acumulada?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                ' The combined note carries the sum of unit_cost_tax_exc over the checked lines
                ' and an empty invoice code. The supplier is taken from the last checked line.
                ' With no line checked, no note is requested.
                Dim amount As Decimal = 0
                Dim _checkedCount As Integer = 0
                For Each row As DataGridViewRow In DataGridView1.Rows
                    If CBool(row.Cells("chk").Value) = True Then
                        ' Example: checked lines with unit_cost_tax_exc of 100 and 50 give an
                        ' amount of 150; quantity and discount do not enter the total.
                        amount += row.Cells("unit_cost_tax_exc").Value
                        _supplier_id = row.Cells("supplier_id").Value
                        _checkedCount += 1
                    End If
                Next
                If _checkedCount = 0 Then Exit Sub
                ' _addPayNote returns the new note id. A return of 0 is treated as failure, and
                ' then no lines are written.
                _id = ModelPayNotes._addPayNote(_supplier_id, amount, "")
                If _id <> 0 Then
                    For Each row As DataGridViewRow In DataGridView1.Rows
                        If CBool(row.Cells("chk").Value) = True Then
                            _product_id = row.Cells("product_id").Value
                            _Supcode = row.Cells("seller_sku").Value
                            _Supname = row.Cells("supplier_name").Value
                            _purchase_order_id = row.Cells("purchase_order_id").Value
                            _purchase_order_detail_id = row.Cells("purchase_order_detail_id").Value
                            _quantity = row.Cells("quantity").Value
                            _unitpriceinc = row.Cells("unit_cost_tax_inc").Value
                            _unitpriceexc = row.Cells("unit_cost_tax_exc").Value
                            _unitpricedisc = row.Cells("discount").Value
                            Dim _linio_order_number As String = row.Cells("linio_order_number").Value
                            'can be null
                            If IsDBNull(row.Cells("sale_order_id").Value) Then
                                _sale_order_id = 0
                                _sale_order_detail_id = 0
                            Else
                                _sale_order_id = row.Cells("sale_order_id").Value
                                _sale_order_detail_id = row.Cells("sale_order_detail_id").Value
                            End If

                            ' Each checked row becomes one line of note _id, carrying the row's
                            ' prices, order ids and supplier data. The sale order ids are 0 when
                            ' the row had no linked sale line.
                            ModelPayNotes._addPayNoteLine(_id, _product_id, _quantity, _unitpriceinc, _unitpriceexc, _purchase_order_id, _purchase_order_detail_id, _linio_order_number, _unitpricedisc, _sale_order_id, _sale_order_detail_id, _supplier_id, _Supcode, _Supname)
                            ' Stamping paynote_id on the purchase line is what later makes
                            ' CellFormatting grey and lock that row, and what makes this action
                            ' reject it.
                            _cmd2.CommandText = "UPDATE purchase_order_detail SET paynote_id = " & _id & " WHERE purchase_order_id = " & _purchase_order_id & " AND purchase_order_detail_id = " & _purchase_order_detail_id
                            ModelMain._InsertUpdateData(_cmd2)
                        End If
                    Next
                    MsgBox("Las lineas seleccionadas fueron agregadas a la Nota de Pago: " & _id, MsgBoxStyle.Information, "Proceso Terminado")
                    ' _Search reloads the grid, so the checkbox ticks are dropped and the new pay
                    ' note ids show.
                    _Search()
                Else
                    MsgBox("No se pudo generar Nota de Pago")
                End If
            Else
                Dim _amount As Decimal = 0
                For Each row As DataGridViewRow In DataGridView1.Rows
                    If CBool(row.Cells("chk").Value) = True Then
                        ' Here each note's amount is only that line's unit_cost_tax_exc, and its
                        ' invoice code is the line's invoice_nbr or an empty string.
                        _amount = row.Cells("unit_cost_tax_exc").Value
                        _supplier_id = row.Cells("supplier_id").Value
                        Dim _invoice_code As String
                        If IsDBNull(row.Cells("invoice_nbr").Value) Or IsNothing(row.Cells("invoice_nbr").Value) Then
                            _invoice_code = ""
                        Else
                            _invoice_code = row.Cells("invoice_nbr").Value
                        End If
                        ' If a note fails (id 0), a message is shown for that row and the loop
                        ' moves on to the next checked row.
                        _id = ModelPayNotes._addPayNote(_supplier_id, _amount, _invoice_code)
                        If _id <> 0 Then
                            _product_id = row.Cells("product_id").Value
                            _Supcode = row.Cells("seller_sku").Value
                            _Supname = row.Cells("supplier_name").Value
                            _purchase_order_id = row.Cells("purchase_order_id").Value
                            _purchase_order_detail_id = row.Cells("purchase_order_detail_id").Value
                            _quantity = row.Cells("quantity").Value
                            _unitpriceinc = row.Cells("unit_cost_tax_inc").Value
                            _unitpriceexc = row.Cells("unit_cost_tax_exc").Value
                            _unitpricedisc = row.Cells("discount").Value
                            Dim _linio_order_number As String = row.Cells("linio_order_number").Value
                            'can be null
                            If IsDBNull(row.Cells("sale_order_id").Value) Then
                                _sale_order_id = 0
                                _sale_order_detail_id = 0
                            Else
                                _sale_order_id = row.Cells("sale_order_id").Value
                                _sale_order_detail_id = row.Cells("sale_order_detail_id").Value
                            End If
                            ModelPayNotes._addPayNoteLine(_id, _product_id, _quantity, _unitpriceinc, _unitpriceexc, _purchase_order_id, _purchase_order_detail_id, _linio_order_number, _unitpricedisc, _sale_order_id, _sale_order_detail_id, _supplier_id, _Supcode, _Supname)
                            _cmd2.CommandText = "UPDATE purchase_order_detail SET paynote_id = " & _id & " WHERE purchase_order_id = " & _purchase_order_id & " AND purchase_order_detail_id = " & _purchase_order_detail_id
                            ModelMain._InsertUpdateData(_cmd2)
                        Else
                            MsgBox("No se pudo generar Nota de Pago")
                        End If
                    End If
                Next
                ' The message reports _id as the last checked row left it. With one note per row,
                ' earlier note ids are not listed, and with no checked row the message shows 0.
                MsgBox("Las lineas seleccionadas fueron agregadas a la Nota de Pago: " & _id, MsgBoxStyle.Information, "Proceso Terminado")
                _Search()
            End If
        ElseIf _action = "->delivered" Then
            Dim result = MessageBox.Show("¿Desea cambiar el estatus a Entregado?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                Dim _cmd2 As New MySqlCommand
                Dim _sale_order_id_ As Integer
                For Each row As DataGridViewRow In DataGridView1.Rows
                    ' Rows without a linked sale order are skipped. Several lines of the same sale
                    ' order each send the same update, which leaves the same result.
                    If CBool(row.Cells("chk").Value) = True AndAlso Not IsDBNull(row.Cells("sale_order_id").Value) Then
                        _sale_order_id_ = row.Cells("sale_order_id").Value
                        ' The whole sale order header is set to delivered, not just the one line.
                        _cmd2.CommandText = "UPDATE sale_order_header SET shipping_status = 'delivered' WHERE sale_order_id = " & _sale_order_id_
                        ModelMain._InsertUpdateData(_cmd2)
                    End If
                Next
                MsgBox("El proceso termino con exito", MsgBoxStyle.Information, "Aviso")
                _Search()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ticks only rows whose paynote_id is NULL; rows with a pay note, or with a paynote_id of 0,
    ''' are left as they are.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        For Each row As DataGridViewRow In DataGridView1.Rows
            If IsDBNull(row.Cells("paynote_id").Value) Then
                row.Cells("chk").Value = True
            End If
        Next
    End Sub

    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' Clears the checkbox on every row, including locked ones, because setting Value in
            ' code is not limited by ReadOnly.
            row.Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Exports the grid as a semicolon-separated text file: one header line of column names, then
    ''' one line per checked row, including the chk column itself.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim fechahora = DateTime.Now
        ' On Windows a path starting with a backslash is rooted at the current drive. The folder
        ' is created on first use.
        Dim myPath = "\MerchantExportRALVENOR"
        If System.IO.Directory.Exists(myPath) = False Then
            System.IO.Directory.CreateDirectory(myPath)
        End If
        Dim file As System.IO.StreamWriter
        ' The name joins the zero-padded year, month, day, hour, minute and second. CreateText
        ' replaces an existing file, so only exports in the same second overwrite each other.
        file = System.IO.File.CreateText(myPath & "\bitacora_compras_" & fechahora.ToString("yyyyMMddHHmmss") & ".txt")
        Dim delimiter = ";"
        ' Obtener datos de las columnas
        Dim iTotCols As Integer
        ' iTotCols is the last column index, so the delimiter is added after every column except
        ' the last.
        iTotCols = DataGridView1.Columns.Count - 1
        Dim result As String = ""
        ' Crear columnas
        Dim c0 As Boolean = True
        ' c0 is set True just above, so the header line is always written.
        If c0 = True Then
            For iCol = 0 To iTotCols
                ' Semicolons are removed from names and values so that they cannot split a field.
                result += Replace(DataGridView1.Columns(iCol).Name, delimiter, "") & IIf(iCol < iTotCols, delimiter, "")
            Next iCol
            file.WriteLine(result)
        End If
        ' Obtener datos de las filas
        For iRow = 0 To DataGridView1.Rows.Count - 1
            ' Cell 0 is the chk column that _Search inserts.
            If CBool(DataGridView1.Rows(iRow).Cells(0).Value) = True Then
                result = ""
                For iCol = 0 To iTotCols
                    If IsDBNull(DataGridView1.Rows(iRow).Cells(iCol).Value) Or IsNothing(DataGridView1.Rows(iRow).Cells(iCol).Value) Then
                        ' Empty cells (DBNull or Nothing) are written as NA.
                        result += Replace("NA", delimiter, "") & IIf(iCol < iTotCols, delimiter, "")
                    Else
                        result += Replace(DataGridView1.Rows(iRow).Cells(iCol).Value.ToString, delimiter, "") & IIf(iCol < iTotCols, delimiter, "")
                    End If
                Next iCol
                file.WriteLine(result)
            End If
        Next
        ' Closing flushes the writer, and the file is complete only after this call.
        file.Close()
        MsgBox("Se exporto correctamente")
        ' On Unix the folder is opened with xdg-open after its backslashes are turned into
        ' slashes; elsewhere Process.Start opens the folder itself.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & myPath.Replace("\", "/") & """") Else System.Diagnostics.Process.Start(myPath)
    End Sub

    ''' <summary>
    ''' Runs for each cell as it is formatted, so the row state follows the current paynote_id after
    ''' every bind. RowIndex -1 is the header row and is skipped.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        If e.RowIndex >= 0 Then
            Dim _paynoteId As Integer
            ' A NULL pay note counts as 0, meaning an unpaid line.
            If IsDBNull(DataGridView1.Rows(e.RowIndex).Cells("paynote_id").Value) Or DataGridView1.Columns("paynote_id") Is Nothing Then
                _paynoteId = 0
            Else
                _paynoteId = DataGridView1.Rows(e.RowIndex).Cells("paynote_id").Value
            End If

            If _paynoteId <> 0 Then
                ' A row with a pay note gets a read-only checkbox and a grey background so the
                ' user cannot tick it for another pay note. Other rows are set back to editable
                ' and white explicitly, since these settings stay on a row until they are changed.
                DataGridView1.Rows(e.RowIndex).Cells("chk").ReadOnly = True
                DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Gainsboro
            Else
                DataGridView1.Rows(e.RowIndex).Cells("chk").ReadOnly = False
                DataGridView1.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
            End If
        End If

    End Sub
End Class
