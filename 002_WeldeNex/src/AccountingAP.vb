' Provides a search screen for accounts-payable records. On load it fills the supplier and status
' lists, each with a leading "0" row that means no filter. The search routine builds one query
' from the text, supplier, status and date filters, then lays out the grid columns and binds the
' results to the grid. After binding, the invoice-cost column is totalled. Double-clicking an
' invoice number passes that row's ids to the payments form and opens it.
Imports MySql.Data.MySqlClient

Public Class AccountingAP
    Private Sub AccountingAP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim command As New MySqlCommand
        Dim ds_supplier_list As DataSet
        Dim ds_status_list As DataSet

        ' The extra row with id 0 is the "choose an option" entry; the search treats a supplier
        ' value of 0 as no supplier filter.
        command.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        ds_supplier_list = _GetDataSet(command, "ds_supplier_list")
        With CBSupplier_id
            .DataSource = ds_supplier_list.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        ' Status id 0 stands for all statuses, so a selected value of 0 adds no status condition.
        command.CommandText = "SELECT 0 AS 'accounts_payable_status_id', '--Todos--' AS 'accounts_payable_status_name' UNION SELECT accounts_payable_status_id,accounts_payable_status_name FROM accounts_payable_status ORDER BY 1;"
        ds_status_list = _GetDataSet(command, "ds_status_list")
        With StatusIdCB
            .DataSource = ds_status_list.Tables(0)
            .DisplayMember = "accounts_payable_status_name"
            .ValueMember = "accounts_payable_status_id"
            .SelectedIndex = 0
        End With

        ' By default the date range runs from today to tomorrow.
        DateTimePicker1.Value = DateTime.Now.AddDays(0)
        DateTimePicker2.Value = DateTime.Now.AddDays(1)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _Search()
    End Sub

    Private Sub _Search()
        ' Each picker date is turned into a yyyy-MM-dd string. These strings are compared with
        ' each other and placed into the SQL text.
        Dim fecha_ini_ As Date = Convert.ToDateTime(DateTimePicker1.Text)
        Dim fecha_ini As String = String.Format("{0:yyyy-MM-dd}", fecha_ini_)
        Dim fecha_fin_ As Date = Convert.ToDateTime(DateTimePicker2.Text)
        Dim fecha_fin As String = String.Format("{0:yyyy-MM-dd}", fecha_fin_)
        ' SelectedValue comes from the ValueMember column, which is the numeric id from the list
        ' query, or 0 for the placeholder row.
        Dim supplier_id As Integer = CInt(CBSupplier_id.SelectedValue.ToString)
        Dim status_id As Integer = CInt(StatusIdCB.SelectedValue.ToString)
        Dim search As String = SearchTxt.Text
        Dim rowscount As Integer
        Dim ds_orderlist As DataSet

        Dim command As New MySqlCommand

        ' Columns are cleared so the layout below can be rebuilt on every search without piling up
        ' duplicate columns.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        ' "1=1" lets every optional filter below start with AND, whichever filters are present.
        command.CommandText = "SELECT * FROM mu_v_accounts_payable AS a WHERE 1=1 "

        'BUSCA POR TEXTO
        If Len(search) > 3 Then
            ' Text shorter than four characters is ignored. For example, "A123" matches any
            ' invoice number that contains it.
            command.CommandText += " And (a.invoice_nbr like @search )"
            command.Parameters.AddWithValue("@search", "%" & search & "%")
        End If

        'CONSIDERAR O NO LAS FECHAS
        If chb_FilterByDate.Checked Then
            'VALIDACION DE FECHAS
            If fecha_ini > fecha_fin Then
                ' Because yyyy-MM-dd strings sort in date order, comparing them as text finds a
                ' start date later than the end date. In that case both pickers are reset and the
                ' search stops without running a query.
                DateTimePicker1.Value = Today()
                DateTimePicker2.Value = Today()
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Return
            End If
        Else
            ' "0" marks the dates as unused, so the date block further down adds no date
            ' condition.
            fecha_ini = "0"
            fecha_fin = "0"
        End If

        'FILTRA POR PROVEEDOR
        If Not supplier_id = 0 Then
            ' The id is an Integer, so it is appended as a plain numeric literal.
            command.CommandText += " AND (a.supplier_id = " & supplier_id & ")"
        End If

        'FILTRA POR STATUS
        If Not status_id = 0 Then
            command.CommandText += " AND (a.current_status_id = " & status_id & ")"
        End If

        'CONSIDERAR O NO LAS FECHAS
        If Not fecha_ini = "0" And Not fecha_fin = "0" Then

            'BUSQUEDA ENTRE FECHAS
            If fecha_ini = fecha_fin Then
                ' When start and end are the same day, the query matches any date_created whose
                ' text contains that one day.
                command.CommandText += " AND (a.date_created like '%" + fecha_ini + "%')"
            Else
                ' The range runs up to, but not including, midnight after the end day, so the
                ' whole end day is included.
                command.CommandText += " AND (a.date_created >= '" + fecha_ini + "' AND a.date_created < DATE_ADD('" + fecha_fin + "', INTERVAL 1 DAY))"
            End If
        End If

        ' ORDER BY must come after every WHERE condition, so it is appended last.
        command.CommandText += " ORDER BY date_created"

        ds_orderlist = _GetDataSet(command, "ds_orderlist")

        rowscount = ds_orderlist.Tables(0).Rows.Count

        ' With no rows, the count label and the total are reset, so results from an earlier search
        ' do not remain on screen.
        If Not rowscount > 0 Then

            GroupBox2.Text = "Resultado: 0"
            ' The format "0,0.00" adds group separators and two decimals, for example 1234.5
            ' becomes "1,234.50".
            TXTTotalAmount.Text = CDec(0).ToString("0,0.00")
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            'LLENA EL GRID VIEW DE LAS FACTURAS
            GroupBox2.Text = "Resultado: " & rowscount & " registros"
            ' With automatic columns off, the grid shows only the columns defined below, matched
            ' to the query fields by DataPropertyName.
            DataGridView1.AutoGenerateColumns = False
            ' Nine data columns are created first. Inserting the checkbox at index 0 then moves
            ' them to indexes 1 through 9, which is why the names below start at column 1.
            DataGridView1.ColumnCount = 9

            'CHECK BOX COLUMN
            Dim chkColumn As New DataGridViewCheckBoxColumn()
            chkColumn.HeaderText = ""
            chkColumn.Width = 25
            chkColumn.Name = "chk"
            DataGridView1.Columns.Insert(0, chkColumn)

            DataGridView1.Columns(1).Name = "ap_id"
            DataGridView1.Columns(1).HeaderText = "#APiD"
            DataGridView1.Columns(1).DataPropertyName = "ap_id"
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(1).ReadOnly = True


            DataGridView1.Columns(2).Name = "invoice_nbr"
            DataGridView1.Columns(2).HeaderText = "No.Factura"
            DataGridView1.Columns(2).DataPropertyName = "invoice_nbr"
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(2).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(3).Name = "invoice_date"
            DataGridView1.Columns(3).HeaderText = "FechaFactura"
            DataGridView1.Columns(3).DataPropertyName = "invoice_date"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(3).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(4).Name = "accounts_payable_status_name"
            DataGridView1.Columns(4).HeaderText = "EstatusActual"
            DataGridView1.Columns(4).DataPropertyName = "accounts_payable_status_name"
            DataGridView1.Columns(4).ReadOnly = True
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(4).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(5).Name = "user_name"
            DataGridView1.Columns(5).HeaderText = "CreadaPor"
            DataGridView1.Columns(5).DataPropertyName = "user_name"
            DataGridView1.Columns(5).ReadOnly = True
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(5).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(6).Name = "date_created"
            DataGridView1.Columns(6).HeaderText = "FechaCreacion"
            DataGridView1.Columns(6).DataPropertyName = "date_created"
            DataGridView1.Columns(6).ReadOnly = True
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(6).Resizable = DataGridViewTriState.True


            DataGridView1.Columns(7).Name = "extended_cost_tax_exc"
            DataGridView1.Columns(7).HeaderText = "Total(s/IVA)"
            DataGridView1.Columns(7).DataPropertyName = "extended_cost_tax_exc"
            DataGridView1.Columns(7).ReadOnly = True
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(7).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(8).Name = "supplier_name"
            DataGridView1.Columns(8).HeaderText = "Proveedor"
            DataGridView1.Columns(8).DataPropertyName = "supplier_name"
            DataGridView1.Columns(8).Width = 70
            DataGridView1.Columns(8).ReadOnly = True

            DataGridView1.Columns(9).Name = "paynote_id"
            DataGridView1.Columns(9).HeaderText = "NotaPago"
            DataGridView1.Columns(9).DataPropertyName = "paynote_id"
            DataGridView1.Columns(9).ReadOnly = True
            DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(9).Resizable = DataGridViewTriState.True


            ' Binding happens only after all columns are set up, so each one takes its data from
            ' its DataPropertyName.
            DataGridView1.DataSource = ds_orderlist.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
            MDIParent1.MDIMessage_lbl.Text = "..."

            'TOTALES
            _getTotals()

        End If

    End Sub

    ''' <summary>
    ''' Sums the cost column from the grid cells rather than from the DataSet. It must therefore run
    ''' after the grid is bound, and it relies on the column being named "extended_cost_tax_exc".
    ''' </summary>
    Private Sub _getTotals()
        Dim total_amount As Decimal
        For i = 0 To DataGridView1.Rows.Count - 1
            ' A null cost adds zero, so rows without a cost do not stop the total.
            If IsDBNull(DataGridView1.Rows(i).Cells("extended_cost_tax_exc").Value) Then
                total_amount += 0D
            Else
                ' The cell value is an Object that is converted implicitly to Decimal as it is
                ' added.
                total_amount += DataGridView1.Rows(i).Cells("extended_cost_tax_exc").Value
            End If
        Next

        TXTTotalAmount.Text = total_amount.ToString("0,0.00")
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick


        ' Column 2 is the invoice-number column after the checkbox insertion, so only
        ' double-clicks on an invoice number open the payments form.
        If e.ColumnIndex = 2 Then

            Dim ap_id As Integer = DataGridView1.CurrentRow.Cells("ap_id").Value


            ' The invoice number, pay note and id are copied into the payments form's controls
            ' before it is shown. Convert.ToString turns a null pay note into an empty label
            ' instead of failing.
            AccountingPoPayments.InvoiceNbrTXT.Text = DataGridView1.CurrentRow.Cells("invoice_nbr").Value

            AccountingPoPayments.PayNoteiDLBL.Text = Convert.ToString(DataGridView1.CurrentRow.Cells("paynote_id").Value)

            AccountingPoPayments.Ap_IdTxt.Text = ap_id

            AccountingPoPayments.Show()

        End If
    End Sub
End Class
