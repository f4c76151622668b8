' A Windows Forms screen that keeps manufacturing cost settings in MySQL: a history of global cost
' parameters and a per-product, per-month cost table. On load it builds an in-memory map of
' manufacturing products that feeds a typeahead SKU picker, then fills two grids from the
' database. Both save buttons write through _InsertUpdateData and, on success, reload the matching
' grid so it shows the stored rows again. The picker puts the chosen product id in LbLProductId,
' and the monthly save reads it back from there. Filtering the monthly grid only hides rows on the
' client; the link label shows them again.
Imports MySql.Data.MySqlClient

Public Class MOConfigure

    ''' <summary>
    ''' Keys are display strings of the form "(id) sku - name" and values are product ids.
    ''' TextChanged searches the keys by substring, and ConfirmarSeleccion uses the selected list
    ''' text as a key to get the id back, so list items must match keys exactly.
    ''' </summary>
    Dim ckdMap As New Dictionary(Of String, Integer)()
    Dim autocompleteList As New AutoCompleteStringCollection()

    ''' <summary>
    ''' LoadCkdMap has no Try of its own, so an exception there leaves Load before the two grids are
    ''' filled; the two grid loaders catch their own errors.
    ''' </summary>
    Private Sub MOConfigure_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadCkdMap()
        CargarCostosGlobales()
        CargaCostosMensuales()
    End Sub

    ''' <summary>
    ''' Clears the map before refilling it, so calling it again does not pile up stale entries. Only
    ''' products flagged is_manufacturing = 1 are offered in the picker.
    ''' </summary>
    Private Sub LoadCkdMap()
        ckdMap.Clear()

        Dim cmd As New MySqlCommand()
        cmd.CommandText = "
        SELECT 
          p.product_id,
          p.seller_sku,
          p.product_name
        FROM product AS p
        WHERE p.is_manufacturing = 1;"

        Dim ds As DataSet = _GetDataSet(cmd, "ds_ckdlist")

        For Each row As DataRow In ds.Tables(0).Rows
            Dim productId As Integer = CInt(row("product_id"))
            Dim sku As String = row("seller_sku").ToString()
            Dim name As String = row("product_name").ToString()

            ' Clave única para búsqueda rápida desde description
            Dim displayText As String = String.Format("({0}) {1} - {2}", productId, sku, name)
            ' Indexer assignment overwrites an existing key instead of throwing as Dictionary.Add
            ' would. For example, product 15 with SKU ABC and name Tornillo becomes the key "(15)
            ' ABC - Tornillo" mapped to 15.
            ckdMap(displayText) = productId

        Next
    End Sub

    ''' <summary>
    ''' Drops and recreates the columns and rows on every call, so it can be rerun after an insert
    ''' without duplicating columns or stale rows.
    ''' </summary>
    Private Sub CargarCostosGlobales()
        Try
            Dim cmd As New MySqlCommand()
            cmd.CommandText = "SELECT mgc.row_id, mgc.parameter_name,mgc.`value`,mgc.effective_date,mgc.created_at,u.user_name 
                                FROM manufacture_global_costs as mgc INNER JOIN `user` as u on u.user_id = mgc.user_id;"

            Dim ds As DataSet = _GetDataSet(cmd, "ds_costos_globales")
            Dim dt As DataTable = ds.Tables(0)

            DataGridView1.Columns.Clear()
            DataGridView1.Rows.Clear()
            DataGridView1.AutoGenerateColumns = False
            ' Setting ColumnCount creates six plain text columns. The names given below are what
            ' the delete handler's Cells("row_id") lookup depends on.
            DataGridView1.ColumnCount = 6

            DataGridView1.Columns(0).Name = "parameter_name"
            DataGridView1.Columns(0).HeaderText = "Nombre del Parámetro"
            DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(0).ReadOnly = True

            DataGridView1.Columns(1).Name = "value"
            DataGridView1.Columns(1).HeaderText = "Valor"
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name = "effective_date"
            DataGridView1.Columns(2).HeaderText = "Fecha de Vigencia"
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(2).ReadOnly = True

            DataGridView1.Columns(3).Name = "created_at"
            DataGridView1.Columns(3).HeaderText = "Fecha de Registro"
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(3).ReadOnly = True

            DataGridView1.Columns(4).Name = "user_name"
            DataGridView1.Columns(4).HeaderText = "Usuario"
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(4).ReadOnly = True

            DataGridView1.Columns(5).Name = "row_id"
            DataGridView1.Columns(5).HeaderText = "row_id"
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(5).ReadOnly = True
            ' The hidden row_id column carries the table key so that UserDeletingRow can delete
            ' the matching database row.
            DataGridView1.Columns(5).Visible = False

            For Each row As DataRow In dt.Rows
                Dim parameterName As String = row("parameter_name").ToString()
                Dim value As Decimal = CDec(row("value"))
                ' Dates are stored in the grid as formatted strings, so a column sort compares the
                ' text rather than the dates.
                Dim effectiveDate As String = CDate(row("effective_date")).ToString("dd/MM/yyyy")
                Dim createdAt As String = CDate(row("created_at")).ToString("dd/MM/yyyy HH:mm:ss")
                Dim userName As String = row("user_name").ToString()
                Dim rowId As Integer = CInt(row("row_id"))

                ' Values are added by position and must stay in the same order as columns 0 to 5
                ' defined above.
                DataGridView1.Rows.Add(parameterName, value, effectiveDate, createdAt, userName, rowId)
            Next

        Catch ex As Exception
            MessageBox.Show("Error al cargar los costos globales: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rows come back ordered by period and then by creation time. The grid is rebuilt from scratch
    ''' in the same way as the global-cost grid.
    ''' </summary>
    Private Sub CargaCostosMensuales()
        Try
            Dim cmd As New MySqlCommand()
            cmd.CommandText = "SELECT 
                                  mmc.row_id,
                                  mmc.product_id,
                                  p.seller_sku,
                                  mmc.period,
                                  mmc.warehouse_cost,
                                  mmc.indirect_cost,
                                  mmc.shipping_cost,
                                  u.user_name,
                                  mmc.created_at
                                FROM manufacture_monthly_costs as mmc 
                                INNER JOIN `user` as u ON u.user_id = mmc.user_id 
                                INNER JOIN product as p on p.product_id = mmc.product_id
                                ORDER BY mmc.period, mmc.created_at;"
            Dim ds As DataSet = _GetDataSet(cmd, "ds_costos_globales")
            Dim dt As DataTable = ds.Tables(0)
            Dim L_rowcount = ds.Tables(0).Rows.Count
            ' The label counts every row returned. Button3 and LinkLabel1 later overwrite it with
            ' the number of visible rows.
            GroupBox3.Text = "Resultados: " & L_rowcount

            DataGridView2.Columns.Clear()
            DataGridView2.Rows.Clear()
            DataGridView2.AutoGenerateColumns = False
            DataGridView2.ColumnCount = 9

            ' This column holds the numeric product id even though its header reads "SKU"; the
            ' seller SKU is in column 1.
            DataGridView2.Columns(0).Name = "product_id"
            DataGridView2.Columns(0).HeaderText = "SKU"
            DataGridView2.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(0).ReadOnly = True

            DataGridView2.Columns(1).Name = "seller_sku"
            DataGridView2.Columns(1).HeaderText = "SellerSku"
            DataGridView2.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(1).ReadOnly = True

            DataGridView2.Columns(2).Name = "period"
            DataGridView2.Columns(2).HeaderText = "Periodo"
            DataGridView2.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(2).ReadOnly = True

            DataGridView2.Columns(3).Name = "warehouse_cost"
            DataGridView2.Columns(3).HeaderText = "Costo Almacenaje"
            DataGridView2.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(3).ReadOnly = True

            DataGridView2.Columns(4).Name = "indirect_cost"
            DataGridView2.Columns(4).HeaderText = "Costos Indirectos"
            DataGridView2.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(4).ReadOnly = True

            DataGridView2.Columns(5).Name = "shipping_cost"
            DataGridView2.Columns(5).HeaderText = "Costos Envio"
            DataGridView2.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(5).ReadOnly = True

            DataGridView2.Columns(6).Name = "user_name"
            DataGridView2.Columns(6).HeaderText = "Usuario"
            DataGridView2.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(6).ReadOnly = True

            DataGridView2.Columns(7).Name = "created_at"
            DataGridView2.Columns(7).HeaderText = "Fecha Creacion"
            DataGridView2.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(7).ReadOnly = True

            DataGridView2.Columns(8).Name = "row_id"
            DataGridView2.Columns(8).HeaderText = "row_id"
            DataGridView2.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView2.Columns(8).ReadOnly = True
            DataGridView2.Columns(8).Visible = False


            For Each row As DataRow In dt.Rows
                Dim productId As Integer = CInt(row("product_id"))
                Dim sellerSku As String = row("seller_sku").ToString()
                ' The period is read as an integer such as 202405. Button3 compares its ToString
                ' with a "yyyyMM" string, so 202405 matches "202405".
                Dim period As Integer = CInt(row("period"))
                Dim warehouseCost As Decimal = CDec(row("warehouse_cost"))
                Dim indirectCost As Decimal = CDec(row("indirect_cost"))
                Dim shippingCost As Decimal = CDec(row("shipping_cost"))
                Dim userName As String = row("user_name").ToString()
                ' Unlike the global grid, only the date part of created_at is shown here.
                Dim createdAt As String = CDate(row("created_at")).ToString("dd/MM/yyyy")
                Dim rowId As Integer = CInt(row("row_id"))

                DataGridView2.Rows.Add(productId, sellerSku, period, warehouseCost, indirectCost, shippingCost, userName, createdAt, rowId)
            Next

        Catch ex As Exception
            MessageBox.Show("Error al cargar los costos mensuales: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves a new "Costo por Hora" entry. OrElse short-circuits, so CDec runs only once the text
    ''' is known to be non-blank and numeric, and input such as "abc" gets the warning instead of a
    ''' conversion error.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If TxtValue.Text.Trim() = "" OrElse Not IsNumeric(TxtValue.Text) OrElse CDec(TxtValue.Text) <= 0 Then
            MessageBox.Show("El valor debe ser un número mayor a cero.", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtValue.Focus()
            Exit Sub
        End If

        Try
            Dim parameterName As String = "Costo por Hora"
            Dim valor As Decimal = CDec(TxtValue.Text)
            ' The effective date is sent as a "yyyy-MM-dd" string built from the picker; the time
            ' part is dropped.
            Dim effectiveDate As String = DateTimePicker1.Value.ToString("yyyy-MM-dd")
            Dim notes As String = ""
            ' The label text is converted to Integer implicitly. A non-numeric label throws here,
            ' and the Catch below reports it.
            Dim userId As Integer = MDIParent1.UserID_lbl.Text

            Dim cmd As New MySqlCommand
            cmd.CommandText = "
            INSERT INTO manufacture_global_costs (
                parameter_name,
                value,
                effective_date,
                notes,
                created_at,
                user_id
            ) VALUES (
                @parameter_name, @value, @effective_date, @notes, NOW(), @user_id);"
            cmd.Parameters.AddWithValue("@parameter_name", parameterName)
            cmd.Parameters.AddWithValue("@value", valor)
            cmd.Parameters.AddWithValue("@effective_date", effectiveDate)
            cmd.Parameters.AddWithValue("@notes", notes)
            cmd.Parameters.AddWithValue("@user_id", userId)

            ' On success the inputs are reset and the grid is reloaded, so the new row shows with
            ' its server-side NOW() timestamp and user name.
            Dim success As Boolean = _InsertUpdateData(cmd)

            If success Then
                MessageBox.Show("Costo guardado correctamente.", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
                TxtValue.Text = ""
                DateTimePicker1.Value = Today

                CargarCostosGlobales()
            Else
                MessageBox.Show("No se pudo guardar el costo.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message, "Excepción", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' UserDeletingRow fires before the grid removes the row, and setting e.Cancel keeps it. The
    ''' database delete runs first, and the row leaves the grid only when that delete succeeds, so
    ''' the grid and the table stay in step.
    ''' </summary>
    Private Sub DataGridView1_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridView1.UserDeletingRow
        Dim result As DialogResult = MessageBox.Show("¿Estás seguro que deseas eliminar este registro?", "Confirmar eliminación", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

        If result = DialogResult.No Then
            e.Cancel = True
            Exit Sub
        End If

        Try
            ' Reads the key from the hidden row_id column set up in CargarCostosGlobales.
            Dim idFila As Integer = CInt(e.Row.Cells("row_id").Value)
            Dim cmd As New MySqlCommand("DELETE FROM manufacture_global_costs WHERE row_id = @row_id;")
            cmd.Parameters.AddWithValue("@row_id", idFila)

            Dim success As Boolean = _InsertUpdateData(cmd)
            If Not success Then
                MessageBox.Show("No se pudo eliminar el registro de la base de datos.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End If

        Catch ex As Exception
            MessageBox.Show("Error al eliminar: " & ex.Message, "Excepción", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Turns the selected list entry back into a product. The lookup cannot miss, because the list
    ''' items are copied from the ckdMap keys.
    ''' </summary>
    Private Sub ConfirmarSeleccion()
        If LstSkuFixed.SelectedItem Is Nothing Then Exit Sub

        Dim seleccion As String = LstSkuFixed.SelectedItem.ToString()
        Dim idProducto As Integer = ckdMap(seleccion)

        ' Extraer SKU y descripción
        Dim parteTexto As String = seleccion.Substring(seleccion.IndexOf(")") + 2) ' deja "SKU1 - DESCRIPCION"
        Dim sku As String = parteTexto.Substring(0, parteTexto.IndexOf(" - "))
        Dim descripcion As String = parteTexto.Substring(parteTexto.IndexOf(" - ") + 3)

        ' Asignar a los campos
        TxtSkuFixed.Text = sku
        ' The Integer is converted to text implicitly. ValidarCostos and Button2_Click read it
        ' back as the product to save.
        LbLProductId.Text = idProducto
        ' Assigning the SKU to TxtSkuFixed fires TextChanged, which refills the list and can show
        ' it again, so the list is hidden after that assignment.
        LstSkuFixed.Visible = False

    End Sub

    ''' <summary>
    ''' Down moves focus into a visible, non-empty list and selects its first item. Enter confirms
    ''' whatever the list has selected, even while the text box has focus. Escape hides the list.
    ''' </summary>
    Private Sub TxtSkuFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSkuFixed.KeyDown
        If e.KeyCode = Keys.Down AndAlso LstSkuFixed.Visible AndAlso LstSkuFixed.Items.Count > 0 Then
            LstSkuFixed.Focus()
            LstSkuFixed.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Enter Then
            ConfirmarSeleccion()
        ElseIf e.KeyCode = Keys.Escape Then
            TxtSkuFixed.Visible = True
            LstSkuFixed.Visible = False
        End If
    End Sub

    Private Sub TxtSkuFixed_TextChanged(sender As Object, e As EventArgs) Handles TxtSkuFixed.TextChanged
        Dim texto As String = TxtSkuFixed.Text.Trim().ToLower()
        ' Case-insensitive substring match over every key. Empty or blank text matches all keys,
        ' so clearing the box lists every manufacturing product.
        Dim resultados As List(Of String) = ckdMap.Keys.Where(Function(k) k.ToLower().Contains(texto)).ToList()

        LstSkuFixed.Items.Clear()

        If resultados.Count > 0 Then
            LstSkuFixed.Items.AddRange(resultados.ToArray())
            LstSkuFixed.Height = 200 ' alto deseado para la lista
            LstSkuFixed.Width = 350
            ' Reparenting the list to the form and bringing it to the front lets it draw over
            ' controls outside its original container.
            LstSkuFixed.Parent = Me
            LstSkuFixed.BringToFront()
            LstSkuFixed.Visible = True


        Else
            LstSkuFixed.Visible = False


        End If
    End Sub



    ''' <summary>
    ''' Enter inside the list confirms the highlighted product, as double-clicking does below.
    ''' </summary>
    Private Sub LstSkuFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles LstSkuFixed.KeyDown
        If e.KeyCode = Keys.Enter Then
            ConfirmarSeleccion()
        End If
    End Sub

    Private Sub LstSkuFixed_DoubleClick(sender As Object, e As EventArgs) Handles LstSkuFixed.DoubleClick
        ConfirmarSeleccion()
    End Sub

    ''' <summary>
    ''' Saves one product's costs for the month chosen in DateTimePicker2. Validation runs first,
    ''' and none of the conversions below is inside a Try.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Not ValidarCostos() Then Exit Sub

        ' Val reads the leading number of the label text; ValidarCostos has already checked that
        ' the whole text is numeric.
        Dim productId As Integer = CInt(Val(LbLProductId.Text))
        Dim period As String = ObtenerPeriodo()
        ' CDbl follows the current culture, as IsNumeric in ValidarCostos does, so separators
        ' are read the same way the validation accepted them.
        Dim warehouseCost As Double = CDbl(TxtWarehouseCost.Text)
        Dim indirectCost As Double = CDbl(TxtIndirectCost.Text)
        Dim shippingCost As Double = CDbl(TxtShippingCost.Text)
        ' This handler has no Try, so a non-numeric user id label raises its exception out of this
        ' method.
        Dim userId As Integer = MDIParent1.UserID_lbl.Text

        Dim cmd As New MySqlCommand
        ' When the insert collides with a unique key on the table, MySQL updates that row instead,
        ' replacing the three costs, the timestamp and the user. Saving the same product and
        ' period twice then overwrites the earlier values.
        cmd.CommandText = "
        INSERT INTO manufacture_monthly_costs (
            product_id, period, warehouse_cost, indirect_cost, shipping_cost, created_at, user_id
        ) VALUES (
            @product_id, @period, @warehouse_cost, @indirect_cost, @shipping_cost, NOW(), @user_id
        ) ON DUPLICATE KEY UPDATE
            warehouse_cost = @warehouse_cost,
            indirect_cost = @indirect_cost,
            shipping_cost = @shipping_cost,
            created_at = NOW(),
            user_id = @user_id;"
        cmd.Parameters.AddWithValue("@product_id", productId)
        cmd.Parameters.AddWithValue("@period", period)
        cmd.Parameters.AddWithValue("@warehouse_cost", warehouseCost)
        cmd.Parameters.AddWithValue("@indirect_cost", indirectCost)
        cmd.Parameters.AddWithValue("@shipping_cost", shippingCost)
        cmd.Parameters.AddWithValue("@user_id", userId)

        Dim success As Boolean = _InsertUpdateData(cmd)

        If success Then
            MsgBox("Datos guardados correctamente.", MsgBoxStyle.Information, "Éxito")
            CargaCostosMensuales()
        Else
            MsgBox("Hubo un error al guardar los datos.", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Checks the three cost boxes in order and stops at the first bad one, focusing it. Text must
    ''' be numeric under the current culture and strictly greater than zero. The product id is
    ''' checked only after all costs pass.
    ''' </summary>
    Private Function ValidarCostos() As Boolean
        Dim campos() As TextBox = {TxtWarehouseCost, TxtIndirectCost, TxtShippingCost}

        For Each txt In campos
            If Not IsNumeric(txt.Text) Then
                MsgBox("Todos los campos deben contener solo números.", MsgBoxStyle.Exclamation, "Validación")
                txt.Focus()
                Return False
            End If

            ' Zero and negatives are refused.
            If CDbl(txt.Text) <= 0 Then
                MsgBox("Los valores deben ser mayores a cero.", MsgBoxStyle.Exclamation, "Validación")
                txt.Focus()
                Return False
            End If
        Next

        ' An empty label means no product was confirmed through ConfirmarSeleccion. Or evaluates
        ' both sides, which is harmless here because IsNumeric returns False for empty text.
        If LbLProductId.Text = "" Or Not IsNumeric(LbLProductId.Text) Then
            MsgBox("El ID del producto no es válido.", MsgBoxStyle.Exclamation, "Validación")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The day is ignored: any date in May 2024 gives "202405". Button3_Click builds its period
    ''' filter the same way.
    ''' </summary>
    Private Function ObtenerPeriodo() As String
        Return Format(DateTimePicker2.Value, "yyyyMM")
    End Function


    ''' <summary>
    ''' Hides rows in DataGridView2 without querying the database. A row stays visible only when its
    ''' seller SKU contains the SKU text, ignoring case, and its period equals the picker's month.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Try
            Dim skuFiltro As String = TxtSkuFixed.Text.Trim().ToUpper()
            ' Formatting a date with "yyyyMM" never yields an empty string, so the period test
            ' below applies on every click.
            Dim periodoFiltro As String = Format(DateTimePicker2.Value, "yyyyMM")

            ' Recorremos fila por fila
            For Each row As DataGridViewRow In DataGridView2.Rows
                Dim visible As Boolean = True
                Dim sku As Boolean = True

                ' Filtro por SKU (parcial)
                If skuFiltro <> "" Then
                    Dim skuActual As String = row.Cells("seller_sku").Value.ToString().ToUpper()
                    sku = skuActual.Contains(skuFiltro)
                End If

                ' Filtro por Periodo (exacto)
                If periodoFiltro <> "" Then
                    Dim periodoActual As String = row.Cells("period").Value.ToString()
                    visible = (periodoActual = periodoFiltro)
                End If

                ' Mostrar u ocultar row
                If Not sku Then
                    row.Visible = False
                Else
                    row.Visible = visible
                End If

            Next

            ' Only rows left visible by the filter are counted.
            Dim visibleCount = DataGridView2.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Visible)
            GroupBox3.Text = "Resultados: " & visibleCount

        Catch ex As Exception
            MessageBox.Show("Error al aplicar el filtro: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Shows every row again and restores the total count. The SKU text box and date picker keep
    ''' their values, so clicking Button3 again reapplies the same filter.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' Mostrar todas las filas (resetear el filtro)
        For Each row As DataGridViewRow In DataGridView2.Rows
            row.Visible = True
        Next

        ' Actualizar el contador de resultados
        Dim visibleCount = DataGridView2.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Visible)
        GroupBox3.Text = "Resultados: " & visibleCount

    End Sub
End Class
