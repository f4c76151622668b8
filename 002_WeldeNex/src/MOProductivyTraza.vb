' Lists daily production batches of manufacture orders with their labor and per-unit costs,
' filtered by search text and an optional date range, and lets the user recost ticked batches or
' open an order for editing. _Search builds one MySqlCommand from a fixed query, appends the
' filters, loads the result through _GetDataSet, rebuilds the grid columns and fills one grid row
' per result row. The grid column names it assigns ("chk", "production_id",
' "manufacture_order_id", "product_id", "seller_sku", "c2") are what the select links, Button1 and
' the double-click handler look cells up by. After a recost, _Search runs again so the grid shows
' the new costs.
Imports MySql.Data.MySqlClient
Public Class MOProductivyTraza

    Private Sub MOProductivyTraza_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Runs the search with whatever filters are currently set on the form.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _Search()
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the grid on every call, columns included, so nothing from a previous
    ''' search survives except when the query returns zero rows.
    ''' </summary>
    Private Sub _Search()
        ' The picker text is parsed back into a Date and formatted as zero-padded year-month-day
        ' text. Because of that padding, the text comparison further down orders the two values
        ' the same way the dates themselves would.
        Dim dater1 As Date = Convert.ToDateTime(DateTimePicker1.Text)
        Dim Date1 = String.Format("{0:yyyy-MM-dd}", dater1)
        Dim dater2 As Date = Convert.ToDateTime(DateTimePicker2.Text)
        Dim Date2 = String.Format("{0:yyyy-MM-dd}", dater2)

        Dim SearchTxt As String = Me.SearchTxt.Text
        Dim SearchTxtCorrected As String()
        Dim MySqlCmd As New MySqlCommand
        ' WHERE 1=1 lets every later filter be appended with a plain " AND ...". The inner joins
        ' keep only batches that have a user, an order header and a product. The LEFT JOIN keeps
        ' batches that have no cost row, and their cost fields come back null. man_hours is
        ' computed in SQL, so 3 operators working 8 hours each gives 24.
        MySqlCmd.CommandText =
            "SELECT
                              mh.manufacture_order_id,
                              mdp.row_id as 'production_id',
                              mh.product_id,
                              p.seller_sku,
                              p.product_name,
                              mdp.produced_quantity,
                              mdp.operators_count,
                              mdp.hours_invested,
                              (mdp.operators_count*mdp.hours_invested) as 'man_hours',
                              mdc.hourly_cost,
                              mdc.total_labor_cost,
                              mdc.labor_cost_per_unit,
                              mdc.warehouse_cost_per_unit,
                              mdc.indirect_cost_per_unit,
                              mdc.shipping_cost_per_unit,
                              mdc.part_cost_per_unit,
                              mdc.c1,
                              mdc.c2,
                              mdc.c3,
                              mdp.production_date,
                              u.user_name
                            FROM manufacture_daily_production as mdp 
                            INNER JOIN `user` as u on u.user_id = mdp.user_id
                            INNER JOIN manufacture_order_header as mh on mh.manufacture_order_id = mdp.manufacture_order_id
                            INNER JOIN product as p on p.product_id = mh.product_id
                            LEFT JOIN manufacture_daily_costs as mdc on mdc.production_id = mdp.row_id
                            WHERE 1=1"

        ' Each comma-separated piece becomes its own parameter, so "1234,5678" yields @pid0 and
        ' @pid1 and the clause "IN (@pid0,@pid1)". The pieces are not trimmed.
        SearchTxtCorrected = SearchTxt.Split(","c)

        ' Text of three characters or fewer adds no filter at all, so it returns every batch in
        ' the date range. Longer text is matched as a product id list and also, whole and unsplit,
        ' with LIKE against the product name and seller SKU. Because of that, a comma list
        ' normally matches only by id.
        If Len(SearchTxt) > 3 Then
            Dim IdParams As New List(Of String)
            For n = 0 To SearchTxtCorrected.Length - 1
                IdParams.Add("@pid" & n)
                MySqlCmd.Parameters.AddWithValue("@pid" & n, SearchTxtCorrected(n))
            Next
            MySqlCmd.Parameters.AddWithValue("@search", SearchTxt)
            MySqlCmd.CommandText = MySqlCmd.CommandText + " AND ( mh.product_id IN (" + String.Join(",", IdParams) + ") OR p.product_name like CONCAT('%', @search, '%') OR p.seller_sku like CONCAT('%', @search, '%') )"
        End If

        ' The range check runs only when date filtering is on. An inverted range resets both
        ' pickers to today and leaves the method before any query runs, so the grid keeps its
        ' previous contents.
        If (chb_FilterByDate.Checked) Then

            If Date1 > Date2 Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If
        Else
            ' "0" acts as a marker meaning no date clause. Both values are always set together, so
            ' the test below sees both or neither.
            Date1 = "0"
            Date2 = "0"

        End If

        If Date1 <> "0" And Date2 <> "0" Then

            ' A single-day range matches by the date text appearing in production_date, so any
            ' time part stored with the date still matches that day. A wider range runs up to, but
            ' not including, midnight after the end day, so the whole end day is included.
            If Date1 = Date2 Then
                MySqlCmd.CommandText = MySqlCmd.CommandText & " AND (mdp.production_date like '%" + Date1 + "%')"
            Else
                MySqlCmd.CommandText = MySqlCmd.CommandText & " AND (mdp.production_date >= '" + Date1 + "' AND mdp.production_date < DATE_ADD('" + Date2 + "', INTERVAL 1 DAY))"
            End If
        End If

        ' Grid rows appear in this order, because they are added in the same sequence as the
        ' result rows.
        MySqlCmd.CommandText = MySqlCmd.CommandText + " ORDER BY mdp.production_date ASC"

        ' Only the first table of the returned DataSet is read, both for the count and for the
        ' rows.
        Dim ds As DataSet = _GetDataSet(MySqlCmd, "ds_result")

        Dim Query_count As Integer = ds.Tables(0).Rows.Count

        ' This reads as (Query_count > 0) = False, so it is true only for zero rows. In that case
        ' the previous rows are removed from the grid.
        If Query_count > 0 = False Then
            ' Only the rows are cleared here. The columns from the last non-empty search stay in
            ' place.
            Me.DataGridView1.Rows.Clear()
            Me.GroupBox2.Text = "Resultado: 0"
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            ' With AutoGenerateColumns off, the grid holds exactly the columns added below. Their
            ' order is the positional order that Rows.Add relies on later, so adding, removing or
            ' moving a column here must be matched in that argument list.
            Me.DataGridView1.Columns.Clear()
            Me.DataGridView1.Rows.Clear()

            Me.DataGridView1.AutoGenerateColumns = False


            ' Inserted at index 0 and not read-only, so the user can tick it. The select links and
            ' the recost action find it by the name "chk".
            Dim newCheckBoxColumn = New DataGridViewCheckBoxColumn
            newCheckBoxColumn.HeaderText = ""
            newCheckBoxColumn.Name = "chk"
            newCheckBoxColumn.Width = 25
            Me.DataGridView1.Columns.Insert(0, newCheckBoxColumn)

            ' The column Name values double as lookup keys for the handlers at the end of the
            ' class. Renaming one breaks those lookups.
            Dim manufacture_order_id = New DataGridViewTextBoxColumn
            manufacture_order_id.Name = "manufacture_order_id"
            manufacture_order_id.HeaderText = "#MO"
            manufacture_order_id.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            manufacture_order_id.ReadOnly = True

            Me.DataGridView1.Columns.Add(manufacture_order_id)

            Dim production_id = New DataGridViewTextBoxColumn
            production_id.Name = "production_id"
            production_id.HeaderText = "#LoteProduccion"
            production_id.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            production_id.ReadOnly = True

            Me.DataGridView1.Columns.Add(production_id)

            ' Filled with date-only text, so any time part of production_date is not shown.
            Dim production_date = New DataGridViewTextBoxColumn
            production_date.Name = "production_date"
            production_date.HeaderText = "Fecha Producción"
            production_date.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            production_date.ReadOnly = True


            Me.DataGridView1.Columns.Add(production_date)

            ' The header reads "SKU" but the column holds product_id. The seller SKU has its own
            ' column next to it.
            Dim product_id = New DataGridViewTextBoxColumn
            product_id.Name = "product_id"
            product_id.HeaderText = "SKU"
            product_id.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            product_id.ReadOnly = True
            Me.DataGridView1.Columns.Add(product_id)

            Dim seller_sku = New DataGridViewTextBoxColumn
            seller_sku.Name = "seller_sku"
            seller_sku.HeaderText = "SellerSku"
            seller_sku.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            seller_sku.ReadOnly = True
            Me.DataGridView1.Columns.Add(seller_sku)

            Dim product_name = New DataGridViewTextBoxColumn
            product_name.Name = "product_name"
            product_name.HeaderText = "Item"
            product_name.Width = 120
            product_name.ReadOnly = True
            Me.DataGridView1.Columns.Add(product_name)

            Dim produced_quantity = New DataGridViewTextBoxColumn
            produced_quantity.Name = "produced_quantity"
            produced_quantity.HeaderText = "Pzas Producidas"
            produced_quantity.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            produced_quantity.ReadOnly = True
            Me.DataGridView1.Columns.Add(produced_quantity)

            Dim operators_count = New DataGridViewTextBoxColumn
            operators_count.Name = "operators_count"
            operators_count.HeaderText = "#Operadores"
            operators_count.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            operators_count.ReadOnly = True
            Me.DataGridView1.Columns.Add(operators_count)

            Dim hours_invested = New DataGridViewTextBoxColumn
            hours_invested.Name = "hours_invested"
            hours_invested.HeaderText = "HorasInvertidas"
            hours_invested.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            hours_invested.ReadOnly = True
            Me.DataGridView1.Columns.Add(hours_invested)

            ' Placed before man_hours, even though the query selects man_hours first. The grid
            ' order is what counts for Rows.Add.
            Dim hourly_cost = New DataGridViewTextBoxColumn
            hourly_cost.Name = "hourly_cost"
            hourly_cost.HeaderText = "Costo x Hora"
            hourly_cost.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            hourly_cost.ReadOnly = True
            Me.DataGridView1.Columns.Add(hourly_cost)


            Dim man_hours = New DataGridViewTextBoxColumn
            man_hours.Name = "man_hours"
            man_hours.HeaderText = "HorasHombre"
            man_hours.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            man_hours.ReadOnly = True
            Me.DataGridView1.Columns.Add(man_hours)

            Dim total_labor_cost = New DataGridViewTextBoxColumn
            total_labor_cost.Name = "total_labor_cost"
            total_labor_cost.HeaderText = "Costo Total Mano de Obra"
            total_labor_cost.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            total_labor_cost.ReadOnly = True
            Me.DataGridView1.Columns.Add(total_labor_cost)

            Dim labor_cost_per_unit = New DataGridViewTextBoxColumn
            labor_cost_per_unit.Name = "labor_cost_per_unit"
            labor_cost_per_unit.HeaderText = "Costo Mano de Obra x Unidad"
            labor_cost_per_unit.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            labor_cost_per_unit.ReadOnly = True
            Me.DataGridView1.Columns.Add(labor_cost_per_unit)

            Dim warehouse_cost_per_unit = New DataGridViewTextBoxColumn
            warehouse_cost_per_unit.Name = "warehouse_cost_per_unit"
            warehouse_cost_per_unit.HeaderText = "Costo Almacen x Unidad"
            warehouse_cost_per_unit.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            warehouse_cost_per_unit.ReadOnly = True
            Me.DataGridView1.Columns.Add(warehouse_cost_per_unit)

            Dim indirect_cost_per_unit = New DataGridViewTextBoxColumn
            indirect_cost_per_unit.Name = "indirect_cost_per_unit"
            indirect_cost_per_unit.HeaderText = "Costo Indirecto x Unidad"
            indirect_cost_per_unit.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            indirect_cost_per_unit.ReadOnly = True
            Me.DataGridView1.Columns.Add(indirect_cost_per_unit)

            Dim shipping_cost_per_unit = New DataGridViewTextBoxColumn
            shipping_cost_per_unit.Name = "shipping_cost_per_unit"
            shipping_cost_per_unit.HeaderText = "Costo Envío x Unidad"
            shipping_cost_per_unit.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            shipping_cost_per_unit.ReadOnly = True
            Me.DataGridView1.Columns.Add(shipping_cost_per_unit)

            Dim part_cost_per_unit = New DataGridViewTextBoxColumn
            part_cost_per_unit.Name = "part_cost_per_unit"
            part_cost_per_unit.HeaderText = "Costo Partes x Unidad"
            part_cost_per_unit.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            part_cost_per_unit.ReadOnly = True
            Me.DataGridView1.Columns.Add(part_cost_per_unit)

            ' Of c1, c2 and c3 from the query, only c2 is shown. Double-clicking a cell in this
            ' column opens the order editor.
            Dim c2 = New DataGridViewTextBoxColumn
            c2.Name = "c2"
            c2.HeaderText = "C2 Unitario"
            c2.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            c2.ReadOnly = True
            Me.DataGridView1.Columns.Add(c2)


            Dim user_name = New DataGridViewTextBoxColumn
            user_name.Name = "user_name"
            user_name.HeaderText = "Usuario"
            user_name.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            user_name.ReadOnly = True

            Me.DataGridView1.Columns.Add(user_name)



            For i = 0 To ds.Tables(0).Rows.Count - 1


                Dim r As DataRow = ds.Tables(0).Rows(i)

                ' The values are passed by position and must follow the column order built above.
                ' The leading False leaves each checkbox unticked. Cost fields that are null
                ' because no cost row was joined are shown as 0, while hourly_cost is passed
                ' through unchanged.
                Me.DataGridView1.Rows.Add(
                        False,
                        r("manufacture_order_id"),
                        r("production_id"),
                        CDate(r("production_date")).ToString("yyyy-MM-dd"),
                        r("product_id"),
                        r("seller_sku").ToString(),
                        r("product_name").ToString(),
                        r("produced_quantity"),
                        r("operators_count"),
                        r("hours_invested"),
                        r("hourly_cost"),
                        r("man_hours"),
                        If(IsDBNull(r("total_labor_cost")), 0, r("total_labor_cost")),
                        If(IsDBNull(r("labor_cost_per_unit")), 0, r("labor_cost_per_unit")),
                        If(IsDBNull(r("warehouse_cost_per_unit")), 0, r("warehouse_cost_per_unit")),
                        If(IsDBNull(r("indirect_cost_per_unit")), 0, r("indirect_cost_per_unit")),
                        If(IsDBNull(r("shipping_cost_per_unit")), 0, r("shipping_cost_per_unit")),
                        If(IsDBNull(r("part_cost_per_unit")), 0, r("part_cost_per_unit")),
                        If(IsDBNull(r("c2")), 0, r("c2")),
                        r("user_name").ToString()
                        )

            Next

            ' The count shown here is the number of result rows, which equals the number of grid
            ' rows just added.
            Me.GroupBox2.Text = "Resultado: " & ds.Tables(0).Rows.Count & " registros"
        End If
    End Sub

    ''' <summary>
    ''' Ticks the checkbox of every grid row so that the recost action will include it.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        For i = 0 To Me.DataGridView1.Rows.Count - 1
            Me.DataGridView1.Rows(i).Cells("chk").Value = True
        Next
    End Sub

    ''' <summary>
    ''' Unticks every row's checkbox, so the recost action would skip all rows.
    ''' </summary>
    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        For i = 0 To Me.DataGridView1.Rows.Count - 1
            Me.DataGridView1.Rows(i).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' The chosen action comes from CBAction. Only "ReCostear" does anything, and any other entry
    ''' passes the confirmation and then ends without effect.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim action = Me.CBAction.SelectedItem?.ToString()

        ' Validar que haya una acción seleccionada
        If String.IsNullOrWhiteSpace(action) Then
            MessageBox.Show("Por favor selecciona una acción del listado.", "Acción requerida", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Confirmar con el usuario antes de proceder
        Dim confirm = MessageBox.Show("¿Estás seguro que deseas aplicar la acción '" & action & "' a los registros seleccionados?", "Confirmar acción", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If confirm = DialogResult.No Then Exit Sub

        ' Ejecutar acción seleccionada
        If action = "ReCostear" Then

            ' Counts only calls that report success, not ticked rows, so the message can show
            ' fewer than were ticked.
            Dim selectedCount As Integer = 0

            For Each row As DataGridViewRow In Me.DataGridView1.Rows
                ' Convert.ToBoolean turns a Nothing cell value into False, so rows whose box was
                ' never set are skipped.
                Dim chkSelected = Convert.ToBoolean(row.Cells("chk").Value)
                If chkSelected Then
                    Dim productionId As Integer = CInt(row.Cells("production_id").Value)
                    ' productionId has already passed through CInt, so only an integer is placed
                    ' in the CALL text. The procedure runs once per ticked row in its own call,
                    ' and a failed call does not stop the loop.
                    Dim upcmd As New MySqlCommand("CALL SP_MO_Daily_Production_Costs(" & productionId & ");")
                    Dim isUpdated As Boolean = _InsertUpdateData(upcmd)
                    If isUpdated Then selectedCount += 1
                End If
            Next

            ' The message appears before _Search rebuilds the grid. That rebuild clears every
            ' tick.
            MessageBox.Show("Se recostearon " & selectedCount & " registros correctamente.", "ReCosteo", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Actualizar vista
            _Search()


        End If
    End Sub

    ''' <summary>
    ''' e.RowIndex is -1 for the header row, which the check excludes. Only double-clicks in the c2
    ''' column do anything.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex >= 0 Then
            Dim colName = Me.DataGridView1.Columns(e.ColumnIndex).Name
            If colName = "c2" Then
                ' The id values are read from the row's cells and converted with CInt before they
                ' are passed on.
                Dim manufactureOrderId As Integer = CInt(Me.DataGridView1.Rows(e.RowIndex).Cells("manufacture_order_id").Value)
                Dim productID As Integer = CInt(Me.DataGridView1.Rows(e.RowIndex).Cells("product_id").Value)
                Dim sellerSKU As String = CStr(Me.DataGridView1.Rows(e.RowIndex).Cells("seller_sku").Value)

                ' A new MOEdit opens on each double-click, prefilled through its text boxes and
                ' shown as a child of the same MDI parent as this form.
                Dim ManufactureOrderEditForm = New MOEdit()
                ManufactureOrderEditForm.ManufactureOrderIdTxt.Text = manufactureOrderId
                ManufactureOrderEditForm.ProductIDTxt.Text = productID
                ManufactureOrderEditForm.SellerSkuTxt.Text = sellerSKU
                ManufactureOrderEditForm.MdiParent = Me.MdiParent
                ManufactureOrderEditForm.Show()
            End If
        End If
    End Sub
End Class
