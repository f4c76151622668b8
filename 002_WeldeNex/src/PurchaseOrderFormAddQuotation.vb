''' <summary>
''' Lists, in a grid with a leading checkbox column, the rows of ralvenor_v_bitacora_quote that have
''' status id 2 and belong to the supplier of the purchase order whose id is typed in
''' PurchaseOrderFormOLD.POIDTxt. All data work happens in the Load handler. One command first looks
''' up that supplier, then has its parameters cleared and is reused to fetch the quote rows into a
''' DataSet. When rows come back, the grid gets a fixed column layout and is bound to the first
''' table; when none come back, only a message is shown. Cancelling or closing the form disposes it,
''' so that instance can't be shown again.
''' </summary>
Public Class PurchaseOrderFormAddQuotation
    Private Sub cancelBtn_Click(sender As Object, e As EventArgs) Handles cancelBtn.Click
        ' Dispose closes the form and releases its window and child controls; nothing in the grid
        ' is written anywhere first.
        Me.Dispose()
    End Sub
    Private Sub PurchaseOrderFormAddQuotation_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Every way of closing the form, including the title-bar button, also ends in Dispose, so
        ' the form never stays alive hidden after it closes.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Runs once when the form first loads, so PurchaseOrderFormOLD.POIDTxt must already hold the
    ''' purchase order id before this form is shown; the text is not read again later.
    ''' </summary>
    Private Sub PurchaseOrderFormAddQuotation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A single command object serves both queries; only its CommandText and parameters change
        ' between them.
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand()
        Dim ds_puerchase As New DataSet()
        ' supplier_id starts at 0 and is overwritten by the scalar lookup; c takes the row count
        ' that decides which branch runs.
        Dim c As Integer = 0, supplier_id As Integer = 0

        ' The query walks from the order's detail lines to the quotation items that share their
        ' quote_id and keeps the supplier of one row. With LIMIT 1 and no ORDER BY, an order whose
        ' lines come from several suppliers still yields a single supplier id, taken from
        ' whichever row MySQL returns first. With the LEFT JOIN, a detail line that has no
        ' matching quote item gives a NULL supplier.
        cmd.CommandText = "SELECT b.supplier_id 
                            FROM purchase_order_detail AS a 
                            LEFT JOIN quotation_items AS b ON b.quote_id = a.quote_id 
                            WHERE a.purchase_order_id = @purchase_order_id 
                            LIMIT 1;"
        cmd.Parameters.AddWithValue("@purchase_order_id", PurchaseOrderFormOLD.POIDTxt.Text)
        ' The scalar result is assigned to an Integer, so VB converts it on assignment.
        supplier_id = ModelMain._execScalar(cmd)
        ' Clearing drops @purchase_order_id, so the reused command carries no leftover parameter
        ' into the second query.
        cmd.Parameters.Clear()

        ' Only quotes with status id 2 from the supplier found above are fetched. The supplier id
        ' is joined into the SQL text inside quotes, so supplier 7 produces "supplier_id = '7'",
        ' and MySQL compares it as a string literal.
        cmd.CommandText = "SELECT * FROM ralvenor_v_bitacora_quote AS a  WHERE current_status_id = 2 AND supplier_id = '" & supplier_id & "';"
        ds_puerchase = ModelMain._GetDataSet(cmd, "ds_quotelist")
        ' The row count of the first returned table decides whether the grid is built at all.
        c = ds_puerchase.Tables(0).Rows.Count


        If c > 0 Then
            ' The group box header shows the count; for example, 3 rows give "Resultado: 3
            ' registros".
            GroupBox2.Text = "Resultado: " & c & " registros"
            ' Turning off auto-generation before binding means that only the checkbox and the
            ' columns set up below appear, each matched to a table field by DataPropertyName; view
            ' fields not named here are not displayed.
            Me.DataGridView1.AutoGenerateColumns = False
            ' Setting ColumnCount to 34 creates plain text columns at indexes 0–33. Inserting the
            ' checkbox at index 0 then shifts them to 1–34, which is why the setup below runs from
            ' Columns(1) to Columns(34) and the grid ends with 35 columns.
            Me.DataGridView1.ColumnCount = 34


            ' The checkbox column has no DataPropertyName, so it is unbound: its ticks live only
            ' in the grid cells, not in the DataSet, and it isn't read-only, so the user can tick
            ' rows.
            Dim chk As New DataGridViewCheckBoxColumn
            chk.HeaderText = ""
            chk.Width = 25
            chk.Name = "chk"
            DataGridView1.Columns.Insert(0, chk) 'First Column

            ' Each column's Name equals its DataPropertyName, so a cell can be read by field name,
            ' for example Cells("quote_id"), as well as by index.
            Me.DataGridView1.Columns(1).Name = "quote_id"
            Me.DataGridView1.Columns(1).HeaderText = "#Q_iD"
            Me.DataGridView1.Columns(1).DataPropertyName = "quote_id"
            Me.DataGridView1.Columns(1).Width = 60
            Me.DataGridView1.Columns(1).ReadOnly = True


            ' The purchase_order_id shown comes from the view row and may differ from the id typed
            ' on PurchaseOrderFormOLD, since the query filters on supplier and status only.
            Me.DataGridView1.Columns(2).Name = "purchase_order_id"
            Me.DataGridView1.Columns(2).HeaderText = "#PO_iD"
            Me.DataGridView1.Columns(2).DataPropertyName = "purchase_order_id"
            Me.DataGridView1.Columns(2).Width = 60
            Me.DataGridView1.Columns(2).ReadOnly = True

            Me.DataGridView1.Columns(3).Name = "status_name"
            Me.DataGridView1.Columns(3).HeaderText = "EstatusCotizacio"
            Me.DataGridView1.Columns(3).DataPropertyName = "status_name"
            Me.DataGridView1.Columns(3).ReadOnly = True
            Me.DataGridView1.Columns(3).Width = 50

            Me.DataGridView1.Columns(4).Name = "product_id"
            Me.DataGridView1.Columns(4).HeaderText = "SKU"
            Me.DataGridView1.Columns(4).DataPropertyName = "product_id"
            Me.DataGridView1.Columns(4).Width = 50
            Me.DataGridView1.Columns(4).ReadOnly = True

            Me.DataGridView1.Columns(5).Name = "seller_sku"
            Me.DataGridView1.Columns(5).HeaderText = "SellerSku"
            Me.DataGridView1.Columns(5).DataPropertyName = "seller_sku"
            Me.DataGridView1.Columns(5).Width = 70
            Me.DataGridView1.Columns(5).ReadOnly = True

            Me.DataGridView1.Columns(6).Name = "product_name"
            Me.DataGridView1.Columns(6).HeaderText = "Item"
            Me.DataGridView1.Columns(6).DataPropertyName = "product_name"
            Me.DataGridView1.Columns(6).ReadOnly = True
            ' With auto-sizing off and no Width set, the product and supplier name columns keep
            ' the grid's default width, and the user can drag them wider.
            Me.DataGridView1.Columns(6).AutoSizeMode =
            DataGridViewAutoSizeColumnMode.None
            Me.DataGridView1.Columns(6).Resizable =
            DataGridViewTriState.True

            Me.DataGridView1.Columns(7).Name = "supplier_name"
            Me.DataGridView1.Columns(7).HeaderText = "Proveedor"
            Me.DataGridView1.Columns(7).DataPropertyName = "supplier_name"
            Me.DataGridView1.Columns(7).ReadOnly = True
            Me.DataGridView1.Columns(7).AutoSizeMode =
            DataGridViewAutoSizeColumnMode.None
            Me.DataGridView1.Columns(7).Resizable =
            DataGridViewTriState.True

            Me.DataGridView1.Columns(8).Name = "quantity"
            Me.DataGridView1.Columns(8).HeaderText = "Cant"
            Me.DataGridView1.Columns(8).DataPropertyName = "quantity"
            Me.DataGridView1.Columns(8).Width = 30
            Me.DataGridView1.Columns(8).ReadOnly = True
            ' The format "0,0" groups thousands with no decimals, so 1500 shows as "1,500". The
            ' format "0,0.00" used below adds two decimals, so 1234.5 shows as "1,234.50".
            Me.DataGridView1.Columns(8).DefaultCellStyle.Format = "0,0"

            Me.DataGridView1.Columns(9).Name = "unit_cost"
            Me.DataGridView1.Columns(9).HeaderText = "CostoUSD"
            Me.DataGridView1.Columns(9).DataPropertyName = "unit_cost"
            Me.DataGridView1.Columns(9).Width = 70
            Me.DataGridView1.Columns(9).ReadOnly = True
            Me.DataGridView1.Columns(9).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(10).Name = "exchange_type"
            Me.DataGridView1.Columns(10).HeaderText = "TipoCambio"
            Me.DataGridView1.Columns(10).DataPropertyName = "exchange_type"
            Me.DataGridView1.Columns(10).Width = 70
            Me.DataGridView1.Columns(10).ReadOnly = True
            Me.DataGridView1.Columns(10).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(11).Name = "special_price"
            Me.DataGridView1.Columns(11).HeaderText = "SUB"
            Me.DataGridView1.Columns(11).DataPropertyName = "special_price"
            Me.DataGridView1.Columns(11).Width = 70
            Me.DataGridView1.Columns(11).ReadOnly = True
            ' special_price is bound but hidden, so its value stays in each row's cells without
            ' being displayed.
            Me.DataGridView1.Columns(11).Visible = False
            Me.DataGridView1.Columns(11).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(12).Name = "total_usd"
            Me.DataGridView1.Columns(12).HeaderText = "TotalUSD"
            Me.DataGridView1.Columns(12).DataPropertyName = "total_usd"
            Me.DataGridView1.Columns(12).Width = 70
            Me.DataGridView1.Columns(12).ReadOnly = True
            Me.DataGridView1.Columns(12).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(13).Name = "total_mxn"
            Me.DataGridView1.Columns(13).HeaderText = "TotalMXN"
            Me.DataGridView1.Columns(13).DataPropertyName = "total_mxn"
            Me.DataGridView1.Columns(13).Width = 70
            Me.DataGridView1.Columns(13).ReadOnly = True
            Me.DataGridView1.Columns(13).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(14).Name = "advance_payment"
            Me.DataGridView1.Columns(14).HeaderText = "Anticipo"
            Me.DataGridView1.Columns(14).DataPropertyName = "advance_payment"
            Me.DataGridView1.Columns(14).Width = 70
            Me.DataGridView1.Columns(14).ReadOnly = True
            Me.DataGridView1.Columns(14).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(15).Name = "final_payment"
            Me.DataGridView1.Columns(15).HeaderText = "PagoFinal"
            Me.DataGridView1.Columns(15).DataPropertyName = "final_payment"
            Me.DataGridView1.Columns(15).Width = 70
            Me.DataGridView1.Columns(15).ReadOnly = True
            Me.DataGridView1.Columns(15).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(16).Name = "subtotal"
            Me.DataGridView1.Columns(16).HeaderText = "Sub_total"
            Me.DataGridView1.Columns(16).DataPropertyName = "subtotal"
            Me.DataGridView1.Columns(16).Width = 70
            Me.DataGridView1.Columns(16).ReadOnly = True
            Me.DataGridView1.Columns(16).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(17).Name = "payment_sin_sub"
            Me.DataGridView1.Columns(17).HeaderText = "Pago(s/sub)"
            Me.DataGridView1.Columns(17).DataPropertyName = "payment_sin_sub"
            Me.DataGridView1.Columns(17).Width = 70
            Me.DataGridView1.Columns(17).ReadOnly = True
            Me.DataGridView1.Columns(17).DefaultCellStyle.Format = "0,0.00"

            ' total_cbm, fob_cost, cbm, m3 and total_capacity get no format string, so they
            ' display with the default text conversion of their values.
            Me.DataGridView1.Columns(18).Name = "total_cbm"
            Me.DataGridView1.Columns(18).HeaderText = "TotalCBM"
            Me.DataGridView1.Columns(18).DataPropertyName = "total_cbm"
            Me.DataGridView1.Columns(18).Width = 70
            Me.DataGridView1.Columns(18).ReadOnly = True

            Me.DataGridView1.Columns(19).Name = "fob_cost"
            Me.DataGridView1.Columns(19).HeaderText = "FOB"
            Me.DataGridView1.Columns(19).DataPropertyName = "fob_cost"
            Me.DataGridView1.Columns(19).Width = 70
            Me.DataGridView1.Columns(19).ReadOnly = True

            Me.DataGridView1.Columns(20).Name = "cbm"
            Me.DataGridView1.Columns(20).HeaderText = "CBM"
            Me.DataGridView1.Columns(20).DataPropertyName = "cbm"
            Me.DataGridView1.Columns(20).Width = 70
            Me.DataGridView1.Columns(20).ReadOnly = True

            Me.DataGridView1.Columns(21).Name = "m3"
            Me.DataGridView1.Columns(21).HeaderText = "m3"
            Me.DataGridView1.Columns(21).DataPropertyName = "m3"
            Me.DataGridView1.Columns(21).Width = 70
            Me.DataGridView1.Columns(21).ReadOnly = True

            Me.DataGridView1.Columns(22).Name = "total_capacity"
            Me.DataGridView1.Columns(22).HeaderText = "Capacidad"
            Me.DataGridView1.Columns(22).DataPropertyName = "total_capacity"
            Me.DataGridView1.Columns(22).Width = 70
            Me.DataGridView1.Columns(22).ReadOnly = True

            Me.DataGridView1.Columns(23).Name = "arancel"
            Me.DataGridView1.Columns(23).HeaderText = "Arancel"
            Me.DataGridView1.Columns(23).DataPropertyName = "arancel"
            Me.DataGridView1.Columns(23).Width = 70
            Me.DataGridView1.Columns(23).ReadOnly = True
            Me.DataGridView1.Columns(23).DefaultCellStyle.Format = "0,0.00"

            ' Unlike the cost columns around it, dta has no format string, so its value appears
            ' unformatted.
            Me.DataGridView1.Columns(24).Name = "dta"
            Me.DataGridView1.Columns(24).HeaderText = "Dta"
            Me.DataGridView1.Columns(24).DataPropertyName = "dta"
            Me.DataGridView1.Columns(24).Width = 70
            Me.DataGridView1.Columns(24).ReadOnly = True


            Me.DataGridView1.Columns(25).Name = "seafreight"
            Me.DataGridView1.Columns(25).HeaderText = "FleteMar"
            Me.DataGridView1.Columns(25).DataPropertyName = "seafreight"
            Me.DataGridView1.Columns(25).Width = 70
            Me.DataGridView1.Columns(25).ReadOnly = True
            Me.DataGridView1.Columns(25).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(26).Name = "landfreight"
            Me.DataGridView1.Columns(26).HeaderText = "FleteTerr"
            Me.DataGridView1.Columns(26).DataPropertyName = "landfreight"
            Me.DataGridView1.Columns(26).Width = 70
            Me.DataGridView1.Columns(26).ReadOnly = True
            Me.DataGridView1.Columns(26).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(27).Name = "aduana"
            Me.DataGridView1.Columns(27).HeaderText = "Aduana"
            Me.DataGridView1.Columns(27).DataPropertyName = "aduana"
            Me.DataGridView1.Columns(27).Width = 70
            Me.DataGridView1.Columns(27).ReadOnly = True
            Me.DataGridView1.Columns(27).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(28).Name = "nom"
            Me.DataGridView1.Columns(28).HeaderText = "Nom"
            Me.DataGridView1.Columns(28).DataPropertyName = "nom"
            Me.DataGridView1.Columns(28).Width = 70
            Me.DataGridView1.Columns(28).ReadOnly = True
            Me.DataGridView1.Columns(28).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(29).Name = "aditional_cost"
            Me.DataGridView1.Columns(29).HeaderText = "CostoAdicional"
            Me.DataGridView1.Columns(29).DataPropertyName = "aditional_cost"
            Me.DataGridView1.Columns(29).Width = 70
            Me.DataGridView1.Columns(29).ReadOnly = True
            Me.DataGridView1.Columns(29).DefaultCellStyle.Format = "0,0.00"

            Me.DataGridView1.Columns(30).Name = "production_days"
            Me.DataGridView1.Columns(30).HeaderText = "DiasProduccion"
            Me.DataGridView1.Columns(30).DataPropertyName = "production_days"
            Me.DataGridView1.Columns(30).Width = 70
            Me.DataGridView1.Columns(30).ReadOnly = True

            ' The date columns have no format string either, so dates display in the default
            ' format of the current culture.
            Me.DataGridView1.Columns(31).Name = "date_production"
            Me.DataGridView1.Columns(31).HeaderText = "FechaProduccion"
            Me.DataGridView1.Columns(31).DataPropertyName = "date_production"
            Me.DataGridView1.Columns(31).Width = 70
            Me.DataGridView1.Columns(31).ReadOnly = True

            Me.DataGridView1.Columns(32).Name = "date_created"
            Me.DataGridView1.Columns(32).HeaderText = "FechaCreacion"
            Me.DataGridView1.Columns(32).DataPropertyName = "date_created"
            Me.DataGridView1.Columns(32).Width = 70
            Me.DataGridView1.Columns(32).ReadOnly = True

            Me.DataGridView1.Columns(33).Name = "user_name"
            Me.DataGridView1.Columns(33).HeaderText = "Usuario"
            Me.DataGridView1.Columns(33).DataPropertyName = "user_name"
            Me.DataGridView1.Columns(33).Width = 70
            Me.DataGridView1.Columns(33).ReadOnly = True

            ' supplier_id is bound but hidden, so each row carries the supplier id that the query
            ' filtered on.
            Me.DataGridView1.Columns(34).Name = "supplier_id"
            Me.DataGridView1.Columns(34).HeaderText = "supplier_id"
            Me.DataGridView1.Columns(34).DataPropertyName = "supplier_id"
            Me.DataGridView1.Columns(34).ReadOnly = True
            Me.DataGridView1.Columns(34).Visible = False


            ' Binding comes after the layout, so the grid fills the prepared columns by
            ' DataPropertyName instead of building its own.
            Me.DataGridView1.DataSource = ds_puerchase.Tables(0)


        Else
            ' With no rows, the grid stays unconfigured and unbound. The critical-icon message box
            ' blocks until it is dismissed, and the form then stays open and empty.
            GroupBox2.Text = "Resultado: 0"
            MsgBox("Sin resultados en la busqueda", vbCritical, "Sin resultados")
        End If
    End Sub
End Class
