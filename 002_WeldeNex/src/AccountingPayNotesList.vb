' Lists pay notes from the mu_v_paynote_header view in a grid, filtered by pay note id, supplier,
' status and creation date range. The load handler fills the supplier and status combos, and each
' gets a row with id 0 that the search treats as no filter. _Search builds the WHERE clause piece
' by piece on one command, runs it through _GetDataSet and rebuilds the grid columns with a
' leading checkbox column. Double-clicking an id cell passes that id to AccountingPayNotesForm and
' shows that form inside MDIParent1.
Imports MySql.Data.MySqlClient

Public Class AccountingPayNotesList
    Private Sub AccountingPayNotesList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim cmd As New MySqlCommand
        ' The placeholder row with id 0 is unioned in, and ORDER BY 2 sorts the whole union by
        ' name, so SelectedIndex 0 below picks whichever row sorts first by name.
        cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        Dim ds_categories_list As DataSet = ModelMain._GetDataSet(cmd, "ds_supplier_list")
        With CBSupplier_id
            .DataSource = ds_categories_list.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        'STATUS FILTER
        cmd.CommandText = "SELECT 0 AS 'status_id', '--Todos--' AS 'status_name' UNION SELECT status_id,status_name FROM paynote_status ORDER BY 2;"
        Dim ds_status_list = ModelMain._GetDataSet(cmd, "ds_status_list")
        With StatusIdCB
            .DataSource = ds_status_list.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "status_id"
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' _Search is public, so code outside this form can rerun the same query.
        _Search()
    End Sub

    Public Sub _Search()
        Dim Dt As Date
        Dt = Convert.ToDateTime(DateTimePicker1.Text)
        Dim FechaStrNew As String
        ' yyyy-MM-dd text sorts in the same order as the dates it stands for, so the start and end
        ' can be compared as strings below and written straight into the SQL.
        FechaStrNew = $"{Dt:yyyy-MM-dd}"

        Dim Df As Date
        Df = Convert.ToDateTime(DateTimePicker2.Text)
        Dim FechaFStrNew As String
        FechaFStrNew = $"{Df:yyyy-MM-dd}"
        ' SelectedValue comes back as text and is converted to Integer on assignment; 0 is the
        ' placeholder row and means no supplier filter.
        Dim SupplierId As Integer = CBSupplier_id.SelectedValue.ToString

        Dim RowsCount As Integer
        Dim PaynoteIdStr As String = SearchTxt.Text
        Dim dsTbl As DataSet
        Dim ReportesCmd As New MySqlCommand
        ' Clearing the columns and the data source first keeps a repeated search from adding a
        ' second set of columns.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        ' WHERE 1=1 lets every later condition be appended the same way, starting with AND.
        ReportesCmd.CommandText = "SELECT * FROM mu_v_paynote_header as a WHERE 1=1 "
        'AGREGAR LA CONDICION
        If Len(PaynoteIdStr) > 0 Then
            ReportesCmd.CommandText += " And (a.paynote_id = @paynote_id )"
            ReportesCmd.Parameters.AddWithValue("@paynote_id", PaynoteIdStr)
        End If
        If chb_FilterByDate.Checked Then
            ' When the range is reversed, both pickers reset to today and the search stops before
            ' any query runs.
            If FechaStrNew > FechaFStrNew Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Return
            End If
        Else
            ' With the date filter off, both strings become "0", and the check further down reads
            ' that as no date condition.
            FechaStrNew = "0"
            FechaFStrNew = "0"
        End If
        If SupplierId <> 0 Then
            ReportesCmd.CommandText += " AND (a.supplier_id = " & SupplierId & ")"
        End If
        ' Status id 0 is the "--Todos--" row added on load and means no status filter.
        If StatusIdCB.SelectedValue.ToString <> "0" Then
            ReportesCmd.CommandText += " AND (a.current_status_id = @status_id)"
            ReportesCmd.Parameters.AddWithValue("@status_id", StatusIdCB.SelectedValue)
        End If

        If FechaStrNew <> "0" And FechaFStrNew <> "0" Then
            ' A one-day range matches any date_created text containing that day, so every time
            ' within it passes. Otherwise the end bound is the day after the end date, exclusive,
            ' so the whole last day is kept. For example, with start and end one day apart, rows
            ' from the first day through the end of the second day match.
            If FechaStrNew = FechaFStrNew Then
                ReportesCmd.CommandText += " AND (a.date_created like '%" & FechaStrNew & "%')"
            Else
                ReportesCmd.CommandText += " AND (a.date_created >= '" & FechaStrNew & "' AND a.date_created < DATE_ADD('" & FechaFStrNew & "', INTERVAL 1 DAY))"
            End If
        End If
        ReportesCmd.CommandText += " ORDER BY a.date_created"
        dsTbl = _GetDataSet(ReportesCmd, "ds_orderlist")
        RowsCount = dsTbl.Tables(0).Rows.Count
        ' With zero rows the grid stays cleared from the start of this method, and only the empty
        ' result is reported.
        If RowsCount <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & RowsCount & " registros"
            DataGridView1.AutoGenerateColumns = False
            ' Eight generated text columns plus the checkbox inserted at index 0 give indexes 0 to
            ' 8. Columns 1 to 8 bind to view fields by DataPropertyName, and the chk column stays
            ' unbound.
            DataGridView1.ColumnCount = 8

            Dim column As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
            column.HeaderText = ""
            column.Width = 25
            column.Name = "chk"

            DataGridView1.Columns.Insert(0, column)

            ' Naming this column paynote_id is what lets the double-click handler read the cell by
            ' name.
            DataGridView1.Columns(1).Name = "paynote_id"
            DataGridView1.Columns(1).HeaderText = "#NP_iD"
            DataGridView1.Columns(1).DataPropertyName = "paynote_id"
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name = "extended_cost_tax_exc"
            DataGridView1.Columns(2).HeaderText = "Total(s/IVA)"
            DataGridView1.Columns(2).DataPropertyName = "extended_cost_tax_exc"
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(2).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(3).Name = "supplier_name"
            DataGridView1.Columns(3).HeaderText = "Proveedor"
            DataGridView1.Columns(3).DataPropertyName = "supplier_name"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(3).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(4).Name = "date_created"
            DataGridView1.Columns(4).HeaderText = "Fecha"
            DataGridView1.Columns(4).DataPropertyName = "date_created"
            DataGridView1.Columns(4).ReadOnly = True
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridView1.Columns(4).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(5).Name = "comments"
            DataGridView1.Columns(5).HeaderText = "Comentarios"
            DataGridView1.Columns(5).DataPropertyName = "comments"
            DataGridView1.Columns(5).Width = 50
            DataGridView1.Columns(5).ReadOnly = True

            DataGridView1.Columns(6).Name = "invoice_nbr"
            DataGridView1.Columns(6).HeaderText = "NoFactura"
            DataGridView1.Columns(6).DataPropertyName = "invoice_nbr"
            DataGridView1.Columns(6).Width = 50
            DataGridView1.Columns(6).ReadOnly = True

            DataGridView1.Columns(7).Name = "status_name"
            DataGridView1.Columns(7).HeaderText = "Estatus"
            DataGridView1.Columns(7).DataPropertyName = "status_name"
            DataGridView1.Columns(7).Width = 50
            DataGridView1.Columns(7).ReadOnly = True

            DataGridView1.Columns(8).Name = "user_fullname"
            DataGridView1.Columns(8).HeaderText = "Usuario"
            DataGridView1.Columns(8).DataPropertyName = "user_fullname"
            DataGridView1.Columns(8).Width = 50
            DataGridView1.Columns(8).ReadOnly = True
            ' Binding happens after the columns are set up, and with AutoGenerateColumns off only
            ' the mapped fields appear.
            DataGridView1.DataSource = dsTbl.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
            MDIParent1.MDIMessage_lbl.Text = "..."
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Only double-clicks in the id column open a pay note, and the id is read from CurrentRow
        ' by column name.
        If e.ColumnIndex = 1 Then
            Dim paynoteid As Integer
            paynoteid = DataGridView1.CurrentRow.Cells("paynote_id").Value
            ' The id is written into the form's PayNoteIdTxt before Show, and the form is then
            ' attached to MDIParent1 as an MDI child.
            AccountingPayNotesForm.PayNoteIdTxt.Text = paynoteid

            AccountingPayNotesForm.Show()
            AccountingPayNotesForm.MdiParent = MDIParent1
        End If
    End Sub
End Class
