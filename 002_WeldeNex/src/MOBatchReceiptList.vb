''' <summary>
''' Lists receipt batches from the MySQL database in a grid, optionally narrowed to batches whose
''' output plan includes a product with the seller SKU typed in TxtSkuFixed. The search button runs
''' _Search, which rebuilds the grid columns from scratch and fills the rows by hand from the
''' returned DataSet. The column names set there are what the two click handlers rely on.
''' Double-clicking a batch id cell opens MOBatchReceiptEdit with the batch id, name and arrival
''' dates, the dates parsed back from the text that _Search wrote. Clicking a row's "Ver" button
''' opens MOBatchReceiptReport for that batch, and both child forms share this form's MDI parent.
''' </summary>
Public Class MOBatchReceiptList
    Private Sub MOBatchReceiptList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call _Search()
    End Sub
    ''' <summary>
    ''' Runs the query, shows the row count in GroupBox2 and builds ten unbound columns plus a
    ''' trailing button column, then adds one grid row per result row.
    ''' </summary>
    Private Sub _Search()
        ' Clearing the columns and the data source first keeps repeated searches from stacking a
        ' new set of columns onto the previous one.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        Dim _MySqlCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim _ScanCode As String = TxtSkuFixed.Text

        ' The two LEFT JOIN subqueries count purchase orders and plan SKUs per batch, so a batch
        ' with none still appears, with NULL counts. batch_code is shown as code and id joined, so
        ' code "ABC" with id 12 becomes "ABC-12". "WHERE 1=1" lets optional filters be appended as
        ' plain " AND ..." clauses.
        _MySqlCommand.CommandText = "SELECT
                              mrb.batch_id,
                              CONCAT(mrb.batch_code,'-',mrb.batch_id)  as batch_code,
                              mrb.`name`,
                              mrb.estimated_arrival,
                              mrb.actual_arrival,
                              mrp.count_purchase_orders,
                              mbo.count_skus,
                              mrb.created_at,
                              u.user_name
                            FROM manufacture_receipt_batch as mrb
                            -- Union para obtener total de ordenes de compra/contenedores dentro del plan
                            LEFT JOIN (
                              SELECT
                                x.batch_id,
                                COUNT(x.purchase_order_id) as 'count_purchase_orders'
                              FROM manufacture_receipt_purchase_orders as x
                              GROUP BY x.batch_id
                            ) as mrp on mrp.batch_id = mrb.batch_id
                            -- Union para obtener total de sku del plan
                            LEFT JOIN (
                              SELECT
                                x.batch_id,
                                COUNT(x.product_id) as 'count_skus'
                              FROM manufacture_batch_output_plan as x
                              GROUP BY x.batch_id
                            ) as mbo on mbo.batch_id = mrb.batch_id
                            LEFT JOIN `user` as u on u.user_id = mrb.user_id
                            WHERE 1=1 "

        ' A blank or whitespace-only SKU adds no filter and returns every batch. Otherwise the SKU
        ' goes in as a parameter rather than being concatenated into the SQL text.
        If _ScanCode.Trim() <> "" Then
            _MySqlCommand.CommandText = _MySqlCommand.CommandText & " AND mrb.batch_id IN (SELECT mbo2.batch_id FROM manufacture_batch_output_plan AS mbo2 INNER JOIN product AS p ON p.product_id = mbo2.product_id WHERE p.seller_sku = @seller_sku)"
            _MySqlCommand.Parameters.AddWithValue("@seller_sku", _ScanCode)
        End If

        ' The ORDER BY must be appended after every optional filter so it stays at the end of the
        ' statement, giving the newest batches first.
        _MySqlCommand.CommandText = _MySqlCommand.CommandText & " ORDER BY mrb.created_at DESC;"

        Dim _DataSet As DataSet = _GetDataSet(_MySqlCommand, "ds_dataresult")
        Dim _RowsCount As Integer = _DataSet.Tables(0).Rows.Count

        If _RowsCount <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & _RowsCount & " registros"
            DataGridView1.AutoGenerateColumns = False

            ' Setting ColumnCount creates nine plain text columns at indexes 0 to 8. Inserting the
            ' checkbox at index 0 then shifts them to 1 to 9, which is why the naming below starts
            ' at Columns(1).
            DataGridView1.ColumnCount = 9

            Dim _COL_CHK As New DataGridViewCheckBoxColumn
            _COL_CHK.HeaderText = ""
            _COL_CHK.Width = 25
            _COL_CHK.Name = "chk"

            DataGridView1.Columns.Insert(0, _COL_CHK)

            DataGridView1.Columns(1).Name = "batch_id"
            DataGridView1.Columns(1).HeaderText = "#LoteRecibo"
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(1).Visible = True

            DataGridView1.Columns(2).Name = "batch_code"
            DataGridView1.Columns(2).HeaderText = "CodigoLote"
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            DataGridView1.Columns(3).Name = "name"
            DataGridView1.Columns(3).HeaderText = "NombreLote"
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(3).ReadOnly = True

            DataGridView1.Columns(4).Name = "estimated_arrival"
            DataGridView1.Columns(4).HeaderText = "FechaEstimadaArribo"
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(4).ReadOnly = True

            DataGridView1.Columns(5).Name = "actual_arrival"
            DataGridView1.Columns(5).HeaderText = "FechaRealArribo"
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(5).ReadOnly = True

            DataGridView1.Columns(6).Name = "count_purchase_orders"
            DataGridView1.Columns(6).HeaderText = "Contenedores"
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(6).ReadOnly = True

            DataGridView1.Columns(7).Name = "count_skus"
            DataGridView1.Columns(7).HeaderText = "Skus"
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(7).ReadOnly = True

            DataGridView1.Columns(8).Name = "created_at"
            DataGridView1.Columns(8).HeaderText = "FechaCreacion"
            DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(8).ReadOnly = True

            DataGridView1.Columns(9).Name = "user_name"
            DataGridView1.Columns(9).HeaderText = "Usuario"
            DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(9).ReadOnly = True

            ' The button column is added last, at index 10. UseColumnTextForButtonValue shows
            ' "Ver" on every row, so the row arrays below supply only the first ten values.
            Dim _COL_BTN_VIEW As New DataGridViewButtonColumn
            _COL_BTN_VIEW.Name = "verPlanRecibo"
            _COL_BTN_VIEW.HeaderText = "Plan de Recibo"
            _COL_BTN_VIEW.Text = "Ver"

            _COL_BTN_VIEW.UseColumnTextForButtonValue = True
            _COL_BTN_VIEW.Width = 80
            _COL_BTN_VIEW.ReadOnly = True
            DataGridView1.Columns.Add(_COL_BTN_VIEW)

            ' Each object array must match the column order: checkbox, batch_id, batch_code, name,
            ' estimated_arrival, actual_arrival, count_purchase_orders, count_skus, created_at,
            ' user_name.
            For _Row As Integer = 0 To _RowsCount - 1
                With _DataSet.Tables(0).Rows(_Row)
                    Dim batch_id As Integer = .Item("batch_id")
                    Dim batch_code As String = .Item("batch_code").ToString()
                    Dim batch_name As String = .Item("name").ToString()
                    ' Dates are stored as text in dd/MM/yyyy HH:mm:ss, and a NULL date becomes an
                    ' empty string. The double-click handler depends on this exact format to parse
                    ' them back.
                    Dim estimated_arrival As String = If(IsDBNull(.Item("estimated_arrival")), "", CDate(.Item("estimated_arrival")).ToString("dd/MM/yyyy HH:mm:ss"))
                    Dim actual_arrival As String = If(IsDBNull(.Item("actual_arrival")), "", CDate(.Item("actual_arrival")).ToString("dd/MM/yyyy HH:mm:ss"))
                    ' A NULL count, from a batch with no rows in the joined table, becomes 0. The
                    ' same applies to count_skus on the next line.
                    Dim count_purchase_orders As Integer = If(IsDBNull(.Item("count_purchase_orders")), "0", CType(.Item("count_purchase_orders"), Integer))
                    Dim count_skus As Integer = If(IsDBNull(.Item("count_skus")), "0", CType(.Item("count_skus"), Integer))
                    Dim created_at As String = If(IsDBNull(.Item("created_at")), "", CDate(.Item("created_at")).ToString("dd/MM/yyyy HH:mm:ss"))
                    ' With no matching user the LEFT JOIN yields DBNull, and its ToString gives
                    ' empty text.
                    Dim user_name As String = .Item("user_name").ToString()

                    Dim irow As Integer = DataGridView1.Rows.Add(New Object() {False, batch_id, batch_code, batch_name, estimated_arrival, actual_arrival, count_purchase_orders, count_skus, created_at, user_name})
                End With
            Next
        End If
    End Sub
    ''' <summary>
    ''' Only a double-click on the batch id cell opens the editor. Clicks on other cells are
    ''' ignored.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' RowIndex is -1 for header clicks, so this check keeps header clicks from reading a
        ' nonexistent row. The same check appears in CellClick.
        If e.RowIndex >= 0 Then
            If DataGridView1.Columns(e.ColumnIndex).Name = "batch_id" Then
                Dim clickedColumnValue As Integer = DataGridView1.Rows(e.RowIndex).Cells("batch_id").Value
                Dim batchName As String = DataGridView1.Rows(e.RowIndex).Cells("name").Value
                ' An empty date cell falls back to the current time so the date pickers always
                ' receive a valid value. A non-empty cell must match the format written in
                ' _Search, or ParseExact throws.
                Dim date1 As DateTime = If(CStr(DataGridView1.Rows(e.RowIndex).Cells("estimated_arrival").Value) = "", DateTime.Now, DateTime.ParseExact(DataGridView1.Rows(e.RowIndex).Cells("estimated_arrival").Value, "dd/MM/yyyy HH:mm:ss", Nothing))
                Dim date2 As DateTime = If(CStr(DataGridView1.Rows(e.RowIndex).Cells("actual_arrival").Value) = "", DateTime.Now, DateTime.ParseExact(DataGridView1.Rows(e.RowIndex).Cells("actual_arrival").Value, "dd/MM/yyyy HH:mm:ss", Nothing))
                Dim EditForm As New MOBatchReceiptEdit
                EditForm.batch_id = clickedColumnValue
                EditForm.batch_name = batchName
                EditForm.DateTimePicker1.Value = date1
                EditForm.DateTimePicker2.Value = date2
                ' Giving the editor this form's MDI parent opens it as a sibling window inside the
                ' same container rather than as a separate top-level window.
                EditForm.MdiParent = Me.MdiParent
                EditForm.Show()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Single clicks are handled only for the "Ver" button column. The batch id is read by column
    ''' name, so the button's own index doesn't matter here.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex >= 0 Then
            ' Each click opens a new report instance, so clicking twice on the same row opens two
            ' windows for that batch.
            If DataGridView1.Columns(e.ColumnIndex).Name = "verPlanRecibo" Then
                Dim _SelectedRow As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
                Dim batch_id As Integer = _SelectedRow.Cells("batch_id").Value

                Dim ReportForm As New MOBatchReceiptReport
                ReportForm.batch_id = batch_id
                ReportForm.MdiParent = Me.MdiParent
                ReportForm.Show()

            End If
        End If
    End Sub
End Class
