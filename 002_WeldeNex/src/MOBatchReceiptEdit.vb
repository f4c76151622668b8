' Edits one manufacturing receipt batch, identified by batch_id, and its two child lists: the
' purchase orders linked to it and the products it plans to output. On load the form fills two
' lookup dictionaries that drive the type-ahead pickers, then reads the batch header, the linked
' orders into DataGridView1 and the planned products into DataGridView2. Choosing a picker entry
' stores its id in a label, and the add buttons read that label, reject ids already in the grid,
' insert a row and rebuild that grid from the database. Deleting a grid row deletes the database
' row first and cancels the removal if that fails. All database access goes through _GetDataSet
' and _InsertUpdateData.
Imports MySql.Data.MySqlClient

Public Class MOBatchReceiptEdit
    ''' <summary>
    ''' Key for every query and write on this form. The opener must set it, together with
    ''' batch_name, before the form loads, because Load reads both; if it is left at 0, every query
    ''' filters on batch_id = 0.
    ''' </summary>
    Public batch_id As Integer
    Public batch_name As String

    Private Sub MOBatchReceiptEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The textboxes take the caller's values rather than the database's, so Button1 saves
        ' whatever name the opener passed in, even though the header query also selects `name`.
        TxtBatchID.Text = batch_id
        TxtBatchName.Text = batch_name

        ' The maps are filled once here and are not reloaded after later inserts. The TextChanged
        ' handlers filter their keys, so they must be filled before the user types.
        LoadSkuMap()
        LoadContMap()

        ' Each of the three reads runs its own query filtered by batch_id, and each fills a
        ' different part of the form.
        _GetPlanHeaderInfo()
        _GetPlanPurchaseOrderList()
        _GetPlanSkuList()
    End Sub

    ''' <summary>
    ''' Fills the two date pickers and the notes box from the single header row. A NULL arrival date
    ''' shows as the current date and time, so a later save with Button1 writes that date into the
    ''' column.
    ''' </summary>
    Private Sub _GetPlanHeaderInfo()
        Dim sSQLstring As New MySqlCommand

        sSQLstring.CommandText = "SELECT batch_id,estimated_arrival,actual_arrival,notes,`name` 
                             FROM manufacture_receipt_batch WHERE batch_id = @batch_id; "
        sSQLstring.Parameters.AddWithValue("@batch_id", batch_id)

        Dim ds_header As DataSet = _GetDataSet(sSQLstring, "ds_dataresult")

        ' When no header row exists, only a message is shown, and the pickers and notes box keep
        ' their designer values.
        If ds_header.Tables(0).Rows.Count > 0 Then
            Dim row As DataRow = ds_header.Tables(0).Rows(0)
            ' ToString on a DBNull value gives an empty string, so NULL notes show as an empty
            ' box.
            Dim notes As String = row("notes").ToString()

            If Not IsDBNull(row("estimated_arrival")) Then
                DateTimePicker1.Value = Convert.ToDateTime(row("estimated_arrival"))
            Else
                DateTimePicker1.Value = DateTime.Now
            End If

            If Not IsDBNull(row("actual_arrival")) Then
                DateTimePicker2.Value = Convert.ToDateTime(row("actual_arrival"))
            Else
                DateTimePicker2.Value = DateTime.Now
            End If

            TxtNotes.Text = notes
        Else
            MessageBox.Show("No se encontró información para ese Lote.", "Sin resultados", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Lists the purchase orders linked to the batch. The inner join to purchase_order_header hides
    ''' any link whose order header is missing. When no rows come back, only the label changes, and
    ''' the grid and its columns are left as they were.
    ''' </summary>
    Private Sub _GetPlanPurchaseOrderList()
        Dim sSQLstring As New MySqlCommand

        sSQLstring.CommandText = "SELECT 
                              mrpo.row_id,
                              mrpo.purchase_order_id,
                              poh.reference,
                              poh.num_ralvenor,
                              poh.estatus_contenedor
                            FROM manufacture_receipt_purchase_orders as mrpo
                            INNER JOIN purchase_order_header as poh on poh.purchase_order_id = mrpo.purchase_order_id
                            WHERE mrpo.batch_id = @batch_id;"
        sSQLstring.Parameters.AddWithValue("@batch_id", batch_id)


        Dim ds_dataresult As DataSet = _GetDataSet(sSQLstring, "ds_dataresult")
        Dim ds_count As Integer = ds_dataresult.Tables(0).Rows.Count

        If ds_count = 0 Then
            Me.GroupBox5.Text = "Resultado: 0"
        Else
            ' Columns and rows are rebuilt from scratch on every call, which is why Button2_Click
            ' can simply call this method again after an insert.
            DataGridView1.Columns.Clear()
            DataGridView1.Rows.Clear()

            Me.GroupBox5.Text = "Resultado: " & ds_count & " registros"

            DataGridView1.AutoGenerateColumns = False
            ' Setting ColumnCount creates five plain text columns. The Names assigned below are
            ' the keys used elsewhere: Button2_Click looks up "purchase_order_id" and the delete
            ' handler looks up "row_id", so renaming a column breaks those lookups.
            DataGridView1.ColumnCount = 5

            ' Configurar las primeras dos columnas existentes
            DataGridView1.Columns(0).Name = "purchase_order_id"
            DataGridView1.Columns(0).HeaderText = "OrdenCompra"
            DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(0).ReadOnly = True

            DataGridView1.Columns(1).Name = "reference"
            DataGridView1.Columns(1).HeaderText = "Contenedor"
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(1).ReadOnly = True


            ' Configurar las columnas adicionales
            DataGridView1.Columns(2).Name = "num_ralvenor"
            DataGridView1.Columns(2).HeaderText = "Num RALVENOR"
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).Width = 150

            DataGridView1.Columns(3).Name = "estatus_contenedor"
            DataGridView1.Columns(3).HeaderText = "Estatus"
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).Width = 150

            ' Hidden column holding the primary key of the link row, which
            ' DataGridView1_UserDeletingRow uses to delete exactly that row.
            DataGridView1.Columns(4).Name = "row_id"
            DataGridView1.Columns(4).HeaderText = "row_id Req"
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(4).ReadOnly = True
            DataGridView1.Columns(4).Visible = False


            For i = 0 To ds_count - 1
                Dim row As DataRow
                row = ds_dataresult.Tables(0).Rows(i)
                Dim purchase_order_id As Integer = CInt(row("purchase_order_id"))
                Dim reference As String = row("reference").ToString()
                Dim num_ralvenor As String = row("num_ralvenor").ToString()
                Dim row_id As Integer = CInt(row("row_id"))
                Dim estatus_contenedor = row("estatus_contenedor").ToString()

                ' The argument order must match column indexes 0 to 4 set above. row_id goes last
                ' because it sits in the hidden fifth column.
                Dim r As Integer = DataGridView1.Rows.Add(purchase_order_id, reference, num_ralvenor, estatus_contenedor, row_id)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists the planned output products and, for each one, calls a stored procedure to fill three
    ''' computed columns. A batch with N planned products therefore costs N+1 queries, and the cost
    ''' is paid again on every reload.
    ''' </summary>
    Private Sub _GetPlanSkuList()
        Dim sSQLstring As New MySqlCommand

        sSQLstring.CommandText = "SELECT
                                mbop.row_id,
                                mbop.product_id,
                                p.seller_sku,
                                mbop.expected_quantity
                            FROM manufacture_batch_output_plan as mbop
                            INNER JOIN product as p on p.product_id = mbop.product_id
                            WHERE mbop.batch_id = @batch_id;"
        sSQLstring.Parameters.AddWithValue("@batch_id", batch_id)

        Dim ds_dataresult As DataSet = _GetDataSet(sSQLstring, "ds_dataresult")
        Dim ds_count As Integer = ds_dataresult.Tables(0).Rows.Count

        If ds_count = 0 Then
            Me.GroupBox6.Text = "Resultado: 0"
        Else
            DataGridView2.Columns.Clear()
            DataGridView2.Rows.Clear()

            Me.GroupBox6.Text = "Resultado: " & ds_count & " registros"

            DataGridView2.AutoGenerateColumns = False
            ' Four positional columns are created here. The three named columns added below become
            ' indexes 4 to 6, so Rows.Add fills only the first four, and the rest stay empty until
            ' the procedure result is written.
            DataGridView2.ColumnCount = 4

            ' Configurar las primeras dos columnas existentes
            DataGridView2.Columns(0).Name = "product_id"
            DataGridView2.Columns(0).HeaderText = "SKU"
            DataGridView2.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView2.Columns(0).ReadOnly = True

            DataGridView2.Columns(1).Name = "seller_sku"
            DataGridView2.Columns(1).HeaderText = "SellerSku"
            DataGridView2.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(1).ReadOnly = True


            ' Configurar las columnas adicionales
            DataGridView2.Columns(2).Name = "expected_quantity"
            DataGridView2.Columns(2).HeaderText = "Cantidad a Fabricar"
            DataGridView2.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(2).ReadOnly = True
            DataGridView2.Columns(2).Width = 150

            DataGridView2.Columns(3).Name = "row_id"
            DataGridView2.Columns(3).HeaderText = "row_id Req"
            DataGridView2.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView2.Columns(3).ReadOnly = True
            DataGridView2.Columns(3).Visible = False

            ' Nuevas columnas para resultados de SP
            DataGridView2.Columns.Add("unidades_fabricables", "Fabricables")
            DataGridView2.Columns("unidades_fabricables").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns("unidades_fabricables").ReadOnly = True


            DataGridView2.Columns.Add("ckds_faltantes_count", "CKDs Faltantes")
            DataGridView2.Columns("ckds_faltantes_count").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns("ckds_faltantes_count").ReadOnly = True


            DataGridView2.Columns.Add("porcentaje_avance_promedio", "% Avance")
            DataGridView2.Columns("porcentaje_avance_promedio").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns("porcentaje_avance_promedio").ReadOnly = True

            For i = 0 To ds_count - 1
                Dim row = ds_dataresult.Tables(0).Rows(i)
                Dim product_id As Integer = CInt(row("product_id"))
                Dim seller_sku As String = row("seller_sku").ToString()
                Dim expected_quantity As Integer = CInt(row("expected_quantity"))
                Dim row_id As Integer = CInt(row("row_id"))

                ' r is the index of the new row, kept so the procedure's results land in this
                ' product's row.
                Dim r As Integer = DataGridView2.Rows.Add(product_id, seller_sku, expected_quantity, row_id)

                Dim sSQLstringSP As New MySqlCommand
                ' The procedure gets the product and the batch, so its figures depend on both
                ' rather than on the product alone.
                sSQLstringSP.CommandText = "CALL sp_calcular_fabricacion_con_inventario(@product_id, @batch_id);"
                sSQLstringSP.Parameters.AddWithValue("@product_id", product_id)
                sSQLstringSP.Parameters.AddWithValue("@batch_id", batch_id)

                Dim ds_sp As DataSet = _GetDataSet(sSQLstringSP, "sp_result")

                ' If the procedure returns no table or no rows, the three computed cells stay
                ' blank for this product and the loop goes on.
                If ds_sp.Tables.Count > 0 AndAlso ds_sp.Tables(0).Rows.Count > 0 Then
                    Dim sp_row = ds_sp.Tables(0).Rows(0)
                    Dim unidades_fabricables As Integer = CInt(sp_row("unidades_fabricables"))
                    Dim ckds_faltantes_count As Integer = CInt(sp_row("ckds_faltantes_count"))
                    ' The procedure's value is rounded to two places, so 66.6667 becomes 66.67 and
                    ' is shown as "66.67%". CStr follows the current culture, so the decimal
                    ' separator may be a comma.
                    Dim porcentaje_avance_promedio As Decimal = Math.Round(CDec(sp_row("porcentaje_avance_promedio")), 2)

                    With DataGridView2.Rows(r)
                        .Cells("unidades_fabricables").Value = unidades_fabricables
                        .Cells("ckds_faltantes_count").Value = ckds_faltantes_count
                        .Cells("porcentaje_avance_promedio").Value = CStr(porcentaje_avance_promedio) & "%"
                    End With
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' UserDeletingRow fires before the grid removes the row. Setting e.Cancel keeps the row on
    ''' screen, so the grid drops a row only once the database delete has reported success.
    ''' </summary>
    Private Sub DataGridView1_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridView1.UserDeletingRow
        Dim resultado = MessageBox.Show("¿Estás seguro que deseas eliminar este registro?", "Confirmar eliminación", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

        If resultado = DialogResult.No Then
            e.Cancel = True
            Exit Sub
        End If

        Try
            ' The row_id comes from the hidden column filled by _GetPlanPurchaseOrderList.
            Dim row_id As Integer = CInt(e.Row.Cells("row_id").Value)

            ' Adding batch_id to the filter limits the delete to links belonging to this batch,
            ' even if a row_id were wrong.
            Dim updateCmd As New MySqlCommand("DELETE FROM manufacture_receipt_purchase_orders WHERE row_id = @row_id AND batch_id = @batch_id;")
            updateCmd.Parameters.AddWithValue("@row_id", row_id)
            updateCmd.Parameters.AddWithValue("@batch_id", batch_id)
            Dim result = _InsertUpdateData(updateCmd)

            If Not result Then
                MessageBox.Show("No se pudo eliminar el registro de la base de datos.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End If

        Catch ex As Exception
            MessageBox.Show("Error al eliminar: " & ex.Message, "Excepción", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Recounts after any removal and leaves out the new-row placeholder, so the label shows only
    ''' data rows. A single Aggregate ... Into gives the count directly as an integer.
    ''' </summary>
    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Actualizar el contador
        Dim count = Aggregate r In DataGridView1.Rows.Cast(Of DataGridViewRow)() Where Not r.IsNewRow Into total = Count()
        GroupBox5.Text = "Resultado: " & count & " registros"
    End Sub

    ''' <summary>
    ''' This maps display text "(id) reference - num_ralvenor" to purchase_order_id. The id prefix keeps
    ''' the keys distinct, so no two orders share an entry. Only orders of the listed import types
    ''' created on or after the date in the query are offered.
    ''' </summary>
    Private Sub LoadContMap()
        ' Cleared first so a repeat call does not keep keys for orders that no longer match the
        ' query.
        contMap.Clear()
        Dim sSQLstring As New MySqlCommand

        sSQLstring.CommandText = "
        SELECT 
            poh.purchase_order_id,
            poh.reference,
            poh.num_ralvenor 
        FROM purchase_order_header as poh 
        WHERE poh.import_type IN ('A1','A4','ND') 
        AND poh.date_created>='2025-02-01';"

        Dim ds_ckds As DataSet = _GetDataSet(sSQLstring, "ds_ckdlist")
        For Each row As DataRow In ds_ckds.Tables(0).Rows
            Dim purchase_order_id As Integer = CInt(row("purchase_order_id"))
            Dim reference As String = row("reference").ToString()
            Dim num_ralvenor As String = row("num_ralvenor").ToString()
            Dim displayText = String.Format("({0}) {1} - {2}", purchase_order_id, reference, num_ralvenor)
            ' Assigning through the indexer overwrites an existing key instead of throwing, so a
            ' repeated display string keeps the last order id read.
            contMap(displayText) = purchase_order_id
        Next
    End Sub

    ''' <summary>
    ''' Builds the product picker's map in the same way as LoadContMap, but only from products
    ''' flagged for manufacturing. Each key has the form "(product_id) seller_sku - product_name"
    ''' and maps to product_id, so product 12 with sku "AB-1" and name "Frame" becomes "(12) AB-1 -
    ''' Frame".
    ''' </summary>
    Private Sub LoadSkuMap()
        skuMap.Clear()
        Dim sSQLstring As New MySqlCommand

        sSQLstring.CommandText = "
        SELECT 
          p.product_id,
          p.seller_sku,
          p.product_name
        FROM product AS p
        WHERE p.is_manufacturing = 1;"

        Dim ds_ckds As DataSet = _GetDataSet(sSQLstring, "ds_ckdlist")
        For Each row As DataRow In ds_ckds.Tables(0).Rows
            Dim product_id As Integer = CInt(row("product_id"))
            Dim seller_sku As String = row("seller_sku").ToString()
            Dim product_name As String = row("product_name").ToString()
            Dim displayText = String.Format("({0}) {1} - {2}", product_id, seller_sku, product_name)
            skuMap(displayText) = product_id
        Next
    End Sub

    ''' <summary>
    ''' Down moves focus into the open list and selects the first match. Enter confirms only when
    ''' the list already has a selected item, because SKUConfirmarSeleccion exits when SelectedItem
    ''' is Nothing. Escape hides the list and leaves the text as typed.
    ''' </summary>
    Private Sub TxtSkuFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSkuFixed.KeyDown
        If e.KeyCode = Keys.Down AndAlso LstSkuFixed.Visible AndAlso LstSkuFixed.Items.Count > 0 Then
            LstSkuFixed.Focus()
            LstSkuFixed.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Enter Then
            SKUConfirmarSeleccion()
        ElseIf e.KeyCode = Keys.Escape Then
            TxtSkuFixed.Visible = True
            LstSkuFixed.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Maps each display string shown in LstSkuFixed back to its product_id, and
    ''' SKUConfirmarSeleccion relies on this for the lookup.
    ''' </summary>
    Private skuMap As New Dictionary(Of String, Integer)
    Private SkuautocompleteList As New AutoCompleteStringCollection
    Private Sub TxtSkuFixed_TextChanged(sender As Object, e As EventArgs) Handles TxtSkuFixed.TextChanged
        ' Matching is a case-insensitive substring search over the whole key, so typing part of
        ' the id, the sku or the name all match. Empty text matches every key and shows the full
        ' list.
        Dim keyword = TxtSkuFixed.Text.Trim().ToLower()

        Dim filteredSkus = skuMap.Keys _
            .Where(Function(k) k.ToLower().Contains(keyword)) _
            .ToList()

        LstSkuFixed.Items.Clear()

        If filteredSkus.Count > 0 Then
            LstSkuFixed.Items.AddRange(filteredSkus.ToArray())
            ' The point just below the textbox is turned into screen coordinates and then into
            ' form coordinates, because the list is reparented to the form below and is positioned
            ' in the form's coordinate space.
            Dim pos = TxtSkuFixed.PointToScreen(New Point(0, TxtSkuFixed.Height))

            LstSkuFixed.Location = Me.PointToClient(pos)  ' Asigna la posición del listbox debajo de TxtSkuFixed
            LstSkuFixed.Height = 200
            LstSkuFixed.Width = 350
            LstSkuFixed.Parent = Me 'Lo pasa a formato global (para que funcione dentro de groupbox o tabcontrol)
            LstSkuFixed.BringToFront() 'Trae al principio de la lista(para que no se oculte dentro del choy de los demas elementos)
            LstSkuFixed.Visible = True
        Else
            LstSkuFixed.Visible = False
        End If

    End Sub

    Private Sub LstSkuFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles LstSkuFixed.KeyDown
        If e.KeyCode = Keys.Enter Then
            SKUConfirmarSeleccion()
        End If
    End Sub

    Private Sub LstSkuFixed_DoubleClick(sender As Object, e As EventArgs) Handles LstSkuFixed.DoubleClick
        SKUConfirmarSeleccion()
    End Sub

    ''' <summary>
    ''' Turns the chosen list entry back into a product id and a sku. The id comes from the map, not
    ''' from the text, so the string parsing only feeds what is displayed.
    ''' </summary>
    Private Sub SKUConfirmarSeleccion()
        If LstSkuFixed.SelectedItem Is Nothing Then Exit Sub

        Dim selectedItem As String = LstSkuFixed.SelectedItem.ToString()
        Dim productId As Integer = skuMap(selectedItem)

        ' Parsing "(12) AB-1 - Frame": ")" is at index 3, and Substring(5) gives "AB-1 - Frame".
        ' The text before the first " - " is "AB-1", and the text after it is "Frame". A hyphen
        ' without spaces, as in "AB-1", does not split.
        Dim startIndex = selectedItem.IndexOf(")")
        Dim parsed = selectedItem.Substring(startIndex + 2)
        Dim sellerSku As String = parsed.Substring(0, parsed.IndexOf(" - "))
        Dim productName As String = parsed.Substring(parsed.IndexOf(" - ") + 3)

        ' Setting Text re-runs TxtSkuFixed_TextChanged, which shows the list again with matching
        ' entries. Hiding the list must therefore come after this line, or it would stay open.
        TxtSkuFixed.Text = sellerSku
        ' The label is the value Button3_Click parses and inserts. The textbox only shows the sku,
        ' and typing in it afterwards does not change this id.
        LblSelectedProductID.Text = productId
        LstSkuFixed.Visible = False

    End Sub

    Private Sub ContConfirmarSeleccion()
        If LstContFixed.SelectedItem Is Nothing Then Exit Sub

        Dim selectedItem As String = LstContFixed.SelectedItem.ToString()
        ' The key always exists here because the list items are taken from contMap's keys and the
        ' map is not reloaded while the form is open.
        Dim purchaseOrderId As Integer = contMap(selectedItem)

        ' This is the same parse as SKUConfirmarSeleccion, over the "(id) reference - num_ralvenor"
        ' key. The reference ends at the first " - ".
        Dim startIndex = selectedItem.IndexOf(")")
        Dim parsed = selectedItem.Substring(startIndex + 2)
        Dim reference As String = parsed.Substring(0, parsed.IndexOf(" - "))
        Dim num_ralvenor As String = parsed.Substring(parsed.IndexOf(" - ") + 3)

        ' As in SKUConfirmarSeleccion, assigning Text reopens the list through TextChanged, so the
        ' hide must stay after it. LblSelectedPOID is what Button2_Click reads.
        TxtContFixed.Text = reference
        LblSelectedPOID.Text = purchaseOrderId
        LstContFixed.Visible = False
    End Sub

    ''' <summary>
    ''' Follows TxtSkuFixed_KeyDown key for key, but for the purchase order picker.
    ''' </summary>
    Private Sub TxtContFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtContFixed.KeyDown
        If e.KeyCode = Keys.Down AndAlso LstContFixed.Visible AndAlso LstContFixed.Items.Count > 0 Then
            LstContFixed.Focus()
            LstContFixed.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Enter Then
            ContConfirmarSeleccion()
        ElseIf e.KeyCode = Keys.Escape Then
            TxtContFixed.Visible = True
            LstContFixed.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Maps each display string built by LoadContMap back to its purchase_order_id.
    ''' </summary>
    Private contMap As New Dictionary(Of String, Integer)
    ''' <summary>
    ''' Filters in the same way as TxtSkuFixed_TextChanged, with a case-insensitive substring match
    ''' over the whole "(id) reference - num_ralvenor" key.
    ''' </summary>
    Private Sub TxtContFixed_TextChanged(sender As Object, e As EventArgs) Handles TxtContFixed.TextChanged
        Dim keyword = TxtContFixed.Text.Trim().ToLower()

        Dim filteredCkds = contMap.Keys _
            .Where(Function(k) k.ToLower().Contains(keyword)) _
            .ToList()

        LstContFixed.Items.Clear()

        If filteredCkds.Count > 0 Then
            LstContFixed.Items.AddRange(filteredCkds.ToArray())
            Dim pos = TxtContFixed.PointToScreen(New Point(0, TxtContFixed.Height))

            LstContFixed.Location = Me.PointToClient(pos)  ' Asigna la posición del listbox debajo de TxtContFixed
            LstContFixed.Height = 200
            LstContFixed.Width = 350
            LstContFixed.Parent = Me 'Lo pasa a formato global (para que funcione dentro de groupbox o tabcontrol)
            LstContFixed.BringToFront() 'Trae al principio de la lista(para que no se oculte dentro del choy de los demas elementos)
            LstContFixed.Visible = True
        Else
            LstContFixed.Visible = False
        End If

    End Sub

    Private Sub LstContFixed_DoubleClick(sender As Object, e As EventArgs) Handles LstContFixed.DoubleClick
        ContConfirmarSeleccion()
    End Sub

    Private Sub LstContFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles LstContFixed.KeyDown
        If e.KeyCode = Keys.Enter Then
            ContConfirmarSeleccion()
        End If
    End Sub

    ''' <summary>
    ''' Links the picked purchase order to the batch. It parses the id from LblSelectedPOID, checks
    ''' the grid for that id, inserts a link row and rebuilds DataGridView1 on success.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim poid As Integer

        ' The label holds designer text until a selection is confirmed, so this parse is what
        ' stops an insert before anything is picked.
        If Not Integer.TryParse(LblSelectedPOID.Text, poid) Then
            MessageBox.Show("El ID de orden de compra no es válido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Verificar si ya existe en el DataGridView
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' The duplicate check looks only at the grid, which mirrors the database only as of
            ' its last reload. Convert.ToInt32 turns an empty cell into 0.
            If Not row.IsNewRow AndAlso Convert.ToInt32(row.Cells("purchase_order_id").Value) = poid Then
                MessageBox.Show("Esta orden de compra ya existe en la lista.", "Orden Duplicada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next

        Try
            Dim updateCmd As New MySqlCommand()
            updateCmd.CommandText = "INSERT INTO manufacture_receipt_purchase_orders 
                                (
                                batch_id,
                                purchase_order_id,
                                created_at,
                                user_id
                                ) VALUES (
                                @batch_id,
                                @purchase_order_id,
                                NOW(),
                                @user_id
                                );"
            updateCmd.Parameters.AddWithValue("@batch_id", batch_id)
            updateCmd.Parameters.AddWithValue("@purchase_order_id", poid)
            ' The user id is read as text from a label on MDIParent1 and passed to the insert as a
            ' string.
            updateCmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
            Dim insertres As Boolean = _InsertUpdateData(updateCmd)

            If insertres = False Then
                MessageBox.Show("No se pudo guardar la información.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' Clearing the text re-runs TxtContFixed_TextChanged. An empty keyword matches
                ' every key, so the picker list opens with all entries.
                TxtContFixed.Text = ""
                _GetPlanPurchaseOrderList()
            End If

        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message, "Excepción", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Adds a planned product. It checks the selected id and duplicates in the grid, then validates
    ''' the quantity, inserts, and rebuilds DataGridView2 on success.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim pid As Integer

        If Not Integer.TryParse(LblSelectedProductID.Text, pid) Then
            MessageBox.Show("Seleccione un producto valido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Verificar si ya existe en el DataGridView
        For Each row As DataGridViewRow In DataGridView2.Rows
            If Not row.IsNewRow AndAlso Convert.ToInt32(row.Cells("product_id").Value) = pid Then
                MessageBox.Show("Este producto ya existe en la lista.", "Producto Duplicada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next

        Dim cantidadTexto As String = TxtExpectedQuantity.Text.Trim()
        Dim cantidad As Integer

        ' Text such as "abc" fails this parse, while "0" and "-5" parse and are then rejected by
        ' the next check.
        If Not Integer.TryParse(cantidadTexto, cantidad) Then
            MessageBox.Show("Por favor ingresa un número válido.", "Valor no válido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtExpectedQuantity.Focus()
            Return
        End If

        If cantidad <= 0 Then
            MessageBox.Show("La cantidad debe ser mayor que cero.", "Cantidad inválida", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtExpectedQuantity.Focus()
            Return
        End If

        Try
            Dim updateCmd As New MySqlCommand()
            updateCmd.CommandText = "INSERT INTO manufacture_batch_output_plan 
                                (
                                batch_id,
                                product_id,
                                expected_quantity,
                                created_at,
                                user_id
                                ) VALUES (
                                @batch_id,
                                @product_id,
                                @expected_quantity,
                                NOW(),
                                @user_id
                                );"
            updateCmd.Parameters.AddWithValue("@batch_id", batch_id)
            updateCmd.Parameters.AddWithValue("@product_id", pid)
            updateCmd.Parameters.AddWithValue("@expected_quantity", cantidad)
            updateCmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
            Dim insertres As Boolean = _InsertUpdateData(updateCmd)

            If insertres = False Then
                MessageBox.Show("No se pudo guardar la información.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                TxtSkuFixed.Text = ""
                TxtExpectedQuantity.Text = ""
                ' The rebuild calls the stored procedure again for every planned product,
                ' including the new one.
                _GetPlanSkuList()
            End If

        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message, "Excepción", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the header fields. Both dates are sent as year-month-day text, so the pickers' time of
    ''' day is dropped and the columns get the date only.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim name As String = TxtBatchName.Text.ToString()
        Dim arribo_estimado As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")
        Dim arribo_real As String = DateTimePicker2.Value.ToString("yyyy-MM-dd")
        Dim notes As String = TxtNotes.Text.ToString()

        Dim updateCmd As New MySqlCommand()
        updateCmd.CommandText = "UPDATE manufacture_receipt_batch SET name = @name, estimated_arrival=@estimated_arrival,actual_arrival=@actual_arrival,notes=@notes WHERE batch_id = @batch_id;"
        updateCmd.Parameters.AddWithValue("@name", name)
        updateCmd.Parameters.AddWithValue("@estimated_arrival", arribo_estimado)
        updateCmd.Parameters.AddWithValue("@actual_arrival", arribo_real)
        updateCmd.Parameters.AddWithValue("@notes", notes)
        updateCmd.Parameters.AddWithValue("@batch_id", batch_id)
        ' The message depends only on the boolean returned by _InsertUpdateData.
        Dim insertres As Boolean = _InsertUpdateData(updateCmd)

        If insertres = False Then
            MessageBox.Show("No se pudo guardar la información.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show("Informacion actualizada correctamente.", "Exito", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''' <summary>
    ''' Follows DataGridView1_UserDeletingRow, but for planned products, and deletes from
    ''' manufacture_batch_output_plan by the hidden row_id and the batch.
    ''' </summary>
    Private Sub DataGridView2_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridView2.UserDeletingRow
        ' Preguntar al usuario si quiere continuar con la eliminación
        Dim resultado = MessageBox.Show("¿Estás seguro que deseas eliminar este registro?", "Confirmar eliminación", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

        If resultado = DialogResult.No Then
            e.Cancel = True
            Exit Sub
        End If

        Try
            Dim row_id As Integer = CInt(e.Row.Cells("row_id").Value)

            ' Ejecutar el DELETE en la base de datos
            Dim updateCmd As New MySqlCommand("DELETE FROM manufacture_batch_output_plan WHERE row_id = @row_id AND batch_id = @batch_id;")
            updateCmd.Parameters.AddWithValue("@row_id", row_id)
            updateCmd.Parameters.AddWithValue("@batch_id", batch_id)
            Dim result = _InsertUpdateData(updateCmd)

            If Not result Then
                MessageBox.Show("No se pudo eliminar el registro de la base de datos.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End If

        Catch ex As Exception
            MessageBox.Show("Error al eliminar: " & ex.Message, "Excepción", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        End Try
    End Sub


    ''' <summary>
    ''' Keeps GroupBox6's count in step with the visible data rows after a deletion, and leaves out
    ''' the new-row placeholder.
    ''' </summary>
    Private Sub DataGridView2_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView2.RowsRemoved
        ' Actualizar el contador
        Dim count = Aggregate r In DataGridView2.Rows.Cast(Of DataGridViewRow)() Where Not r.IsNewRow Into total = Count()
        GroupBox6.Text = "Resultado: " & count & " registros"
    End Sub

    ''' <summary>
    ''' Opens a related form depending on the column double-clicked. The product id column opens
    ''' MOBomList with the id and sku filled in, and the CKDs Faltantes column opens
    ''' MOBatchReceiptMissingCkds for this product and batch. Other columns do nothing.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub ' Evitar clic en encabezados

        Dim columnName As String = DataGridView2.Columns(e.ColumnIndex).Name

        ' The ids are read before the column test, so these reads also run for columns that then
        ' do nothing.
        Dim product_id As Integer = CInt(DataGridView2.Rows(e.RowIndex).Cells("product_id").Value)
        Dim seller_sku As String = CStr(DataGridView2.Rows(e.RowIndex).Cells("seller_sku").Value)

        If columnName = "product_id" Then
            Dim dialogfrm As New MOBomList()
            dialogfrm.ProductIDTxt.Text = product_id
            dialogfrm.SellerSkuTxt.Text = seller_sku
            dialogfrm.ProductNameTxt.Text = ""
            ' Each double-click creates a new, non-modal child of the same MDI parent, so repeated
            ' clicks open several windows.
            dialogfrm.MdiParent = Me.MdiParent
            dialogfrm.Show()
        ElseIf columnName = "ckds_faltantes_count" Then
            Dim dialogfrm As New MOBatchReceiptMissingCkds()
            dialogfrm.product_id = product_id
            dialogfrm.batch_id = batch_id

            dialogfrm.MdiParent = Me.MdiParent
            dialogfrm.Show()
        End If

    End Sub

End Class
