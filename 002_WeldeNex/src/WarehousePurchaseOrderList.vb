''' <summary>
''' Lets the user search purchase orders by keyword, supplier, purchase type, status, Zoho status
''' and creation date, and lists the results in a grid. On load, four lists are filled from lookup
''' tables, each with a placeholder row, and the two date pickers are set. _SearchPuchaseOrderList
''' runs from the button or from Enter in the search box. It reads the list selections into comma
''' lists, builds one SQL command whose WHERE clause grows with each active filter, runs it through
''' ModelMain._GetDataSet, and rebuilds the grid columns before binding. The grid's chk column is
''' what the select-all links toggle, its status_name column drives the cell colouring, and a
''' double-click on the id column opens WarehousePurchaseOrderForm for that order.
''' </summary>
Public Class WarehousePurchaseOrderList

    ''' <summary>
    ''' Each of the four lists is bound to a DataTable whose first union branch adds a placeholder
    ''' row. When the placeholder is the only selection, the search treats it as no filter on that
    ''' field.
    ''' </summary>
    Private Sub WarehousePurchaseOrderList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        ' Only active suppliers are offered. ORDER BY 2 sorts the whole union by name, so
        ' SelectedIndex 0 picks the first row of that sorted list.
        cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        Dim ds As DataSet = ModelMain._GetDataSet(cmd, "ds_supplier_list")
        With SupplierLB
            .DataSource = ds.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        Dim lcmd As New MySql.Data.MySqlClient.MySqlCommand
        lcmd.CommandText = "SELECT 0 AS 'purchase_order_status_id', '--Todos--' AS 'status_name' UNION SELECT purchase_order_status_id,status_name FROM purchase_order_status ORDER BY 2;"
        Dim lds As DataSet = ModelMain._GetDataSet(lcmd, "ds_status_list")
        With PurchaseStatusLB
            .DataSource = lds.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "purchase_order_status_id"
            .SelectedIndex = 0
        End With

        Dim zcmd As New MySql.Data.MySqlClient.MySqlCommand
        ' Both the display member and the value member are the status name, because
        ' estatus_contenedor is later compared against these names. The search reads column 1 of
        ' each selected row for the same reason.
        zcmd.CommandText = "SELECT 0 AS 'key', '--Todos--' AS 'zoho_status_name' UNION SELECT `key`,zoho_status_name FROM purchase_order_status_zoho ORDER BY 2;"
        Dim zds As DataSet = ModelMain._GetDataSet(zcmd, "ds_status_zoho_list")
        With StatusContainerZohoLB
            .DataSource = zds.Tables(0)
            .DisplayMember = "zoho_status_name"
            .ValueMember = "zoho_status_name"
            .SelectedIndex = 0
        End With

        Dim tcmd As New MySql.Data.MySqlClient.MySqlCommand
        ' Unlike the other lists, this one is ordered by id (column 1) instead of by name.
        tcmd.CommandText = "SELECT 0 AS 'id_purchase_type', '--Todos--' AS 'purchase_type_name' UNION SELECT id_purchase_type,purchase_type_name FROM purchase_type ORDER BY 1;"
        Dim tds As DataSet = ModelMain._GetDataSet(tcmd, "ds_purchasetype_list")
        With ImportTypeLB
            .DataSource = tds.Tables(0)
            .DisplayMember = "purchase_type_name"
            .ValueMember = "id_purchase_type"
            .SelectedIndex = 0
        End With

        DateTimePicker1.Value = DateTime.Now.AddDays(0)
        ' By default the range runs from today to tomorrow.
        DateTimePicker2.Value = DateTime.Now.AddDays(+1)


    End Sub

    ''' <summary>
    ''' The search button and Enter in the search box both run the same search routine.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _SearchPuchaseOrderList()
    End Sub

    ''' <summary>
    ''' Returns nothing. Its results are the grid contents, the result count in GroupBox2's caption
    ''' and the message label on MDIParent1.
    ''' </summary>
    Public Sub _SearchPuchaseOrderList()

        Dim total_resultados As Integer
        ' The picker text is parsed back into a DateTime and reformatted as yyyy-MM-dd. In that
        ' fixed-width form a plain string comparison orders dates correctly, which the range check
        ' below relies on, and the text can be placed straight into the SQL.
        Dim Value1 As DateTime = Convert.ToDateTime(DateTimePicker1.Text)
        Dim date1 As String = String.Format("{0:yyyy-MM-dd}", Value1)
        Dim Value2 As DateTime = Convert.ToDateTime(DateTimePicker2.Text)
        Dim date2 As String = String.Format("{0:yyyy-MM-dd}", Value2)
        Dim supplierVar As String
        Dim statusVar As String
        Dim typeVar As String
        Dim statusZohoVar As String


        ' Each selected item is a DataRowView, and column 0 of its row is the id, so picking ids 3
        ' and 7 gives "3,7" once the trailing comma is cut. With nothing selected the string stays
        ' empty and the filter is skipped.
        supplierVar = ""
        For Each checked_val1 In SupplierLB.SelectedItems
            supplierVar += checked_val1.Row.ItemArray(0) & ","
        Next
        If supplierVar.Length > 0 Then supplierVar = supplierVar.Substring(0, supplierVar.Length - 1)

        statusVar = ""
        For Each checked_val2 In PurchaseStatusLB.SelectedItems
            statusVar += checked_val2.Row.ItemArray(0) & ","
        Next
        If statusVar.Length > 0 Then statusVar = statusVar.Substring(0, statusVar.Length - 1)

        typeVar = ""
        For Each checked_val3 In ImportTypeLB.SelectedItems
            typeVar += checked_val3.Row.ItemArray(0) & ","
        Next
        If typeVar.Length > 0 Then typeVar = typeVar.Substring(0, typeVar.Length - 1)

        statusZohoVar = ""
        ' Column 1 is used here because this list's value is the status name, not the numeric key.
        For Each checked_val4 In StatusContainerZohoLB.SelectedItems
            statusZohoVar += checked_val4.Row.ItemArray(1) & ","
        Next
        If statusZohoVar.Length > 0 Then statusZohoVar = statusZohoVar.Substring(0, statusZohoVar.Length - 1)

        Dim keywords As String = SearchTxt.Text
        Dim words_comma_sep As String
        Dim qry As New MySql.Data.MySqlClient.MySqlCommand()
        ' The grid's columns and binding are dropped before the query runs, so an early exit or an
        ' empty result leaves the grid empty rather than showing the previous search.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        ' The shared status label on MDIParent1 shows a running message, and each normal exit
        ' below sets it back to "...".
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        ' With the date filter off, both dates become the marker "0", which the date clause
        ' further down checks in order to skip itself.
        If chb_FilterByDate.Checked = True Then
            ' An end date before the start date resets both pickers to today and stops without
            ' querying. The status label is put back to its idle text first.
            If date1 > date2 Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If
        Else
            date1 = "0"
            date2 = "0"
        End If


        ' The derived table e totals the detail lines per order, with IFNULL turning null sums
        ' into 0. The columns pedimento and dof are neither grouped nor aggregated, so each comes
        ' from one detail row of the group. Orders with no detail lines still appear through the
        ' LEFT JOIN, with those columns null. WHERE 1=1 lets every filter below be appended as "
        ' AND ...".
        qry.CommandText = "SELECT
	                            `a`.`purchase_order_id` AS `purchase_order_id`,
	                            `a`.`purchase_order_status_id` AS `purchase_order_status_id`,
	                            `b`.`status_name` AS `status_name`,
	                            a.purchase_type_id,
	                            f.purchase_type_name,
	                            `a`.`import_type` AS `import_type`,
	                            `a`.`reference` AS `reference`,
	                            `a`.`user_id` AS `user_id`,
	                            `a`.`supplier_id` AS `supplier_id`,
	                            `d`.`supplier_name` AS `supplier_name`,
	                            `a`.`supplier_zoho_id` AS `supplier_zoho_id`,
	                            `a`.`comments` AS `comments`,
	                            `a`.`date_created` AS `date_created`,
	                            e.quantity_requested,
	                            e.quantity_received,
	                            `c`.`user_name` AS `user_name`,
	                            a.num_ralvenor as 'num_ralvenor',
	                            e.sum_c1,
	                            e.sum_c2,
	                            e.sum_c3,
	                            e.sum_c4,
                                e.total_cbm_container,
								e.total_fob,
								e.dof,
                                a.estatus_contenedor,
                                e.pedimento
                            FROM
	                            `purchase_order_header` `a`
	                            LEFT JOIN `purchase_order_status` `b` ON ( `a`.`purchase_order_status_id` = `b`.`purchase_order_status_id` )
	                            LEFT JOIN `supplier` `d` ON ( `a`.`supplier_id` = `d`.`supplier_id` )
	                            LEFT JOIN `user` `c` ON ( `a`.`user_id` = `c`.`user_id` )
	                            LEFT JOIN (
	                            SELECT
		                            x1.purchase_order_id,
                                    x1.pedimento,
		                            IFNULL( sum( `x1`.`quantity` ), 0 ) AS quantity_requested,
		                            IFNULL( sum( `x1`.`quantity_rec` ), 0 ) AS quantity_received,
		                            IFNULL( sum( `x1`.`c1` ), 0 ) AS sum_c1,
		                            IFNULL( sum( `x1`.`c2` ), 0 ) AS sum_c2,
		                            IFNULL( sum( `x1`.`c3` ), 0 ) AS sum_c3,
		                            IFNULL( sum( `x1`.`c4` ), 0 ) AS sum_c4,
                                    IFNULL( sum( `x1`.`total_cbm` ), 0 ) AS total_cbm_container,
									IFNULL( sum( `x1`.`total_fob` ), 0 ) as total_fob,
									x1.dof

	                            FROM
		                            `purchase_order_detail` `x1` 
	                            GROUP BY
		                            x1.purchase_order_id 
	                            ) AS e ON ( e.purchase_order_id = a.purchase_order_id )
	                            LEFT JOIN purchase_type AS f ON ( f.id_purchase_type = a.purchase_type_id )
                        WHERE 1=1 "

        ' Comma-separated keywords each become their own parameter (@kw0, @kw1 and so on) for the
        ' exact-match IN lists on order id and reference, while the whole text goes into @keywords
        ' for the LIKE matches. For "12,ABC" the IN lists hold "12" and "ABC", but supplier_name
        ' and num_ralvenor must contain "12,ABC" as one piece.
        Dim keyword_list As String() = keywords.Split(","c)
        words_comma_sep = ""

        ' Splitting an empty box still yields one empty element, so this length check is what
        ' keeps an empty search from adding the keyword clause.
        If Len(keywords) > 0 Then
            For w As Integer = 0 To keyword_list.Length - 1
                words_comma_sep += If(w > 0, ",", "") & "@kw" & w
                qry.Parameters.AddWithValue("@kw" & w, keyword_list(w))
            Next
            qry.Parameters.AddWithValue("@keywords", keywords)
            qry.CommandText += "AND (a.purchase_order_id in (" & words_comma_sep & ") OR 
                                       d.supplier_name LIKE CONCAT('%', @keywords, '%') OR 
                                       a.num_ralvenor LIKE CONCAT('%', @keywords, '%') OR 
                                       a.reference in (" & words_comma_sep & "))"

        End If

        ' A placeholder-only selection yields exactly "0" and adds no filter. If 0 is selected
        ' together with real ids, it stays in the IN list beside them.
        If Len(supplierVar) > 0 And supplierVar <> "0" Then
            qry.CommandText += " AND (a.supplier_id in (" & supplierVar & "))"
        End If

        ' Same rule as the supplier filter: "0" alone means all purchase types.
        If Len(typeVar) > 0 And typeVar <> "0" Then
            qry.CommandText += " AND (a.purchase_type_id in (" & typeVar & "))"
        End If

        If Len(statusVar) > 0 And statusVar <> "0" Then
            qry.CommandText += " AND (a.purchase_order_status_id in (" & statusVar & "))"
        End If

        ' The replace turns "A,B" into "A','B" only so the selection can be compared with the
        ' all-label. The split on "','" then recovers "A" and "B", which are bound as @zoho0 and
        ' @zoho1 for the IN list.
        statusZohoVar = statusZohoVar.Replace(",", "','")
        If Len(statusZohoVar) > 0 And statusZohoVar <> "--Todos--" Then
            Dim zoho_values As String() = statusZohoVar.Split(New String() {"','"}, StringSplitOptions.None)
            Dim zoho_params As String = ""
            For z As Integer = 0 To zoho_values.Length - 1
                zoho_params += If(z > 0, ",", "") & "@zoho" & z
                qry.Parameters.AddWithValue("@zoho" & z, zoho_values(z))
            Next
            qry.CommandText += " AND (a.estatus_contenedor in (" & zoho_params & "))"
        End If

        ' Both markers are set together above, so either both dates filter or neither does.
        If date1 <> "0" And date2 <> "0" Then
            ' When the start and end day are the same, the date text is matched anywhere in
            ' date_created, so a yyyy-MM-dd value matches every time of day on that date.
            If date1 = date2 Then
                qry.CommandText += " AND a.date_created like '%" & date1 & "%'"
            Else
                ' The range runs up to, but not including, midnight after the end date, so the
                ' whole end day is included.
                qry.CommandText += " AND a.date_created >= '" & date1 & "' AND a.date_created < DATE_ADD('" & date2 & "', INTERVAL 1 DAY)"
            End If
        End If


        ' Newest orders come first.
        qry.CommandText += " ORDER BY  a.date_created DESC"

        Dim ds As DataSet = ModelMain._GetDataSet(qry, "ds_orderlist")
        total_resultados = ds.Tables(0).Rows.Count
        ' An empty result shows a zero count and a message box and binds nothing, leaving the grid
        ' empty after the earlier clear.
        If total_resultados <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & total_resultados & " registros"
            ' With AutoGenerateColumns off, only the columns laid out here are shown, each bound
            ' through its DataPropertyName. Query fields such as user_name or comments are fetched
            ' but not displayed. ColumnCount creates 15 plain columns, and inserting the checkbox
            ' column at position 0 shifts them to indexes 1 through 15, which is why the setup
            ' below runs from 1 to 15.
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.ColumnCount = 15
            Dim ColCheckboxes As New DataGridViewCheckBoxColumn
            ColCheckboxes.HeaderText = ""
            ColCheckboxes.Width = 25
            ' The name chk is what the select-all and unselect-all links address.
            ColCheckboxes.Name = "chk"
            DataGridView1.Columns.Insert(0, ColCheckboxes)
            ' Column 1 is the one the double-click handler checks for, and its name
            ' purchase_order_id is how that handler reads the id.
            DataGridView1.Columns(1).Name = "purchase_order_id"
            DataGridView1.Columns(1).HeaderText = "#PO_iD"
            DataGridView1.Columns(1).DataPropertyName = "purchase_order_id"
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(2).Name = "supplier_name"
            DataGridView1.Columns(2).HeaderText = "Proveedor"
            DataGridView1.Columns(2).DataPropertyName = "supplier_name"
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).Width = 50
            DataGridView1.Columns(2).Resizable = DataGridViewTriState.[True]
            ' The name status_name is what CellFormatting looks up to colour the cell.
            DataGridView1.Columns(3).Name = "status_name"
            DataGridView1.Columns(3).HeaderText = "Status"
            DataGridView1.Columns(3).DataPropertyName = "status_name"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(4).Name = "quantity_requested"
            DataGridView1.Columns(4).HeaderText = "QtyRequested"
            DataGridView1.Columns(4).DataPropertyName = "quantity_requested"
            DataGridView1.Columns(4).ReadOnly = True
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(5).Name = "quantity_received"
            DataGridView1.Columns(5).HeaderText = "QtyReceived"
            DataGridView1.Columns(5).DataPropertyName = "quantity_received"
            DataGridView1.Columns(5).ReadOnly = True
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            DataGridView1.Columns(6).Name = "sum_c4"
            DataGridView1.Columns(6).HeaderText = "FOB"
            DataGridView1.Columns(6).DataPropertyName = "sum_c4"
            DataGridView1.Columns(6).ReadOnly = True
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            ' The sum_c4 column is bound but hidden.
            DataGridView1.Columns(6).Visible = False

            DataGridView1.Columns(7).Name = "total_fob"
            DataGridView1.Columns(7).HeaderText = "TotalFOB(USD)"
            DataGridView1.Columns(7).DataPropertyName = "total_fob"
            DataGridView1.Columns(7).ReadOnly = True
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            DataGridView1.Columns(8).Name = "total_cbm_container"
            DataGridView1.Columns(8).HeaderText = "TotalCBM"
            DataGridView1.Columns(8).DataPropertyName = "total_cbm_container"
            DataGridView1.Columns(8).ReadOnly = True
            DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            DataGridView1.Columns(9).Name = "dof"
            DataGridView1.Columns(9).HeaderText = "TC(DOF)"
            DataGridView1.Columns(9).DataPropertyName = "dof"
            DataGridView1.Columns(9).ReadOnly = True
            DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            DataGridView1.Columns(10).Name = "purchase_type_name"
            DataGridView1.Columns(10).HeaderText = "TipoOC"
            DataGridView1.Columns(10).DataPropertyName = "purchase_type_name"
            DataGridView1.Columns(10).ReadOnly = True
            DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            DataGridView1.Columns(11).Name = "pedimento"
            DataGridView1.Columns(11).HeaderText = "Pedimento"
            DataGridView1.Columns(11).DataPropertyName = "pedimento"
            DataGridView1.Columns(11).ReadOnly = True
            DataGridView1.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            DataGridView1.Columns(12).Name = "reference"
            DataGridView1.Columns(12).HeaderText = "Contenedor"
            DataGridView1.Columns(12).DataPropertyName = "reference"
            DataGridView1.Columns(12).Width = 120
            DataGridView1.Columns(12).ReadOnly = True


            DataGridView1.Columns(13).Name = "num_ralvenor"
            DataGridView1.Columns(13).HeaderText = "NumRALVENOR"
            DataGridView1.Columns(13).DataPropertyName = "num_ralvenor"
            DataGridView1.Columns(13).Width = 120
            DataGridView1.Columns(13).ReadOnly = True


            DataGridView1.Columns(14).Name = "date_created"
            DataGridView1.Columns(14).HeaderText = "FechaCreacion"
            DataGridView1.Columns(14).DataPropertyName = "date_created"
            DataGridView1.Columns(14).ReadOnly = True
            DataGridView1.Columns(14).Width = 120
            DataGridView1.Columns(14).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            DataGridView1.Columns(15).Name = "estatus_contenedor"
            DataGridView1.Columns(15).HeaderText = "EstatusZoho"
            DataGridView1.Columns(15).DataPropertyName = "estatus_contenedor"
            DataGridView1.Columns(15).ReadOnly = True
            DataGridView1.Columns(15).Width = 120

            ' Binding happens after the columns exist, so each DataPropertyName can find its field
            ' in the table.
            DataGridView1.DataSource = ds.Tables(0)
            MDIParent1.MDIMessage_lbl.Text = "..."
        End If

    End Sub

    ''' <summary>
    ''' Only a double-click on the id column opens the order form. The id comes from the current
    ''' row, is written into the form's id text box, and then the form is shown.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        If e.ColumnIndex = 1 Then
            Dim id As Integer = DataGridView1.CurrentRow.Cells("purchase_order_id").Value
            WarehousePurchaseOrderForm.PurchaseOrderIdTxt.Text = id
            WarehousePurchaseOrderForm.Show()
        End If

    End Sub

    ''' <summary>
    ''' Runs for each cell being formatted and colours only the status cell of that row: Completa
    ''' green, Incompleta yellow, Cancelada red, anything else white. Header cells have RowIndex -1
    ''' and are skipped.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

        If e.RowIndex >= 0 Then

            'Si no existe columna status_name, no aplicar formato ya que el dataset no incluye el campo
            'que se requiere para colorear el grid.
            If DataGridView1.Columns.Item("status_name") Is Nothing Then
                Return
            End If


            If DataGridView1.Rows(e.RowIndex).Cells("status_name").Value = "Completa" Then
                DataGridView1.Rows(e.RowIndex).Cells("status_name").Style.BackColor = Color.LightGreen
            ElseIf DataGridView1.Rows(e.RowIndex).Cells("status_name").Value = "Incompleta" Then
                DataGridView1.Rows(e.RowIndex).Cells("status_name").Style.BackColor = Color.Yellow
            ElseIf DataGridView1.Rows(e.RowIndex).Cells("status_name").Value = "Cancelada" Then
                DataGridView1.Rows(e.RowIndex).Cells("status_name").Style.BackColor = Color.Red
            Else
                DataGridView1.Rows(e.RowIndex).Cells("status_name").Style.BackColor = Color.White
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the chk cell of every grid row to checked, and the unselect link below does the same
    ''' with False. Both rely on a search having created the chk column.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        Dim i As Integer
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = True
        Next i
    End Sub

    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        Dim i As Integer
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = False
        Next i
    End Sub

    ''' <summary>
    ''' Pressing Enter in the search box runs the same search as Button3.
    ''' </summary>
    Private Sub SearchTxt_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchTxt.KeyDown
        If e.KeyCode = Keys.Enter Then
            _SearchPuchaseOrderList()
        End If
    End Sub

End Class
