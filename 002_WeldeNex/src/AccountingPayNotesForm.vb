' Shows and edits one pay note. On load it fills the status list and, when a pay note id is
' already in its box, reads the header and the detail lines from MySQL views into text boxes and a
' grid. Users can add purchase-order lines, delete lines, and edit unit cost or discount. Every
' change recalculates the total through _Totals, which also writes it to paynote_header. Saving
' with status 3 requires an invoice number, PDF and XML files and a positive total. It then stores
' the invoice, registers an account payable and sets the status last. LoadLbl acts as a flag so
' that status-combo events only change the controls after the initial load has finished.
Imports MySql.Data.MySqlClient
Public Class AccountingPayNotesForm
    ''' <summary>
    ''' The pay note id must already be in PayNoteIdTxt before the form loads (a value of 0 loads
    ''' nothing). The combo is bound before LoadLbl is set to 1, so the SelectedValueChanged events
    ''' raised by binding do not toggle any controls.
    ''' </summary>
    Private Sub AccountingPayNotesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmdSupplierList As New MySqlCommand
        ' The placeholder row with id 0 is joined to the real statuses, and ORDER BY 2 sorts by
        ' name. SelectedIndex 0 then selects the first row in that sort order.
        cmdSupplierList.CommandText = "SELECT 0 as 'status_id', '--Elija una opcion--' as 'status_name' UNION SELECT status_id, status_name FROM paynote_status ORDER BY 2"
        Dim ds_supplier_list As DataSet = _GetDataSet(cmdSupplierList, "ds_supplier_list")
        With PayNoteStatusCB
            .DataSource = ds_supplier_list.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "status_id"
            .SelectedIndex = 0
        End With
        ' The header is loaded before the detail because the header resets the total box to 0.
        ' _loadPayNoteDetail then overwrites it through _Totals. If the note has no lines, the
        ' total stays 0 and a later save as status 3 is rejected.
        If PayNoteIdTxt.Text <> 0 Then
            _loadPayNoteHeaderInfo(PayNoteIdTxt.Text)
            _loadPayNoteDetail(PayNoteIdTxt.Text)
            LoadLbl.Text = 1
        End If
    End Sub

    ''' <summary>
    ''' Reads the first row returned for this id from mu_v_paynote_header into the header boxes. The
    ''' rest of the form reads PayNoteStatusIdTxt and SupplierIdTxt later, when deleting lines and
    ''' adding purchase orders.
    ''' </summary>
    Public Sub _loadPayNoteHeaderInfo(paynote_id)
        Dim CmdHead As New MySqlCommand
        CmdHead.CommandText = "SELECT * FROM mu_v_paynote_header as a WHERE paynote_id = @paynote_id"
        CmdHead.Parameters.AddWithValue("@paynote_id", paynote_id)
        Dim ds_paynote_header_info As DataSet = _GetDataSet(CmdHead, "paynote_header_info")
        SupplierNameTxt.Text = ds_paynote_header_info.Tables(0).Rows(0)("supplier_name")
        SupplierIdTxt.Text = ds_paynote_header_info.Tables(0).Rows(0)("supplier_id")

        ' A null comment becomes an empty string, so that saving does not write text copied from a
        ' null.
        If IsDBNull(ds_paynote_header_info.Tables(0).Rows(0)("comments")) Then
            CommentsTXT.Text = ""
        Else
            CommentsTXT.Text = ds_paynote_header_info.Tables(0).Rows(0)("comments")
        End If

        DateCreatedTXT.Text = ds_paynote_header_info.Tables(0).Rows(0)("date_created").ToString
        StatusNameTXT.Text = ds_paynote_header_info.Tables(0).Rows(0)("status_name")
        ExtendedCostTaxExcTXT.Text = 0
        ' PayNoteStatusIdTxt keeps the status as stored in the database. The grid delete handler
        ' checks this value, not the combo, so the lock does not depend on what the user has
        ' selected.
        PayNoteStatusIdTxt.Text = ds_paynote_header_info.Tables(0).Rows(0)("current_status_id").ToString
        ' A status 3 (invoiced) note becomes read-only. The invoice fields are locked, the saved
        ' invoice number is shown, and the combo and all four buttons are disabled, so no further
        ' save, add or file pick is possible.
        If ds_paynote_header_info.Tables(0).Rows(0)("current_status_id").ToString = 3 Then
            InvoicePDFPathTxt.ReadOnly = True
            InvoicePDFPathTxt.Text = ""
            InvoiceXMLPathTxt.ReadOnly = True
            InvoiceXMLPathTxt.Text = ""
            InvoiceNbrTxt.ReadOnly = True
            InvoiceNbrTxt.Text = ds_paynote_header_info.Tables(0).Rows(0)("invoice_nbr").ToString
            PayNoteStatusCB.Enabled = False
            InvoiceDateTxt.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch on every call, so it can be used both for the first load and
    ''' for refreshing after an add or delete. With no rows it only shows a message and leaves
    ''' whatever the grid already held.
    ''' </summary>
    Public Sub _loadPayNoteDetail(paynote_id)
        Dim CmdDetail As New MySqlCommand

        CmdDetail.CommandText = "SELECT * FROM mu_v_paynote_detail WHERE paynote_id = @paynote_id"
        CmdDetail.Parameters.AddWithValue("@paynote_id", paynote_id)
        Dim ds_orderlist As DataSet = _GetDataSet(CmdDetail, "ds_orderlist")
        Dim items As Integer = ds_orderlist.Tables(0).Rows.Count

        If items <= 0 Then
            GroupBox3.Text = "Resultado: 0"
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox3.Text = "Resultado: " & items & " registros"
            ' With auto-generation off, only the columns defined below appear. Clearing the data
            ' source and the columns first avoids duplicate columns on a reload.
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.DataSource = Nothing
            DataGridView1.Columns.Clear()
            ' 18 text columns are created here, and the checkbox is inserted at position 0 below.
            ' That shifts them to indices 1 through 18. CellEndEdit depends on cost_tax_exc being
            ' index 12 and discount being index 13.
            DataGridView1.ColumnCount = 18


            Dim w2 As New DataGridViewCheckBoxColumn()
            w2.HeaderText = ""
            w2.Width = 25
            w2.Name = "chk"
            DataGridView1.Columns.Insert(0, w2)

            ' Each DataPropertyName must match a column name from mu_v_paynote_detail. Other
            ' handlers read cells by these Name values, so renaming one here breaks those lookups.
            DataGridView1.Columns(1).Name = "paynote_id"
            DataGridView1.Columns(1).HeaderText = "#Nota_iD"
            DataGridView1.Columns(1).DataPropertyName = "paynote_id"
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(2).Name = "purchase_order_id"
            DataGridView1.Columns(2).HeaderText = "#PO_iD"
            DataGridView1.Columns(2).DataPropertyName = "purchase_order_id"
            DataGridView1.Columns(2).Width = 60
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(3).Name = "purchase_status_name"
            DataGridView1.Columns(3).HeaderText = "EstatusLinea"
            DataGridView1.Columns(3).DataPropertyName = "purchase_status_name"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).Width = 70
            DataGridView1.Columns(4).Name = "purchase_type_name"
            DataGridView1.Columns(4).HeaderText = "TipoCompra"
            DataGridView1.Columns(4).DataPropertyName = "purchase_type_name"
            DataGridView1.Columns(4).ReadOnly = True
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(4).Resizable = DataGridViewTriState.True
            DataGridView1.Columns(5).Name = "reference_order_number"
            DataGridView1.Columns(5).HeaderText = "OrdenCanal"
            DataGridView1.Columns(5).DataPropertyName = "reference_order_number"
            DataGridView1.Columns(5).ReadOnly = True
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(5).Resizable = DataGridViewTriState.True
            DataGridView1.Columns(6).Name = "shipping_status"
            DataGridView1.Columns(6).HeaderText = "EstatusCanal"
            DataGridView1.Columns(6).DataPropertyName = "shipping_status"
            DataGridView1.Columns(6).ReadOnly = True
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(6).Resizable = DataGridViewTriState.True
            DataGridView1.Columns(7).Name = "product_id"
            DataGridView1.Columns(7).HeaderText = "SKU"
            DataGridView1.Columns(7).DataPropertyName = "product_id"
            DataGridView1.Columns(7).Width = 50
            DataGridView1.Columns(7).ReadOnly = True
            DataGridView1.Columns(8).Name = "seller_sku"
            DataGridView1.Columns(8).HeaderText = "SellerSku"
            DataGridView1.Columns(8).DataPropertyName = "seller_sku"
            DataGridView1.Columns(8).Width = 70
            DataGridView1.Columns(8).ReadOnly = True
            DataGridView1.Columns(9).Name = "product_name"
            DataGridView1.Columns(9).HeaderText = "Item"
            DataGridView1.Columns(9).DataPropertyName = "product_name"
            DataGridView1.Columns(9).ReadOnly = True
            DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(9).Resizable = DataGridViewTriState.True
            DataGridView1.Columns(10).Name = "supplier_name"
            DataGridView1.Columns(10).HeaderText = "Proveedor"
            DataGridView1.Columns(10).DataPropertyName = "supplier_name"
            DataGridView1.Columns(10).ReadOnly = True
            DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(10).Resizable = DataGridViewTriState.True
            DataGridView1.Columns(11).Name = "quantity"
            DataGridView1.Columns(11).HeaderText = "Cant"
            DataGridView1.Columns(11).DataPropertyName = "quantity"
            DataGridView1.Columns(11).Width = 30
            DataGridView1.Columns(11).ReadOnly = True
            DataGridView1.Columns(12).Name = "cost_tax_exc"
            DataGridView1.Columns(12).HeaderText = "CostoU(s/IVA)"
            DataGridView1.Columns(12).DataPropertyName = "cost_tax_exc"
            DataGridView1.Columns(12).Width = 70
            ' Cost, discount and total are the only editable columns. Only edits to cost (12) and
            ' discount (13) trigger the recalculation in CellEndEdit.
            DataGridView1.Columns(12).ReadOnly = False
            DataGridView1.Columns(13).Name = "discount"
            DataGridView1.Columns(13).HeaderText = "Descuento"
            DataGridView1.Columns(13).DataPropertyName = "discount"
            DataGridView1.Columns(13).Width = 70
            DataGridView1.Columns(13).ReadOnly = False
            DataGridView1.Columns(14).Name = "extended_cost_tax_exc"
            DataGridView1.Columns(14).HeaderText = "Total(s/IVA)"
            DataGridView1.Columns(14).DataPropertyName = "extended_cost_tax_exc"
            DataGridView1.Columns(14).Width = 70
            DataGridView1.Columns(14).ReadOnly = False
            ' The hidden columns still carry the ids that CellEndEdit reads by name, such as
            ' line_id, when saving a cost change.
            DataGridView1.Columns(15).Name = "purchase_order_detail_id"
            DataGridView1.Columns(15).HeaderText = "Linea"
            DataGridView1.Columns(15).DataPropertyName = "purchase_order_detail_id"
            DataGridView1.Columns(15).Width = 70
            DataGridView1.Columns(15).ReadOnly = True
            DataGridView1.Columns(15).Visible = False
            DataGridView1.Columns(16).Name = "sale_order_id"
            DataGridView1.Columns(16).HeaderText = "sale_order_id"
            DataGridView1.Columns(16).DataPropertyName = "sale_order_id"
            DataGridView1.Columns(16).Width = 25
            DataGridView1.Columns(16).ReadOnly = True
            DataGridView1.Columns(16).Visible = False
            DataGridView1.Columns(17).Name = "sale_order_detail_id"
            DataGridView1.Columns(17).HeaderText = "sale_order_detail_id"
            DataGridView1.Columns(17).DataPropertyName = "sale_order_detail_id"
            DataGridView1.Columns(17).Width = 25
            DataGridView1.Columns(17).ReadOnly = True
            DataGridView1.Columns(17).Visible = False
            DataGridView1.Columns(18).Name = "line_id"
            DataGridView1.Columns(18).HeaderText = "line_id"
            DataGridView1.Columns(18).DataPropertyName = "line_id"
            DataGridView1.Columns(18).Width = 25
            DataGridView1.Columns(18).ReadOnly = True
            DataGridView1.Columns(18).Visible = False

            DataGridView1.DataSource = ds_orderlist.Tables(0)
            My.Forms.MDIParent1.MDIMessage_lbl.Text = "..."
            ' Replaces the "Resultado" caption set above with a lines-and-pieces caption, and
            ' saves the total for the freshly loaded lines.
            _Totals()
        End If
    End Sub
    ''' <summary>
    ''' Deletion is blocked for invoiced notes and needs a Yes from the user. On Yes, the line is
    ''' removed in the database and the grid is rebuilt from the view.
    ''' </summary>
    Private Sub DataGridView1_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridView1.UserDeletingRow
        If PayNoteStatusIdTxt.Text = 3 Then
            MsgBox("Esta nota de pago ya esta facturada, no se pueden modificar lineas", MsgBoxStyle.Information, "Aviso")
            e.Cancel = True
        Else
            Dim result = MessageBox.Show("¿Desea eliminar esta linea?", "Aviso", MessageBoxButtons.YesNo)
            If result = DialogResult.No Then
                e.Cancel = True
                Exit Sub
            Else
                Dim paynote_id As Integer
                Dim purchase_order_id As Integer
                purchase_order_id = e.Row.Cells("purchase_order_id").Value
                paynote_id = e.Row.Cells("paynote_id").Value
                ' With a zero pay note id no database call is made and the event is not cancelled,
                ' so the grid removes the row anyway.
                If paynote_id = 0 Then
                Else
                    _delPayNoteLine(paynote_id, purchase_order_id)
                    _loadPayNoteDetail(paynote_id)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one purchase-order line to this pay note. The entered order must belong to the note's
    ''' supplier, have purchase_type 10, and be linked to a sale order whose shipping status is
    ''' delivered, shipped or RECEIVED. Lines already assigned to a pay note are excluded.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim result = MessageBox.Show("¿Desea agregar esta Orden de Compra?", "Aviso", MessageBoxButtons.YesNo)
        If result = DialogResult.No Then
            Exit Sub
        End If
        Dim purchase_order_id As String = NewOCTxt.Text
        Dim supplier_id As Integer = SupplierIdTxt.Text
        Dim items As Integer
        Dim ds_po_info As DataSet
        Dim cmdPOInfo As New MySqlCommand
        cmdPOInfo.CommandText = "SELECT a.purchase_order_id,a.status_name,a.purchase_type_name,a.linio_order_number,a.product_id,a.seller_sku,a.product_name,a.supplier_name,a.supplier_id,a.quantity,a.quantity_rec,a.unit_cost_tax_inc,a.unit_cost_tax_exc,a.discount,a.date_add,a.invoice_nbr,a.invoice_amount,a.purchase_order_detail_id,b.shipping_status, a.codebar, a.paynote_id, a.supplier_id, b.sale_order_id, b.sale_order_detail_id FROM v_getPurchaseOrderDetailByPOID2 as a LEFT JOIN v_getSaleOrderDetailList2 AS b ON a.linio_order_number = b.reference_order_number WHERE 1=1 AND (a.supplier_id = @supplier_id)  AND (a.purchase_order_id = @purchase_order_id) AND (a.purchase_type = 10)  AND (b.shipping_status in ('delivered','shipped','RECEIVED')) AND (a.paynote_id is null or a.paynote_id = 0)"
        cmdPOInfo.Parameters.AddWithValue("@supplier_id", supplier_id)
        cmdPOInfo.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        ' Only Rows(0) is used, so each click adds a single line. That line is then marked with
        ' this pay note id and drops out of the query, so with three eligible lines three clicks
        ' add all of them.
        ds_po_info = _GetDataSet(cmdPOInfo, "ds_po_info")
        items = ds_po_info.Tables(0).Rows.Count

        If items <= 0 Then
            MsgBox("Esta orden de compra no Existe o no es del proveedor seleccionado o no esta entregada o no es dropshipping, no se puede agregar a la nota de pago", MsgBoxStyle.Information, "Error")
        Else
            Dim sku As Integer
            sku = ds_po_info.Tables(0).Rows(0)("product_id")
            Dim purchase_order_id_int As Integer
            purchase_order_id_int = ds_po_info.Tables(0).Rows(0)("purchase_order_id")
            Dim purchase_order_detail_id As Integer
            purchase_order_detail_id = ds_po_info.Tables(0).Rows(0)("purchase_order_detail_id")
            Dim quantity As Integer
            quantity = ds_po_info.Tables(0).Rows(0)("quantity")
            Dim cost_tax_inc As Object
            cost_tax_inc = ds_po_info.Tables(0).Rows(0)("unit_cost_tax_inc")
            Dim cost_tax_exc As Object
            cost_tax_exc = ds_po_info.Tables(0).Rows(0)("unit_cost_tax_exc")
            Dim discount As Object
            discount = ds_po_info.Tables(0).Rows(0)("discount")
            Dim linio_order_number As String
            ' Any of these columns that comes back null, such as the sale order fields from the
            ' LEFT JOIN, makes the assignment to an Integer or String throw.
            linio_order_number = ds_po_info.Tables(0).Rows(0)("linio_order_number")
            Dim sale_order_id As Integer
            sale_order_id = ds_po_info.Tables(0).Rows(0)("sale_order_id")
            Dim sale_order_detail_id As Integer
            sale_order_detail_id = ds_po_info.Tables(0).Rows(0)("sale_order_detail_id")
            supplier_id = ds_po_info.Tables(0).Rows(0)("supplier_id")
            Dim seller_sku As String
            seller_sku = ds_po_info.Tables(0).Rows(0)("seller_sku")
            Dim supplier_name As String
            supplier_name = ds_po_info.Tables(0).Rows(0)("supplier_name")

            ' The line is inserted first and the purchase-order detail is marked afterwards. The
            ' mark is what stops the same line from matching the query again.
            _addPayNoteLine(PayNoteIdTxt.Text, sku, quantity, cost_tax_inc, cost_tax_exc, purchase_order_id_int, purchase_order_detail_id, linio_order_number, discount, sale_order_id, sale_order_detail_id, supplier_id, seller_sku, supplier_name)
            Dim cmd2 As New MySqlCommand
            cmd2.CommandText = "UPDATE purchase_order_detail SET paynote_id = @paynote_id WHERE purchase_order_id = @purchase_order_id AND purchase_order_detail_id = @purchase_order_detail_id"
            cmd2.Parameters.AddWithValue("@paynote_id", PayNoteIdTxt.Text)
            cmd2.Parameters.AddWithValue("@purchase_order_id", purchase_order_id_int)
            cmd2.Parameters.AddWithValue("@purchase_order_detail_id", purchase_order_detail_id)
            _InsertUpdateData(cmd2)
            _loadPayNoteDetail(PayNoteIdTxt.Text)
            NewOCTxt.Text = ""
            MsgBox("Proceso Terminado", MsgBoxStyle.Information, "Proceso Terminado")
        End If
    End Sub

    ''' <summary>
    ''' Saves the note. What is saved depends on the status picked in the combo: 2 updates the
    ''' status and then the comments, 3 runs the invoicing steps, and any other value saves only the
    ''' comments.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim result = MessageBox.Show("¿Desea guardar los cambios?", "Aviso", MessageBoxButtons.YesNo)
        If result = DialogResult.No Then
            Exit Sub
        End If
        Dim paynote_id As Integer
        paynote_id = PayNoteIdTxt.Text
        Dim new_status_id As Integer
        ' SelectedValue is converted from its string form. The placeholder 0 or any status other
        ' than 2 or 3 falls through to the final Else.
        new_status_id = PayNoteStatusCB.SelectedValue.ToString
        Dim comments As String
        comments = CommentsTXT.Text
        Dim extended_cost_tax_exc As Decimal
        ' The box holds the text formatted by _Totals, for example "1,234.50", and is converted
        ' back to Decimal here.
        extended_cost_tax_exc = ExtendedCostTaxExcTXT.Text
        If new_status_id = 2 Then 'Cancelada
            Dim result_cancel = MessageBox.Show("¿Desea cancelar esta nota de pago?", "Aviso", MessageBoxButtons.YesNo)
            If result_cancel = DialogResult.No Then
                Exit Sub
            End If
            _updPayNoteStatus(paynote_id, new_status_id)
            _updPayNoteHeader(paynote_id, comments)
        ElseIf new_status_id = 3 Then 'Facturada
            Dim invoice_date As DateTime
            invoice_date = Convert.ToDateTime(InvoiceDateTxt.Text)
            Dim strDate As String = String.Format("{0:yyyy-MM-dd}", invoice_date)
            Dim invoice_nbr As String
            invoice_nbr = InvoiceNbrTxt.Text
            Dim pdf_path As String
            pdf_path = InvoicePDFPathTxt.Text
            Dim xml_path As String
            xml_path = InvoiceXMLPathTxt.Text
            ' The checks run in order: invoice number of at least 2 characters, a number not
            ' already used on another pay note, PDF path, XML path, and a total above zero. The
            ' first failure exits without saving anything.
            If IsNothing(invoice_nbr) = True Or Len(invoice_nbr) < 2 Then
                MsgBox("Para poder cambiar al estatus Facturado, debe escribir el numero de factura asignado a esta Nota de Pago", MsgBoxStyle.Information, "Aviso")
                Exit Sub
            Else
                If Not _PayNoteIsValidInvoiceNbr(invoice_nbr) Then
                    MsgBox("Esta factura ya fue ingresada a otra Nota de Pago", MsgBoxStyle.Information, "Aviso")
                    Exit Sub
                Else
                    If IsNothing(pdf_path) = True Or Len(pdf_path) < 2 Then
                        MsgBox("Para poder cambiar al estatus Facturado, cargar la factura en formato PDF", MsgBoxStyle.Information, "Aviso")
                        Exit Sub
                    Else
                        If IsNothing(xml_path) = True Or Len(xml_path) < 2 Then
                            MsgBox("Para poder cambiar al estatus Facturado, cargar la factura en formato XML", MsgBoxStyle.Information, "Aviso")
                            Exit Sub
                        Else
                            If IsNothing(extended_cost_tax_exc) = True Or extended_cost_tax_exc <= 0 Then
                                MsgBox("El Total de la nota de pago no puede ser cero", MsgBoxStyle.Information, "Aviso")
                                Exit Sub
                            Else
                                Dim sInvoicePDF As String
                                Dim sInvoiceXML As String
                                ' Both files are read fully into byte arrays sized from their
                                ' lengths, then stored as Base64 strings. The same strings go to
                                ' the pay note invoice and to the account payable.
                                Dim fileStreamPDF As New System.IO.FileStream(pdf_path, System.IO.FileMode.Open)
                                Dim fileStreamXML As New System.IO.FileStream(xml_path, System.IO.FileMode.Open)
                                Dim arr(fileStreamPDF.Length - 1) As Byte
                                Dim arr2(fileStreamXML.Length - 1) As Byte
                                fileStreamPDF.Read(arr, 0, fileStreamPDF.Length)
                                fileStreamPDF.Close()
                                fileStreamXML.Read(arr2, 0, fileStreamXML.Length)
                                fileStreamXML.Close()
                                sInvoicePDF = Convert.ToBase64String(arr, 0, arr.Length)
                                sInvoiceXML = Convert.ToBase64String(arr2, 0, arr2.Length)
                                ' The status is set to 3 last, after the invoice, comments and
                                ' account payable are written.
                                _updPayNoteInvoice(paynote_id, sInvoicePDF, sInvoiceXML, strDate, invoice_nbr)
                                _updPayNoteHeader(paynote_id, comments)
                                _addAccountPayable(invoice_nbr, strDate, sInvoicePDF, sInvoiceXML, extended_cost_tax_exc, paynote_id, "PN", SupplierIdTxt.Text, paynote_id)
                                _updPayNoteStatus(paynote_id, new_status_id)
                            End If
                        End If
                    End If
                End If
            End If
        Else
            _updPayNoteHeader(paynote_id, comments)
        End If

        ' This message appears only when no earlier Exit Sub was reached.
        MsgBox("Los cambios se guardaron", MsgBoxStyle.Information, "Aviso")
    End Sub

    ''' <summary>
    ''' Runs only after the load flag is set. Choosing status 3 enables invoice entry and the two
    ''' file pickers, and locks out adding orders and grid edits. Any other choice reverses this.
    ''' Both branches clear the file paths, so switching away and back requires choosing the files
    ''' again.
    ''' </summary>
    Private Sub PayNoteStatusCB_SelectedValueChanged(sender As Object, e As EventArgs) Handles PayNoteStatusCB.SelectedValueChanged
        If LoadLbl.Text = 1 Then
            If PayNoteStatusCB.SelectedValue.ToString = 3 Then
                InvoicePDFPathTxt.ReadOnly = False
                InvoicePDFPathTxt.Text = ""
                InvoiceXMLPathTxt.ReadOnly = False
                InvoiceXMLPathTxt.Text = ""
                InvoiceNbrTxt.ReadOnly = False
                InvoiceDateTxt.Enabled = True
                Button2.Enabled = False
                Button3.Enabled = True
                Button4.Enabled = True
                DataGridView1.Enabled = False
            Else
                InvoicePDFPathTxt.ReadOnly = True
                InvoicePDFPathTxt.Text = ""
                InvoiceXMLPathTxt.ReadOnly = True
                InvoiceXMLPathTxt.Text = ""
                InvoiceNbrTxt.ReadOnly = True
                InvoiceDateTxt.Enabled = False
                Button2.Enabled = True
                Button3.Enabled = False
                Button4.Enabled = False
                DataGridView1.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the chosen PDF path in InvoicePDFPathTxt, which the save reads to load the file.
    ''' Cancelling leaves the previous path unchanged.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim fileName As String = ""
        OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
        OpenFileDialog1.DefaultExt = "txt"
        OpenFileDialog1.Filter = "Pdf Files|*.pdf"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            fileName = OpenFileDialog1.FileName
            InvoicePDFPathTxt.Text = fileName
        Else
        End If
    End Sub

    ''' <summary>
    ''' Recalculates a line's total after its unit cost or discount is edited, then saves the
    ''' change. Quantity and cost must be above zero, and discount must not be negative; otherwise a
    ''' message is shown and nothing is recalculated or saved.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        If e.ColumnIndex = 12 Or e.ColumnIndex = 13 Then
            'validate quantity
            If IsDBNull(DataGridView1.CurrentRow.Cells("quantity").Value) Or IsNothing(DataGridView1.CurrentRow.Cells("quantity").Value) Then
                MsgBox("La cantidad no puede estar vacia")
                Exit Sub
            ElseIf DataGridView1.CurrentRow.Cells("quantity").Value <= 0 Then
                MsgBox("La cantidad debe ser mayor a cero")
                Exit Sub
            Else
                'cantidad ok
                Dim full_qty As Integer
                full_qty = DataGridView1.CurrentRow.Cells("quantity").Value
                'validate cost
                Dim ori_full_cost As Object
                ori_full_cost = DataGridView1.CurrentRow.Cells("cost_tax_exc").Value
                If IsDBNull(DataGridView1.CurrentRow.Cells("cost_tax_exc").Value) Or IsNothing(DataGridView1.CurrentRow.Cells("cost_tax_exc").Value) Then
                    MsgBox("El costo no puede estar vacio")
                    Exit Sub
                ElseIf DataGridView1.CurrentRow.Cells("cost_tax_exc").Value <= 0 Then
                    MsgBox("El costo debe ser mayor a cero")
                    Exit Sub
                Else
                    'costo si
                    Dim full_discount As Object
                    ' An empty discount counts as 0.
                    If IsDBNull(DataGridView1.CurrentRow.Cells("discount").Value) Or IsNothing(DataGridView1.CurrentRow.Cells("discount").Value) Then
                        full_discount = 0
                    Else
                        If DataGridView1.CurrentRow.Cells("discount").Value < 0 Then
                            MsgBox("El descuento no puede ser menor a cero")
                            Exit Sub
                        Else
                            full_discount = DataGridView1.CurrentRow.Cells("discount").Value
                        End If
                    End If 'end verificacion descuento vacio o negativo
                    'sacar costo extendido
                    Dim full_purchase_cost As Object
                    ' The discount is a percentage of quantity times unit cost. For example, a
                    ' quantity of 3, a cost of 100 and a discount of 10 give 3 × 100 × 0.9 = 270.
                    ' With no discount the total is 300.
                    If full_discount <> 0 Then
                        full_purchase_cost = (full_qty * ori_full_cost) * (1 - (full_discount / 100))
                    Else
                        full_purchase_cost = full_qty * ori_full_cost
                    End If
                    DataGridView1.CurrentRow.Cells("extended_cost_tax_exc").Value = full_purchase_cost
                    ' The grand total is recalculated and saved before the line's own cost is
                    ' written to the database.
                    _Totals()
                    Dim paynote_id As Integer
                    paynote_id = DataGridView1.CurrentRow.Cells("paynote_id").Value
                    Dim sku As Integer
                    sku = DataGridView1.CurrentRow.Cells("product_id").Value

                    Dim line_id As Integer
                    line_id = DataGridView1.CurrentRow.Cells("line_id").Value


                    ' The edited cost and discount are written both to the pay note line,
                    ' identified by line_id, and to the product. The product receives the cost
                    ' times 1.16 as its first argument, for example 100 gives 116, and the plain
                    ' cost in the other three cost positions.
                    _updPayNoteDetailCost(paynote_id, sku, ori_full_cost, full_discount, line_id)
                    _updProductCost(sku, ori_full_cost * 1.16, ori_full_cost, ori_full_cost, ori_full_cost, full_discount)

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sums the line count, the quantities and the line totals over every grid row. It then shows
    ''' the caption and total and writes the total to paynote_header, so each reload and each cost
    ''' edit saves the header total.
    ''' </summary>
    Private Sub _Totals()
        Dim tot_cuantos As Integer = 0
        Dim tot_items As Integer = 0
        Dim extended_cost_tax_exc As Decimal
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            tot_items = tot_items + 1
            tot_cuantos = tot_cuantos + DataGridView1.Rows(i).Cells("quantity").Value
            extended_cost_tax_exc = extended_cost_tax_exc + DataGridView1.Rows(i).Cells("extended_cost_tax_exc").Value
        Next
        ' The "0,0.00" format adds group separators and two decimals, using the current culture's
        ' symbols. For example, 1234.5 is shown as "1,234.50".
        ExtendedCostTaxExcTXT.Text = extended_cost_tax_exc.ToString("0,0.00")
        ' Only the word changes: 1 line gives "1 Linea 3 Piezas", and two lines with quantities 3
        ' and 1 give "2 Lineas 4 Piezas".
        If tot_items <= 0 Then
            GroupBox3.Text = tot_items & " Linea " & tot_cuantos & " Piezas"
        ElseIf tot_items = 1 Then
            GroupBox3.Text = tot_items & " Linea " & tot_cuantos & " Piezas"
        ElseIf tot_items > 1 Then
            GroupBox3.Text = tot_items & " Lineas " & tot_cuantos & " Piezas"
        End If
        Dim cmd As New MySqlCommand
        cmd.CommandText = "UPDATE paynote_header SET extended_cost_tax_exc = @extended_cost_tax_exc WHERE paynote_id = @paynote_id"
        cmd.Parameters.AddWithValue("@extended_cost_tax_exc", extended_cost_tax_exc)
        cmd.Parameters.AddWithValue("@paynote_id", PayNoteIdTxt.Text)
        _InsertUpdateData(cmd)
    End Sub

    ''' <summary>
    ''' Puts the chosen XML path in InvoiceXMLPathTxt for the save to read. Cancelling keeps the
    ''' previous path.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim fileName As String = ""
        OpenFileDialog2.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
        OpenFileDialog2.DefaultExt = "xml"
        OpenFileDialog2.Filter = "XML Files|*.xml"
        OpenFileDialog2.FilterIndex = 2
        OpenFileDialog2.RestoreDirectory = True

        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then
            fileName = OpenFileDialog2.FileName
            InvoiceXMLPathTxt.Text = fileName
        Else
        End If
    End Sub

End Class
