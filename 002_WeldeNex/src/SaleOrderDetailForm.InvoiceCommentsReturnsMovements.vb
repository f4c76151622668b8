' Loads the invoice, comment, return and payment-movement grids of a sale order detail window and
' handles its editing buttons. Each loader reads the order keys from the form's own controls
' (SaleOrderIdTxt, ReferenceOrderTxt, CustomerIdLBL), builds a MySqlCommand, fetches a DataSet
' through ModelMain._GetDataSet and rebinds a grid with hand-defined columns. The button handlers
' write through _InsertUpdateData: changing a detail line's SKU logs a tracking row and a comment,
' attaching a PDF label stores it as Base64 with a tracking number, and saving shipping data
' updates the header and the product dimensions. Pressing Enter in the postal code box fills city,
' state and state code from an HTTP lookup and the m_statecode table. Every handler depends on
' those controls already holding the current order's values.
Partial Class SaleOrderDetailForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds DataGridView3 with the invoice rows whose reference order number or sale order id
    ''' matches the form's current values, newest first by date_created. The column set is rebuilt
    ''' on every call, even when the query returns no rows.
    ''' </summary>
    Public Sub _loadInvoice()
        Dim oSql As New MySql.Data.MySqlClient.MySqlCommand
        Dim ds As DataSet
        Dim count As Integer
        Dim ReferenceOrderNumber As String = ReferenceOrderTxt.Text
        Dim SaleOrderId As String = SaleOrderIdTxt.Text

        ' Dropping the old columns and the old binding first keeps repeated calls from stacking
        ' duplicate columns onto the grid.
        DataGridView3.Columns.Clear()
        DataGridView3.DataSource = Nothing


        ' The OR means a row matching either key is shown, so invoices recorded under only one of
        ' the two identifiers still appear.
        oSql.CommandText = "SELECT *
                            FROM
	                            mu_v_invoice_info
                            WHERE
	                            reference_order_number = @reference_order_number or sale_order_id = @sale_order_id
                            ORDER BY
	                            date_created DESC;"
        oSql.Parameters.AddWithValue("@reference_order_number", ReferenceOrderNumber)
        oSql.Parameters.AddWithValue("@sale_order_id", SaleOrderId)
        ds = ModelMain._GetDataSet(oSql, "ds_invoice_info")
        count = ds.Tables(0).Rows.Count
        If count >= 0 Then
            ' With auto-generation off, only the nine columns defined below appear even though
            ' SELECT * returns every column of the view. Each DataPropertyName must match a column
            ' name of mu_v_invoice_info, or that grid column stays empty.
            DataGridView3.AutoGenerateColumns = False
            ' Setting ColumnCount creates nine plain text columns, which are then configured by
            ' index.
            DataGridView3.ColumnCount = 9
            DataGridView3.Columns(0).Name = "reference_order_number"
            DataGridView3.Columns(0).HeaderText = "OrdenCanal"
            DataGridView3.Columns(0).DataPropertyName = "reference_order_number"
            DataGridView3.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView3.Columns(0).ReadOnly = True

            DataGridView3.Columns(1).Name = "request_str"
            DataGridView3.Columns(1).HeaderText = "Request"
            DataGridView3.Columns(1).DataPropertyName = "request_str"
            DataGridView3.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            DataGridView3.Columns(1).ReadOnly = True

            DataGridView3.Columns(2).Name = "response_str"
            DataGridView3.Columns(2).HeaderText = "Response"
            DataGridView3.Columns(2).DataPropertyName = "response_str"
            DataGridView3.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            DataGridView3.Columns(2).ReadOnly = True

            DataGridView3.Columns(3).Name = "date_created"
            DataGridView3.Columns(3).HeaderText = "FechaTrack"
            DataGridView3.Columns(3).DataPropertyName = "date_created"
            DataGridView3.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView3.Columns(3).ReadOnly = True

            DataGridView3.Columns(4).Name = "folio"
            DataGridView3.Columns(4).HeaderText = "Folio"
            DataGridView3.Columns(4).DataPropertyName = "folio"
            DataGridView3.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView3.Columns(4).ReadOnly = True

            DataGridView3.Columns(5).Name = "serie"
            DataGridView3.Columns(5).HeaderText = "Serie"
            DataGridView3.Columns(5).DataPropertyName = "serie"
            DataGridView3.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView3.Columns(5).ReadOnly = True

            DataGridView3.Columns(6).Name = "UUID"
            DataGridView3.Columns(6).HeaderText = "UUID"
            DataGridView3.Columns(6).DataPropertyName = "UUID"
            DataGridView3.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            DataGridView3.Columns(6).ReadOnly = True

            DataGridView3.Columns(7).Name = "invoice_date"
            DataGridView3.Columns(7).HeaderText = "FechaFactura"
            DataGridView3.Columns(7).DataPropertyName = "invoice_date"
            DataGridView3.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView3.Columns(7).ReadOnly = True

            DataGridView3.Columns(8).Name = "response_id"
            DataGridView3.Columns(8).HeaderText = "response_id"
            DataGridView3.Columns(8).DataPropertyName = "response_id"
            ' response_id is bound but hidden, so the value is carried in each row's cells without
            ' being displayed.
            DataGridView3.Columns(8).Visible = False
            DataGridView3.Columns(8).ReadOnly = True

            DataGridView3.DataSource = ds.Tables(0)
            DataGridView3.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive too narrow for their text
        End If
    End Sub

    ''' <summary>
    ''' Rebinds DataGridViewComments with the sale order's comments, newest first, and writes the
    ''' row count to GroupBox18. Each comment is joined to its author in `user` and to its type name
    ''' in comment_type. Because both joins are INNER, a comment whose user or type row is missing
    ''' is left out of both the grid and the count.
    ''' </summary>
    Public Sub _loadComments()
        Dim oSql As New MySql.Data.MySqlClient.MySqlCommand
        Dim ds As DataSet
        Dim count As Integer
        Dim SaleOrderId As String = SaleOrderIdTxt.Text


        DataGridViewComments.Columns.Clear()
        DataGridViewComments.DataSource = Nothing


        oSql.CommandText = "SELECT
                            a.`key`,
                            a.sale_order_id,
                            a.comments,
                            a.date_created,
                            a.user_id,
                            b.user_fullname,
                            b.user_name,
                            c.comment_type
                            FROM
                            sale_order_comments AS a
                            INNER JOIN `user` AS b ON a.user_id = b.user_id
                            INNER JOIN comment_type AS c ON a.comment_type_id = c.comment_type_id
                            WHERE a.sale_order_id = @sale_order_id ORDER BY a.date_created DESC;"
        oSql.Parameters.AddWithValue("@sale_order_id", SaleOrderId)


        ds = ModelMain._GetDataSet(oSql, "ds_comments_info")
        count = ds.Tables(0).Rows.Count
        If count >= 0 Then


            ' Example: three matching comments give the caption "Registros: 3", and no rows give
            ' "Registros: 0".
            GroupBox18.Text = "Registros: " & count


            DataGridViewComments.AutoGenerateColumns = False
            DataGridViewComments.ColumnCount = 4
            DataGridViewComments.Columns(0).Name = "comment_type"
            DataGridViewComments.Columns(0).HeaderText = "Tipo"
            DataGridViewComments.Columns(0).DataPropertyName = "comment_type"
            DataGridViewComments.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewComments.Columns(0).ReadOnly = True

            DataGridViewComments.Columns(1).Name = "comments"
            DataGridViewComments.Columns(1).HeaderText = "Comentarios"
            DataGridViewComments.Columns(1).DataPropertyName = "comments"
            DataGridViewComments.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewComments.Columns(1).ReadOnly = True

            DataGridViewComments.Columns(2).Name = "user_fullname"
            DataGridViewComments.Columns(2).HeaderText = "Usuario"
            DataGridViewComments.Columns(2).DataPropertyName = "user_fullname"
            DataGridViewComments.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewComments.Columns(2).ReadOnly = True

            DataGridViewComments.Columns(3).Name = "date_created"
            DataGridViewComments.Columns(3).HeaderText = "Fecha"
            DataGridViewComments.Columns(3).DataPropertyName = "date_created"
            DataGridViewComments.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewComments.Columns(3).ReadOnly = True

            DataGridViewComments.DataSource = ds.Tables(0)
            DataGridViewComments.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive too narrow for their text

        End If
    End Sub

    ''' <summary>
    ''' Rebinds DataGridViewReturns with the return records from mu_v_returninfo and writes the row
    ''' count to GroupBox12. Unlike the comments loader, this one keys on the reference order number
    ''' rather than the sale order id. It applies no ORDER BY, so rows appear in whatever order the
    ''' database returns them.
    ''' </summary>
    Public Sub _loadReturnsInfo()
        Dim oSql As New MySql.Data.MySqlClient.MySqlCommand
        Dim ds As DataSet
        Dim count As Integer
        Dim ReferenceOrderNumber As String = ReferenceOrderTxt.Text


        DataGridViewReturns.Columns.Clear()
        DataGridViewReturns.DataSource = Nothing


        oSql.CommandText = "SELECT
                            a.id_return,
                            a.product_id,
                            a.seller_sku,
                            a.product_name,
                            a.supplier_name,
                            a.tracking_number,
                            a.current_status,
                            a.return_status_name,
                            a.merchandise_state_name,
                            a.reason_name,
                            a.location_reference_name,
                            a.user_fullname,
                            a.date_created
                            FROM
                            mu_v_returninfo AS a
                            WHERE
                            a.reference_order_number = @reference_order_number;"
        oSql.Parameters.AddWithValue("@reference_order_number", ReferenceOrderNumber)


        ds = ModelMain._GetDataSet(oSql, "ds_returns_info")
        count = ds.Tables(0).Rows.Count
        If count >= 0 Then


            GroupBox12.Text = "Registros: " & count


            DataGridViewReturns.AutoGenerateColumns = False
            ' There are twelve grid columns against thirteen selected fields. current_status is
            ' fetched but has no column, so it isn't displayed.
            DataGridViewReturns.ColumnCount = 12
            DataGridViewReturns.Columns(0).Name = "id_return"
            DataGridViewReturns.Columns(0).HeaderText = "#Id"
            DataGridViewReturns.Columns(0).DataPropertyName = "id_return"
            DataGridViewReturns.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturns.Columns(0).ReadOnly = True

            DataGridViewReturns.Columns(1).Name = "product_id"
            DataGridViewReturns.Columns(1).HeaderText = "Sku"
            DataGridViewReturns.Columns(1).DataPropertyName = "product_id"
            DataGridViewReturns.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturns.Columns(1).ReadOnly = True

            DataGridViewReturns.Columns(2).Name = "seller_sku"
            DataGridViewReturns.Columns(2).HeaderText = "SellerSku"
            DataGridViewReturns.Columns(2).DataPropertyName = "seller_sku"
            DataGridViewReturns.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturns.Columns(2).ReadOnly = True

            ' product_name and supplier_name keep the default auto-size mode, unlike the
            ' neighbouring columns, which size to their displayed cells.
            DataGridViewReturns.Columns(3).Name = "product_name"
            DataGridViewReturns.Columns(3).HeaderText = "Item"
            DataGridViewReturns.Columns(3).DataPropertyName = "product_name"
            DataGridViewReturns.Columns(3).ReadOnly = True

            DataGridViewReturns.Columns(4).Name = "supplier_name"
            DataGridViewReturns.Columns(4).HeaderText = "Proveedor"
            DataGridViewReturns.Columns(4).DataPropertyName = "supplier_name"
            DataGridViewReturns.Columns(4).ReadOnly = True

            DataGridViewReturns.Columns(5).Name = "tracking_number"
            DataGridViewReturns.Columns(5).HeaderText = "NoGuia"
            DataGridViewReturns.Columns(5).DataPropertyName = "tracking_number"
            DataGridViewReturns.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturns.Columns(5).ReadOnly = True

            DataGridViewReturns.Columns(6).Name = "return_status_name"
            DataGridViewReturns.Columns(6).HeaderText = "Estatus"
            DataGridViewReturns.Columns(6).DataPropertyName = "return_status_name"
            DataGridViewReturns.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturns.Columns(6).ReadOnly = True

            DataGridViewReturns.Columns(7).Name = "merchandise_state_name"
            DataGridViewReturns.Columns(7).HeaderText = "EstadoMercancia"
            DataGridViewReturns.Columns(7).DataPropertyName = "merchandise_state_name"
            DataGridViewReturns.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturns.Columns(7).ReadOnly = True

            DataGridViewReturns.Columns(8).Name = "reason_name"
            DataGridViewReturns.Columns(8).HeaderText = "Motivo"
            DataGridViewReturns.Columns(8).DataPropertyName = "reason_name"
            DataGridViewReturns.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturns.Columns(8).ReadOnly = True

            DataGridViewReturns.Columns(9).Name = "location_reference_name"
            DataGridViewReturns.Columns(9).HeaderText = "Almacen/Ubicacion"
            DataGridViewReturns.Columns(9).DataPropertyName = "location_reference_name"
            DataGridViewReturns.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturns.Columns(9).ReadOnly = True

            DataGridViewReturns.Columns(10).Name = "user_fullname"
            DataGridViewReturns.Columns(10).HeaderText = "Usuario"
            DataGridViewReturns.Columns(10).DataPropertyName = "user_fullname"
            DataGridViewReturns.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturns.Columns(10).ReadOnly = True

            DataGridViewReturns.Columns(11).Name = "date_created"
            DataGridViewReturns.Columns(11).HeaderText = "FechaCreacion"
            DataGridViewReturns.Columns(11).DataPropertyName = "date_created"
            DataGridViewReturns.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridViewReturns.Columns(11).ReadOnly = True

            DataGridViewReturns.DataSource = ds.Tables(0)
            DataGridViewReturns.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive too narrow for their text

        End If
    End Sub

    ''' <summary>
    ''' Shows the order's payment movements and derives a balance and a commission percentage from
    ''' them. CustomerIdLBL picks the source table. The loop then sums every amount into
    ''' MovementsBalanceTxt and, for customers 27 and 23 only, totals charge rows and commission
    ''' rows by their type text to fill ComisionTxt.
    ''' </summary>
    Public Sub _loadMovements()

        MovementsDataGridView.Columns.Clear()
        MovementsDataGridView.DataSource = Nothing

        Dim oSql As New MySql.Data.MySqlClient.MySqlCommand
        Dim ds As DataSet
        Dim count As Integer

        ' These implicit conversions from text need numeric values in SaleOrderIdTxt and
        ' CustomerIdLBL. A blank or non-numeric value throws InvalidCastException before any query
        ' runs.
        Dim SaleOrderId As Integer = SaleOrderIdTxt.Text

        Dim ReferenceOrderNumber As String = ReferenceOrderTxt.Text
        Dim CustomerId As Integer = CustomerIdLBL.Text

        ' Customer 27 and any unlisted customer read m_melimovements directly, whose columns must
        ' already be named payment_date, type_operation and amount.
        If CustomerId = 27 Then
            oSql.CommandText = "SELECT * FROM m_melimovements WHERE reference_order_number = @reference_order_number ORDER BY payment_date;"
        ElseIf CustomerId = 23 Then
            ' The other two sources alias their own date, type and amount columns to payment_date,
            ' type_operation and amount. This lets one set of grid columns and the summing loop
            ' below serve every branch.
            oSql.CommandText = "SELECT transaction_date as 'payment_date', transaction_type as 'type_operation', quantity as 'amount' 
                                FROM m_liniopayments WHERE order_number = @reference_order_number ORDER BY transaction_date;"
        ElseIf CustomerId = 53 Then
            oSql.CommandText = "SELECT `deposit-date` as 'payment_date', `transaction-type` as 'type_operation', `total-amount` as 'amount' 
                                FROM m_amazonpayment WHERE `order-id` = @reference_order_number ORDER BY `deposit-date`;"
        Else
            oSql.CommandText = "SELECT * FROM m_melimovements WHERE reference_order_number = @reference_order_number ORDER BY payment_date;"
        End If
        oSql.Parameters.AddWithValue("@reference_order_number", ReferenceOrderNumber)

        ds = ModelMain._GetDataSet(oSql, "movements_info")

        count = ds.Tables(0).Rows.Count
        ' With no rows, the grid stays empty and MovementsBalanceTxt and ComisionTxt keep whatever
        ' they showed before.
        If count > 0 Then

            MovementsDataGridView.AutoGenerateColumns = False
            MovementsDataGridView.ColumnCount = 3
            MovementsDataGridView.Columns(0).Name = "payment_date"
            MovementsDataGridView.Columns(0).HeaderText = "FechaMovimiento"
            MovementsDataGridView.Columns(0).DataPropertyName = "payment_date"
            MovementsDataGridView.Columns(0).ReadOnly = True
            MovementsDataGridView.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            MovementsDataGridView.Columns(1).Name = "type_operation"
            MovementsDataGridView.Columns(1).HeaderText = "TipoMovimiento"
            MovementsDataGridView.Columns(1).DataPropertyName = "type_operation"
            MovementsDataGridView.Columns(1).ReadOnly = True
            MovementsDataGridView.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            MovementsDataGridView.Columns(1).Resizable = DataGridViewTriState.True

            MovementsDataGridView.Columns(2).Name = "amount"
            MovementsDataGridView.Columns(2).HeaderText = "Monto"
            MovementsDataGridView.Columns(2).DataPropertyName = "amount"
            MovementsDataGridView.Columns(2).ReadOnly = True
            MovementsDataGridView.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            MovementsDataGridView.Columns(2).Resizable = DataGridViewTriState.True

            MovementsDataGridView.DataSource = ds.Tables(0)
            MovementsDataGridView.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive too narrow for their text

            Dim row As Integer
            Dim Subtotal As Decimal = 0
            Dim Comisiones As Decimal = 0
            Dim Cobros As Decimal = 0
            ' PorComision starts at 0 and stays 0 unless Cobros ends up non-zero. Customer 53,
            ' unlisted customers and orders without charge rows therefore show 00.00%.
            Dim PorComision As Decimal

            ' Values are read back from the bound grid rows rather than from the DataTable. Each
            ' amount cell is added to a Decimal by late binding, so the amount column must hold
            ' numeric values.
            For row = 0 To MovementsDataGridView.Rows.Count - 1
                Subtotal += MovementsDataGridView.Rows(row).Cells("amount").Value

                ' type_operation is matched by exact string comparison, so a type text that
                ' differs in accents or spacing is counted only in Subtotal.
                If CustomerId = 27 Then
                    If MovementsDataGridView.Rows(row).Cells("type_operation").Value = "Cobro" Then
                        Cobros = Cobros + MovementsDataGridView.Rows(row).Cells("amount").Value
                    End If
                    If MovementsDataGridView.Rows(row).Cells("type_operation").Value = "Comisión por venta de Mercado Libre" Then
                        Comisiones = Comisiones + MovementsDataGridView.Rows(row).Cells("amount").Value
                    End If
                ElseIf CustomerId = 23 Then
                    If MovementsDataGridView.Rows(row).Cells("type_operation").Value = "Ingreso del Producto" Then
                        Cobros = Cobros + MovementsDataGridView.Rows(row).Cells("amount").Value
                    End If
                    If MovementsDataGridView.Rows(row).Cells("type_operation").Value = "Comisión" Then
                        Comisiones = Comisiones + MovementsDataGridView.Rows(row).Cells("amount").Value
                    End If
                End If

            Next
            ' Flipping the sign makes a positive commission total for customer 23 come out as a
            ' positive percentage in the formula below. Customer 27's commissions enter the
            ' formula unchanged.
            If CustomerId = 23 Then
                Comisiones = Comisiones * -1
            End If
            If Cobros <> 0 Then
                ' Example: Cobros 1000 and Comisiones -150 give (-150 / 1000) * -100 = 15, shown
                ' as "15.00%". For customer 23, a commission sum of 150 is flipped to -150 first
                ' and gives the same result. The Cobros check prevents a division by zero.
                PorComision = (Comisiones / Cobros) * -100
            End If
            ' The "0,0.00" format groups thousands and keeps two decimals: 1234.5 becomes 1,234.50
            ' with comma grouping, and 5 becomes 05.00.
            MovementsBalanceTxt.Text = Subtotal.ToString("0,0.00")
            ComisionTxt.Text = PorComision.ToString("0,0.00") & "%"
        End If
    End Sub

    ''' <summary>
    ''' Handles the Close button. The closing handler below then disposes the form.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BtnCloseForm.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disposes the form whenever it closes, whether by the Close button, after a SKU change or by
    ''' the window's own close box, which releases its controls.
    ''' </summary>
    Private Sub SaleOrderDetailForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces the product of the current detail line with a typed SKU, after a Yes/No
    ''' confirmation and a _ProductExtist check. It then logs tracking status 13 and a comment, and
    ''' closes the form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BtnChangeSku.Click
        Dim NewProductId As String
        Dim SaleOrderId, SaleOrderDetailId As Integer

        ' The loop repeats only while InputBox returns Nothing. Cancel gives an empty string,
        ' which goes on to the confirmation and is then checked by _ProductExtist.
        Do
            NewProductId = InputBox("Ingresar el nuevo SKU", "Cambiar sku", "")
        Loop While IsNothing(NewProductId)

        Dim response As Integer = MessageBox.Show("¿Esta seguro que desea cambiar el sku de este pedido?", "Confirmar", MessageBoxButtons.YesNo)
        ' Answering No ends the handler without touching the database.
        If response = vbNo Then
            MsgBox("Maricaaaaa... jajajaja")
            Return
        Else
            SaleOrderId = CInt(SaleOrderIdTxt.Text)
            SaleOrderDetailId = SaleOrderDetailIdLBL.Text
            If _ProductExtist(NewProductId) Then
                Dim oSql As New MySql.Data.MySqlClient.MySqlCommand
                Dim oSqlBitacora As New MySql.Data.MySqlClient.MySqlCommand

                ' Both ids are Integer variables concatenated into the SQL text, while the new SKU
                ' goes in as a parameter. The WHERE clause limits the change to the single detail
                ' row.
                oSql.CommandText = "UPDATE sale_order_detail SET product_id = @product_id WHERE sale_order_id = " & SaleOrderId & " AND sale_order_detail_id = " & SaleOrderDetailId
                oSql.Parameters.AddWithValue("@product_id", NewProductId)
                _InsertUpdateData(oSql)
                ' The tracking row repeats the same ids with status id 13, the current user id
                ' taken from MDIParent1, and the database server's NOW().
                oSqlBitacora.CommandText = "INSERT INTO `sale_order_tracking` (`sale_order_id`, `sale_order_detail_id`, `sale_order_status_id`, `user_id`, `date_created`) " & _
                                           " VALUES ( " & SaleOrderId & ", " & SaleOrderDetailId & ", 13, @user_id, NOW());"
                oSqlBitacora.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)

                _InsertUpdateData(oSqlBitacora)

                ' Re-runs BitacoraVentasCS's search only when that form is visible, so it shows
                ' the new SKU without a manual search.
                If BitacoraVentasCS.Visible Then BitacoraVentasCS._SearchWarehouseDeliveryOrderList()
                MsgBox("El cambio se realizo correctamente", MsgBoxStyle.Information, "Aviso")

                ' ProductIdTXT still shows the SKU from before the update, so the comment records
                ' old and new values, for example "Cambio de Sku:A1 -> B2", with comment type 1.
                ' The comments reload happens just before the form closes.
                _addSaleOrderComments(SaleOrderId, "Cambio de Sku:" & ProductIdTXT.Text & " -> " & NewProductId, 1)
                _loadComments()
                Me.Close()
            Else
                MsgBox("Este SKU: " & NewProductId & " no existe o es incorrecto, favor de verificarlo", MsgBoxStyle.Information, "Aviso")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Attaches a PDF shipping label to the order. The file is stored as Base64 and the header's
    ''' tracking number is set. A shipping_label_info row is added with a fixed carrier and service
    ''' text, zero cost, shipment type 2 and the current user.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles AddPdfLblBtn.Click
        Dim fileName As String = ""
        Dim oSql As MySql.Data.MySqlClient.MySqlCommand
        oSql = New MySql.Data.MySqlClient.MySqlCommand()

        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        'Provide extension of file
        OpenFileDialog1.DefaultExt = "txt"
        'Provide filters with extensions
        OpenFileDialog1.Filter = "Pdf Files|*.pdf"
        'Provide filter index using number
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True

        'If Result Equal to OK then user select file successfully other wise cancel by user
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            fileName = OpenFileDialog1.FileName
            PDFFilenameTxt.Text = fileName
        Else
            Return
        End If

        'Read the pdf file and convert it into a Base64 string
        Dim fs As New System.IO.FileStream(fileName, System.IO.FileMode.Open)
        ' The whole PDF is read into one array sized from the file length. A file longer than
        ' Integer.MaxValue bytes would overflow CInt.
        Dim b(CInt(fs.Length) - 1) As Byte
        fs.Read(b, 0, fs.Length)
        fs.Close()

        ' Base64 grows the data by a third: 300000 bytes become a 400000-character string stored
        ' in sale_order_tracking_number.
        Dim tracking_base64 As String = System.Convert.ToBase64String(b)

        Dim trackingNumber As String

        ' A tracking number longer than six characters already in the text box is reused without
        ' asking. Otherwise the user is prompted, and an empty answer or Cancel ends the handler
        ' after the file was read but before anything is written.
        If Len(TrackingNumberTxt.Text) > 6 Then
            trackingNumber = TrackingNumberTxt.Text
        Else
            Do
                trackingNumber = InputBox("Ingresar el numero de seguimiento (sin espacio ni guiones)", "Numero de Seguimiento", "")
            Loop While IsNothing(trackingNumber)
            If String.IsNullOrEmpty(trackingNumber) Then
                Return
            End If
        End If


        ' One command object carries all three statements, and its parameter collection grows with
        ' each. @tracking_number and @sale_order_id are added here and reused by both INSERTs, so
        ' these adds must stay before them.
        oSql.CommandText = "UPDATE sale_order_header SET tracking_number = @tracking_number WHERE sale_order_id = @sale_order_id"
        oSql.Parameters.AddWithValue("@tracking_number", trackingNumber)
        oSql.Parameters.AddWithValue("@sale_order_id", SaleOrderIdTxt.Text)
        _InsertUpdateData(oSql)

        ' Only @tracking_base64 is new here. @tracking_number is still attached but this statement
        ' doesn't use it.
        oSql.CommandText = "INSERT INTO sale_order_tracking_number (sale_order_id,tracking_base64,date_created) VALUES(@sale_order_id, @tracking_base64,NOW());"
        oSql.Parameters.AddWithValue("@tracking_base64", tracking_base64)
        _InsertUpdateData(oSql)

        ' This insert binds @sale_order_id and @tracking_number from the first statement and adds
        ' only @user_id.
        oSql.CommandText = "INSERT INTO shipping_label_info (sale_order_id,tracking_number,carrier_name,service_type,shipment_cost,shipment_type,user_id,date_created) 
                    VALUES(@sale_order_id,@tracking_number,'Fedex','Creada Manualmente','0',2,@user_id, NOW());"
        oSql.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)

        _InsertUpdateData(oSql)
        MsgBox("Se cargo correctamente documento", MsgBoxStyle.Information, "Proceso Terminado")
    End Sub


    ''' <summary>
    ''' Passes the order id into SaleOrderDetailChangeChannelStatus before showing it modally. This
    ''' form then waits until that dialog closes.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles ChangeStatusChannelBtn.Click

        SaleOrderDetailChangeChannelStatus.SaleOrderIDTxt.Text = SaleOrderIdTxt.Text
        SaleOrderDetailChangeChannelStatus.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same hand-off for SaleOrderDetailChangeShipmentProvider: the id is set first, then the
    ''' dialog runs modally.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles ChangeCarrierBtn.Click
        SaleOrderDetailChangeShipmentProvider.SaleOrderIDTxt.Text = SaleOrderIdTxt.Text
        SaleOrderDetailChangeShipmentProvider.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves the edited shipping address to the order header and the dimensions to the product,
    ''' after two minimal length checks.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim ShippingRecipient As String = TxtShippingRecipient.Text
        Dim ShippingAddress1 As String = TxtShippingAddress1.Text
        Dim ShippingAddress2 As String = TxtShippingAddress2.Text
        Dim ShippingCity As String = TxtShippingCity.Text
        Dim ShippingState As String = TxtShippingState.Text
        Dim ShippingStateCode As String = StateCodeLBL.Text
        Dim ShippingNeighborhood As String = TxtShippingNeighborhood.Text
        Dim shippingPostalcode As String = TxtShippingPostalcode.Text
        Dim shippingPhone As String = TxtShippingPhone.Text
        Dim shippingComments As String = TxtComments.Text

        ' The recipient needs more than four characters, so a name such as "Ana" is rejected and
        ' focus returns to that box.
        If Len(ShippingRecipient) <= 4 Then
            MsgBox("Escriba el nombre del recipiente de este pedido")
            TxtShippingRecipient.Focus()
            Return
        End If

        ' The postal code needs at least four characters: "123" is rejected and "1234" passes. No
        ' check is made that it contains only digits.
        If Len(shippingPostalcode) <= 3 Then
            MsgBox("Escriba el codigo postal correcto")
            TxtShippingPostalcode.Focus()
            Return
        End If


        ' Assigning Nothing to a Decimal stores 0, so a blank or non-numeric field reaches
        ' _updProductDimension as 0 rather than as a missing value. For example, "abc" in
        ' WeightTXT sends a weight of 0.
        Dim weight, heightValue, length, widthValue As Decimal
        If Not IsNumeric(WeightTXT.Text) Or IsNothing(WeightTXT.Text) Then
            weight = Nothing
        Else
            weight = CDec(WeightTXT.Text)
        End If

        If Not IsNumeric(HeightTXT.Text) Or IsNothing(HeightTXT.Text) Then
            heightValue = Nothing
        Else
            heightValue = CDec(HeightTXT.Text)
        End If

        If Not IsNumeric(LenghtTXT.Text) Or IsNothing(LenghtTXT.Text) Then
            length = Nothing
        Else
            length = CDec(LenghtTXT.Text)
        End If

        If Not IsNumeric(WidthTXT.Text) Or IsNothing(WidthTXT.Text) Then
            widthValue = Nothing
        Else
            widthValue = CDec(WidthTXT.Text)
        End If

        ' The header is updated first, then the product dimensions keyed by ProductIdTXT. The
        ' success message is shown only after both helpers return.
        _updSaleOrderHeaderShippingInfo(ShippingRecipient, ShippingAddress1, ShippingAddress2, ShippingCity, shippingPostalcode, shippingPhone, shippingComments, SaleOrderIdTxt.Text, ShippingState, ShippingNeighborhood, ShippingStateCode)
        _updProductDimension(weight, heightValue, length, widthValue, ProductIdTXT.Text)

        MsgBox("Informacion actualizada", MsgBoxStyle.Information, "Aviso")

    End Sub

    ''' <summary>
    ''' Pressing Enter in the postal code box looks the code up over HTTP and fills the city, the
    ''' state and the state code label. Other keys pass through unchanged.
    ''' </summary>
    Private Sub TxtShippingPostalcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtShippingPostalcode.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            Dim NewAddress As System.Net.WebClient = New System.Net.WebClient()
            Dim codigoPostal, StateCode As String
            Dim oSqlState As New MySql.Data.MySqlClient.MySqlCommand
            Try
                codigoPostal = TxtShippingPostalcode.Text
                ' UTF-8 decoding keeps accented names intact before they are written to the text
                ' boxes and used as the state_name key below.
                NewAddress.Encoding = System.Text.Encoding.UTF8
                ' The request URL is the PostalCodeApiUrl app setting with the postal code
                ' appended directly, so the setting must end exactly where the code belongs in the
                ' URL.
                Dim result = NewAddress.DownloadString(System.Configuration.ConfigurationManager.AppSettings("PostalCodeApiUrl") & codigoPostal)
                Dim jObject = Newtonsoft.Json.Linq.JObject.Parse(result)
                TxtShippingCity.Text = jObject.SelectToken("municipio")
                TxtShippingState.Text = jObject.SelectToken("estado")

                ' The state name returned by the service is the lookup key, so it must match
                ' m_statecode.state_name as stored. LIMIT 1 takes a single row if names repeat.
                oSqlState.CommandText = "SELECT state_2 FROM m_statecode WHERE state_name = @state_name limit 1"
                oSqlState.Parameters.AddWithValue("@state_name", TxtShippingState.Text)
                StateCode = _execScalar(oSqlState)
                If IsDBNull(StateCode) Then
                    StateCodeLBL.Text = ""
                Else
                    StateCodeLBL.Text = StateCode
                End If

            Catch ex As Exception
                ' Any failure in the request, the JSON parsing or the state query lands here.
                ' Fields filled before the failure keep their new values.
                MsgBox("Ocurrio un error con el servidor de codigos postales, conserve la calma y no se desespere", MsgBoxStyle.Information, "Aviso")
                Return
            End Try
        End If

    End Sub

End Class
