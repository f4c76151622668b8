' Shows one purchase order, whose id is read from POIDTxt, in three parts: the supplier name, a
' grid of detail lines and a grid of payments. Each part is loaded by its own parameterised MySQL
' query passed to ModelMain._GetDataSet. The Load handler runs these steps in a fixed order, and
' the detail grid must be filled before _Validate greys out and locks the lines that already carry
' a container name. Ticking unlocked lines and pressing the assign button adds up their m3 values
' into PurchaseAssignContainer.totalM3 before that dialog opens. The form is disposed whenever it
' closes.
Imports MySql.Data.MySqlClient

''' <summary>
''' The form keeps its state in its controls: POIDTxt supplies the order id to every query, and the
''' grids hold the loaded rows that the button handlers read back.
''' </summary>
Public Class PurchaseOrderFormOLD
    ''' <summary>
    ''' _SearchOCHeader, _SearchOCDetail and _SearchPaymentsOC each read POIDTxt.Text, so it must
    ''' already hold the order id when the form loads. _Validate comes after _SearchOCDetail because
    ''' it marks only the rows already bound to the grid, so running it earlier would mark nothing
    ''' from this order.
    ''' </summary>
    Private Sub PurchaseOrderForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _SearchOCHeader()
        _SearchOCDetail()
        _Validate()
        _SearchPaymentsOC()
    End Sub

    ''' <summary>
    ''' Rebuilds the detail grid from scratch on each call: old columns and binding are dropped,
    ''' ralvenor_v_purchase_order_detail is queried for the order in POIDTxt, the columns are
    ''' defined by hand and the table is bound last. A second call also removes any ticks and the
    ''' grey locking set by _Validate, so _Validate has to run again after it.
    ''' </summary>
    Public Sub _SearchOCDetail()
        Dim cmd As New MySqlCommand
        Dim ds As New DataSet

        Dim QueryNumRows As Integer
        Dim chkBoxColumn As DataGridViewCheckBoxColumn
        ' Starting from an empty grid makes the column indexes used below refer to freshly created
        ' columns and not to those of a previous load.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing


        ' Status text on the parent MDI window's label; nothing in this file changes it again
        ' after the query.
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        cmd.CommandText = "SELECT * FROM ralvenor_v_purchase_order_detail WHERE purchase_order_id = @purchase_order_id"
        cmd.Parameters.AddWithValue("@purchase_order_id", POIDTxt.Text)
        ' The order id goes to the view as a parameter, so the text in POIDTxt is sent as a value
        ' and not as part of the SQL. Only Tables(0) of the returned set is used below.
        ds = ModelMain._GetDataSet(cmd, "ds_OCdetail")
        QueryNumRows = ds.Tables(0).Rows.Count
        GroupBox3.Text = "Resultado: " & QueryNumRows & " registros" 'label assigned with the count of rows.

        ' With automatic generation off, only the columns mapped below appear. Each
        ' DataPropertyName must match a column name in ralvenor_v_purchase_order_detail exactly, or
        ' that grid column stays empty.
        DataGridView1.AutoGenerateColumns = False
        ' ColumnCount creates 36 plain text columns at indexes 0 to 35. Inserting the checkbox at
        ' index 0 just below shifts them to 1 to 36, for 37 columns in all, which is why the last
        ' mapping uses Columns(36).
        DataGridView1.ColumnCount = 36

        ' The checkbox column has no DataPropertyName, so it is not bound to the table; its ticks
        ' live only in the grid and are lost on the next rebuild. It is named "chk" because
        ' AssignContainerBtn_Click looks it up by that name, while _Validate reaches it as
        ' Cells(0).
        chkBoxColumn = New DataGridViewCheckBoxColumn()
        chkBoxColumn.HeaderText = ""
        chkBoxColumn.Width = 25
        chkBoxColumn.Name = "chk"
        DataGridView1.Columns.Insert(0, chkBoxColumn)

        ' Each mapped column follows the same pattern: Name is the key used by Cells("...")
        ' lookups elsewhere in the form, HeaderText is the caption, ReadOnly blocks editing in the
        ' grid, and AllCells sizes the column to its widest cell including the header.
        DataGridView1.Columns(1).Name = "product_id"
        DataGridView1.Columns(1).HeaderText = "SKU"
        DataGridView1.Columns(1).DataPropertyName = "product_id"
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        DataGridView1.Columns(2).Name = "product_name"
        DataGridView1.Columns(2).HeaderText = "NombreProducto"
        DataGridView1.Columns(2).DataPropertyName = "product_name"
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        DataGridView1.Columns(3).Name = "seller_sku"
        DataGridView1.Columns(3).HeaderText = "SellerSKU"
        DataGridView1.Columns(3).DataPropertyName = "seller_sku"
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        DataGridView1.Columns(4).Name = "production_days"
        DataGridView1.Columns(4).HeaderText = "DiasProduccion"
        DataGridView1.Columns(4).DataPropertyName = "production_days"
        DataGridView1.Columns(4).ReadOnly = True
        DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        DataGridView1.Columns(5).Name = "quantity"
        DataGridView1.Columns(5).HeaderText = "Cantidad"
        DataGridView1.Columns(5).DataPropertyName = "quantity"
        DataGridView1.Columns(5).ReadOnly = True
        DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        'CostoUsd
        DataGridView1.Columns(6).Name = "unit_cost_tax_exc"
        DataGridView1.Columns(6).HeaderText = "CostoU(USD)"
        DataGridView1.Columns(6).DataPropertyName = "unit_cost_tax_exc"
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ' "0,0.00" groups thousands and fixes two decimals, so 1234.5 is shown as 1,234.50 with
        ' the separators of the current culture. The format changes display only; the bound value
        ' keeps its full precision.
        DataGridView1.Columns(6).DefaultCellStyle.Format = "0,0.00"

        'TipoCambioCosto, to calculate Costomxn
        DataGridView1.Columns(7).Name = "exchange_type"
        DataGridView1.Columns(7).HeaderText = "TipoCambio"
        DataGridView1.Columns(7).DataPropertyName = "exchange_type"
        DataGridView1.Columns(7).ReadOnly = True
        DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(7).DefaultCellStyle.Format = "0,0.00"

        'Costototalusd
        DataGridView1.Columns(8).Name = "total_usd"
        DataGridView1.Columns(8).HeaderText = "CostoT(USD)"
        DataGridView1.Columns(8).DataPropertyName = "total_usd"
        DataGridView1.Columns(8).ReadOnly = True
        DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(8).DefaultCellStyle.Format = "0,0.00"

        'Costototalmxn
        DataGridView1.Columns(9).Name = "total_mxn"
        DataGridView1.Columns(9).HeaderText = "CostoT(MXN)"
        DataGridView1.Columns(9).DataPropertyName = "total_mxn"
        DataGridView1.Columns(9).ReadOnly = True
        DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(9).DefaultCellStyle.Format = "0,0.00"

        'Anticipo(USD)
        DataGridView1.Columns(10).Name = "advance_payment_usd"
        DataGridView1.Columns(10).HeaderText = "Anticipo(USD)"
        DataGridView1.Columns(10).DataPropertyName = "advance_payment_usd"
        DataGridView1.Columns(10).ReadOnly = True
        DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(10).DefaultCellStyle.Format = "0,0.00"

        'exchange_type_advance_payment
        DataGridView1.Columns(11).Name = "exchange_type_advance_payment"
        DataGridView1.Columns(11).HeaderText = "TipoCambio"
        DataGridView1.Columns(11).DataPropertyName = "exchange_type_advance_payment"
        DataGridView1.Columns(11).ReadOnly = True
        DataGridView1.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(11).DefaultCellStyle.Format = "0,0.00"

        'Anticipo(MXN)
        DataGridView1.Columns(12).Name = "advance_payment_mxn"
        DataGridView1.Columns(12).HeaderText = "Anticipo(MXN)"
        DataGridView1.Columns(12).DataPropertyName = "advance_payment_mxn"
        DataGridView1.Columns(12).ReadOnly = True
        DataGridView1.Columns(12).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(12).DefaultCellStyle.Format = "0,0.00"

        'FechaAnticipo
        DataGridView1.Columns(13).Name = "date_payment_advance"
        DataGridView1.Columns(13).HeaderText = "FechaAnticipo"
        DataGridView1.Columns(13).DataPropertyName = "date_payment_advance"
        DataGridView1.Columns(13).ReadOnly = True
        DataGridView1.Columns(13).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ' "d" is the short date pattern of the current culture, so only the date part is shown;
        ' the other two payment dates use the same format.
        DataGridView1.Columns(13).DefaultCellStyle.Format = "d"

        'StatusAnticipo
        DataGridView1.Columns(14).Name = "status_advance_payment"
        DataGridView1.Columns(14).HeaderText = "StatusAnticipo"
        DataGridView1.Columns(14).DataPropertyName = "status_advance_payment"
        DataGridView1.Columns(14).ReadOnly = True
        DataGridView1.Columns(14).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(14).DefaultCellStyle.Format = "0,0.00"

        'final_payment_usd
        DataGridView1.Columns(15).Name = "final_payment_usd"
        DataGridView1.Columns(15).HeaderText = "PagoFinal(USD)"
        DataGridView1.Columns(15).DataPropertyName = "final_payment_usd"
        DataGridView1.Columns(15).ReadOnly = True
        DataGridView1.Columns(15).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(15).DefaultCellStyle.Format = "0,0.00"

        'exchange_type_final_payment
        DataGridView1.Columns(16).Name = "exchange_type_final_payment"
        DataGridView1.Columns(16).HeaderText = "TipoCambio"
        DataGridView1.Columns(16).DataPropertyName = "exchange_type_final_payment"
        DataGridView1.Columns(16).ReadOnly = True
        DataGridView1.Columns(16).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(16).DefaultCellStyle.Format = "0,0.00"

        'final_payment_mxn
        DataGridView1.Columns(17).Name = "final_payment_mxn"
        DataGridView1.Columns(17).HeaderText = "PagoFinal(MXN)"
        DataGridView1.Columns(17).DataPropertyName = "final_payment_mxn"
        DataGridView1.Columns(17).ReadOnly = True
        DataGridView1.Columns(17).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(17).DefaultCellStyle.Format = "0,0.00"

        'FechaPagoFinal
        DataGridView1.Columns(18).Name = "date_payment_final"
        DataGridView1.Columns(18).HeaderText = "FechaPagoFinal"
        DataGridView1.Columns(18).DataPropertyName = "date_payment_final"
        DataGridView1.Columns(18).ReadOnly = True
        DataGridView1.Columns(18).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(18).DefaultCellStyle.Format = "d"

        'StatusPagoFinal
        DataGridView1.Columns(19).Name = "status_final_payment"
        DataGridView1.Columns(19).HeaderText = "StatusPagoFinal"
        DataGridView1.Columns(19).DataPropertyName = "status_final_payment"
        DataGridView1.Columns(19).ReadOnly = True
        DataGridView1.Columns(19).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(19).DefaultCellStyle.Format = "0,0.00"

        'PagoSpecialUsd
        DataGridView1.Columns(20).Name = "special_payment_usd"
        DataGridView1.Columns(20).HeaderText = "PagoSUB(USD)"
        DataGridView1.Columns(20).DataPropertyName = "special_payment_usd"
        DataGridView1.Columns(20).ReadOnly = True
        DataGridView1.Columns(20).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(20).DefaultCellStyle.Format = "0,0.00"

        'exchange_type_special_payment
        DataGridView1.Columns(21).Name = "exchange_type_special_payment"
        DataGridView1.Columns(21).HeaderText = "TipoCambio"
        DataGridView1.Columns(21).DataPropertyName = "exchange_type_special_payment"
        DataGridView1.Columns(21).ReadOnly = True
        DataGridView1.Columns(21).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(21).DefaultCellStyle.Format = "0,0.00"

        'PagoSpecialMxn
        DataGridView1.Columns(22).Name = "special_payment_mxn"
        DataGridView1.Columns(22).HeaderText = "PagoSUB(MXN)"
        DataGridView1.Columns(22).DataPropertyName = "special_payment_mxn"
        DataGridView1.Columns(22).ReadOnly = True
        DataGridView1.Columns(22).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(22).DefaultCellStyle.Format = "0,0.00"

        'FechaPagoSub
        DataGridView1.Columns(23).Name = "date_payment_sub"
        DataGridView1.Columns(23).HeaderText = "FechaPagoSUB"
        DataGridView1.Columns(23).DataPropertyName = "date_payment_sub"
        DataGridView1.Columns(23).ReadOnly = True
        DataGridView1.Columns(23).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(23).DefaultCellStyle.Format = "d"

        'StatusPagoSub
        DataGridView1.Columns(24).Name = "status_special_payment"
        DataGridView1.Columns(24).HeaderText = "StatusPagoSUB"
        DataGridView1.Columns(24).DataPropertyName = "status_special_payment"
        DataGridView1.Columns(24).ReadOnly = True
        DataGridView1.Columns(24).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(24).DefaultCellStyle.Format = "0,0.00"

        'CBM
        DataGridView1.Columns(25).Name = "cbm"
        DataGridView1.Columns(25).HeaderText = "CBM"
        DataGridView1.Columns(25).DataPropertyName = "cbm"
        DataGridView1.Columns(25).ReadOnly = True
        DataGridView1.Columns(25).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ' CBM and M3 show four decimals instead of two, so 12.34567 is displayed as 12.3457 after
        ' rounding.
        DataGridView1.Columns(25).DefaultCellStyle.Format = "0,0.0000"

        'M3
        DataGridView1.Columns(26).Name = "m3"
        DataGridView1.Columns(26).HeaderText = "M3"
        DataGridView1.Columns(26).DataPropertyName = "m3"
        DataGridView1.Columns(26).ReadOnly = True
        DataGridView1.Columns(26).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(26).DefaultCellStyle.Format = "0,0.0000"

        'Arancel
        DataGridView1.Columns(27).Name = "arancel"
        DataGridView1.Columns(27).HeaderText = "Arancel"
        DataGridView1.Columns(27).DataPropertyName = "arancel"
        DataGridView1.Columns(27).ReadOnly = True
        DataGridView1.Columns(27).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(27).DefaultCellStyle.Format = "0,0.00"

        'Dta
        DataGridView1.Columns(28).Name = "dta"
        DataGridView1.Columns(28).HeaderText = "Dta"
        DataGridView1.Columns(28).DataPropertyName = "dta"
        DataGridView1.Columns(28).ReadOnly = True
        DataGridView1.Columns(28).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(28).DefaultCellStyle.Format = "0,0.00"

        'SeaFreight
        DataGridView1.Columns(29).Name = "seafreight"
        DataGridView1.Columns(29).HeaderText = "FleteMar"
        DataGridView1.Columns(29).DataPropertyName = "seafreight"
        DataGridView1.Columns(29).ReadOnly = True
        DataGridView1.Columns(29).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(29).DefaultCellStyle.Format = "0,0.00"

        'LandFreight
        DataGridView1.Columns(30).Name = "landfreight"
        DataGridView1.Columns(30).HeaderText = "FleteTer"
        DataGridView1.Columns(30).DataPropertyName = "landfreight"
        DataGridView1.Columns(30).ReadOnly = True
        DataGridView1.Columns(30).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(30).DefaultCellStyle.Format = "0,0.00"

        'Aduana
        DataGridView1.Columns(31).Name = "aduana"
        DataGridView1.Columns(31).HeaderText = "Aduana"
        DataGridView1.Columns(31).DataPropertyName = "aduana"
        DataGridView1.Columns(31).ReadOnly = True
        DataGridView1.Columns(31).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(31).DefaultCellStyle.Format = "0,0.00"

        'NOM
        DataGridView1.Columns(32).Name = "nom"
        DataGridView1.Columns(32).HeaderText = "NOM"
        DataGridView1.Columns(32).DataPropertyName = "nom"
        DataGridView1.Columns(32).ReadOnly = True
        DataGridView1.Columns(32).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(32).DefaultCellStyle.Format = "0,0.00"

        'CostoAdicional
        DataGridView1.Columns(33).Name = "aditional_cost"
        DataGridView1.Columns(33).HeaderText = "CostoAdicional"
        DataGridView1.Columns(33).DataPropertyName = "aditional_cost"
        DataGridView1.Columns(33).ReadOnly = True
        DataGridView1.Columns(33).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(33).DefaultCellStyle.Format = "0,0.00"

        'status_name
        DataGridView1.Columns(34).Name = "status_name"
        DataGridView1.Columns(34).HeaderText = "Status"
        DataGridView1.Columns(34).DataPropertyName = "status_name"
        DataGridView1.Columns(34).ReadOnly = True
        DataGridView1.Columns(34).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        'QuoteId
        DataGridView1.Columns(35).Name = "quote_id"
        DataGridView1.Columns(35).HeaderText = "#Cot"
        DataGridView1.Columns(35).DataPropertyName = "quote_id"
        DataGridView1.Columns(35).ReadOnly = True
        DataGridView1.Columns(35).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ' quote_id stays bound but hidden, so each row still holds the value in its cell although
        ' users do not see it.
        DataGridView1.Columns(35).Visible = False

        'NombreContenedor
        DataGridView1.Columns(36).Name = "container_name"
        DataGridView1.Columns(36).HeaderText = "NombreContenedor"
        DataGridView1.Columns(36).DataPropertyName = "container_name"
        DataGridView1.Columns(36).ReadOnly = True
        DataGridView1.Columns(36).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(36).Visible = True

        ' Binding comes last so the rows are matched by DataPropertyName to the columns defined
        ' above; with AutoGenerateColumns off, table columns without a mapping are not shown.
        DataGridView1.DataSource = ds.Tables(0)
    End Sub

    ''' <summary>
    ''' Fills supplierNameTxt for the order in POIDTxt by joining the detail lines to their header
    ''' and the header to its supplier.
    ''' </summary>
    Public Sub _SearchOCHeader()
        Dim cmd As New MySqlCommand
        Dim ds As New DataSet


        ' The WHERE keeps a single order id and the GROUP BY folds its lines into one group, so at
        ' most one row comes back and Rows(0) below is the only candidate.
        cmd.CommandText = "SELECT
	                        c.supplier_name,
	                        SUM(a.cbm) AS total_cbm,
	                        SUM(a.unit_cost_tax_exc * a.quantity) AS total_oc
                            FROM
	                        purchase_order_detail AS a
	                        LEFT JOIN purchase_order_header AS b ON a.purchase_order_id = b.purchase_order_id
	                        LEFT JOIN supplier AS c ON b.supplier_id = c.supplier_id
                            WHERE
                            a.purchase_order_id = @purchase_order_id                            
                            GROUP BY
	                        a.purchase_order_id
                            LIMIT 1"
        ' The same POIDTxt text feeds the header, detail and payment queries, so all three show
        ' the same order as long as the textbox is not changed between calls.
        cmd.Parameters.AddWithValue("@purchase_order_id", POIDTxt.Text)

        ds = ModelMain._GetDataSet(cmd, "ds_OCheader")

        ' The query starts from the detail table, so an order with no detail lines returns no row
        ' and the name is left blank. A missing header or supplier still returns a row. Through the LEFT
        ' JOINs supplier_name is then DBNull, which ToString shows as a blank name.
        If ds.Tables(0).Rows.Count > 0 Then
            supplierNameTxt.Text = ds.Tables(0).Rows(0)("supplier_name").ToString
        Else
            supplierNameTxt.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Greys out each detail row whose container_name is not DBNull and makes its checkbox cell
    ''' read-only, so lines that already have a container cannot be ticked for
    ''' AssignContainerBtn_Click. Rows with DBNull stay white and can be ticked. It works on
    ''' whatever rows the grid holds at the time, so it must follow _SearchOCDetail and be repeated
    ''' after any rebuild.
    ''' </summary>
    Public Sub _Validate()
        Dim rowIndex As Integer
        For rowIndex = 0 To DataGridView1.Rows.Count - 1 Step 1
           Dim validate =  DataGridView1.Rows(rowIndex).Cells("container_name").Value
            ' Only DBNull counts as unassigned; an empty string coming from the database is not
            ' DBNull, so such a row is still greyed and locked.
            If IsDBNull(validate) Then
            Else
                ' 191,191,191 is a mid grey set through the row's DefaultCellStyle, so every cell
                ' of the line takes it.
                DataGridView1.Rows(rowIndex).DefaultCellStyle.BackColor = Color.FromArgb(191, 191, 191)
                ' Cells(0) is the checkbox column inserted first in _SearchOCDetail; the other
                ' columns are already read-only, so this lock is what keeps the line from being
                ' ticked.
                DataGridView1.Rows(rowIndex).Cells(0).ReadOnly = True
            End If

        Next
    End Sub
    ''' <summary>
    ''' Loads the payments recorded against the order in POIDTxt into DataGridView2. When there are
    ''' none, the grid is left with no columns and the count is written to GroupBox4; otherwise four
    ''' read-only columns are defined and the table is bound. GroupBox4's text is written only in
    ''' the empty case.
    ''' </summary>
    Public Sub _SearchPaymentsOC()
        Dim cmd As New MySqlCommand
        Dim ds As New DataSet

        Dim QueryNumRows As Integer
        ' The old binding is removed and the columns cleared, so a second call starts from an
        ' empty grid whether or not the previous load found payments.
        DataGridView2.DataSource = Nothing
        DataGridView2.Columns.Clear()

        ' The INNER JOINs drop any payment whose order is missing from ralvenor_v_purchase_order_list
        ' or whose payment_type_id has no match in payment_type. Only four of the selected fields
        ' are shown.
        cmd.CommandText = "SELECT
                            a.payment_note_id,
                            a.source_id as purchase_order_id,
                            a.payment_type_id,
                            a.amount_payed_usd,
                            a.date_created,
                            b.supplier_name,
                            b.total_cost_usd,
                            b.total_cost_mxn,
                            b.advance_usd,
                            b.advance_mxn,
                            b.final_payment_usd,
                            b.final_payment_mxn,
                            b.total_special_usd,
                            b.total_special_mxn,
                            b.container_name,
                            c.type_name AS payment_type_name
                            FROM
                            payment_note_purchase AS a
                            INNER JOIN ralvenor_v_purchase_order_list AS b ON a.source_id = b.purchase_order_id
                            INNER JOIN payment_type AS c ON a.payment_type_id = c.payment_type_id
                            WHERE a.source_id = @purchase_order_id;"
        cmd.Parameters.AddWithValue("@purchase_order_id", POIDTxt.Text)

        ds = ModelMain._GetDataSet(cmd, "ds_payment")

        QueryNumRows = ds.Tables(0).Rows.Count
        If QueryNumRows = 0 Then
            GroupBox4.Text = "Resultado: " & QueryNumRows & " registros." 'label assigned with the count of rows.
        Else

            DataGridView2.AutoGenerateColumns = False
            ' No checkbox is inserted in this grid, so indexes 0 to 3 map directly onto the four
            ' fields below.
            DataGridView2.ColumnCount = 4

            DataGridView2.Columns(0).Name = "payment_note_id"
            DataGridView2.Columns(0).HeaderText = "NotaPago"
            DataGridView2.Columns(0).DataPropertyName = "payment_note_id"
            DataGridView2.Columns(0).ReadOnly = True
            DataGridView2.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DataGridView2.Columns(1).Name = "payment_type_name"
            DataGridView2.Columns(1).HeaderText = "TipoPago"
            DataGridView2.Columns(1).DataPropertyName = "payment_type_name"
            DataGridView2.Columns(1).ReadOnly = True
            DataGridView2.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DataGridView2.Columns(2).Name = "amount_payed_usd"
            DataGridView2.Columns(2).HeaderText = "MontoUSD"
            DataGridView2.Columns(2).DataPropertyName = "amount_payed_usd"
            DataGridView2.Columns(2).ReadOnly = True
            DataGridView2.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DataGridView2.Columns(3).Name = "date_created"
            DataGridView2.Columns(3).HeaderText = "FechaPago"
            DataGridView2.Columns(3).DataPropertyName = "date_created"
            DataGridView2.Columns(3).ReadOnly = True
            DataGridView2.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            DataGridView2.DataSource = ds.Tables(0)

        End If

    End Sub

    ''' <summary>
    ''' Disposing the form as it closes releases it and its controls instead of keeping it for
    ''' reuse; opening it again needs a new instance, whose Load handler runs all four loading steps
    ''' again.
    ''' </summary>
    Private Sub PurchaseOrderForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The close button disposes the form directly, which also removes its window from the screen.
    ''' </summary>
    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Passes the total volume of the ticked detail lines to the container assignment dialog. Rows
    ''' locked by _Validate cannot be ticked, so only lines without a container contribute. With no
    ''' ticks it only shows a notice, and if the user answers No to the confirmation nothing is
    ''' passed on.
    ''' </summary>
    Private Sub AssignContainerBtn_Click(sender As Object, e As EventArgs) Handles AssignContainerBtn.Click

        ' Counts the ticked rows through the named "chk" cell. A checkbox the user never touched
        ' holds Nothing rather than False, and neither matches True, so only rows the user
        ' actually ticked are counted.
        Dim chkdRowsQuery = From Rows As DataGridViewRow In DataGridView1.Rows
                            Where Rows.Cells("chk").Value = True
                            Select Rows

        Dim listcount As Integer = chkdRowsQuery.ToList.Count


        Dim result As Integer
        Dim totalM3 As Decimal

        If listcount = 0 Then
            MsgBox("Ningun articulo esta seleccionada", vbInformation, "Aviso")
            Exit Sub
        Else
            ' The answer is kept in an Integer and compared with DialogResult.No; with a Yes/No
            ' box, the only other answer is Yes, which goes on to the sum.
            result = MessageBox.Show("¿Esta a punto de hacer un cambio masivo en MERCHANT RALVENOR, desea continuar?", "Aviso", MessageBoxButtons.YesNo)
            If result = DialogResult.No Then
                Exit Sub
            End If

            Dim rowIndex As Integer
            For rowIndex = 0 To DataGridView1.Rows.Count - 1 Step 1
                ' Convert.ToBoolean turns the Nothing of an untouched cell into False, so the rows
                ' summed here are the same rows that were counted above.
                If Convert.ToBoolean(DataGridView1.Item("chk", rowIndex).Value) Then
                    ' The volumes of all ticked rows are added up. For example, ticked rows with
                    ' m3 1.2500 and 0.7500 give totalM3 = 2.0000. A ticked row whose m3 is DBNull
                    ' adds nothing to the total.
                    If Not IsDBNull(DataGridView1.Rows(rowIndex).Cells("m3").Value) Then
                        ' Cell values are Objects, so m3 is converted to Decimal at run time for
                        ' the addition; the four-decimal display format does not round the value
                        ' that is added.
                        totalM3 = totalM3 + DataGridView1.Rows(rowIndex).Cells("m3").Value
                    End If
                End If
            Next
            ' totalM3 is set on PurchaseAssignContainer before ShowDialog, so the dialog already
            ' has the total when it opens. ShowDialog blocks until the dialog closes, and after
            ' that the handler ends without reloading the grids.
            PurchaseAssignContainer.totalM3 = totalM3
            PurchaseAssignContainer.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Opens the quotation form modally; no order id or grid data is passed from here, and the
    ''' grids are not reloaded after it closes.
    ''' </summary>
    Private Sub addQuotation_Click(sender As Object, e As EventArgs) Handles addQuotation.Click
        PurchaseOrderFormAddQuotation.ShowDialog()
    End Sub

End Class
