' Edits the bill of materials for the one product whose id is in ProductIDTxt. On load it reads
' that product's component rows from the bom table into a grid, and it caches every product whose
' seller_sku starts with "ckd" as a display string mapped to its id. Components are added by
' typing in a search box that filters those strings into a floating list, or by importing a CSV of
' id and quantity pairs. Both routes parse the sku and name back out of the cached string. Saving
' replaces the stored list: it deletes the product's bom rows and inserts one row per grid row,
' reading cells by the column names that _LoadBom creates.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Public Class MOBomList
    ''' <summary>
    ''' Keys have the form "(id) sku - name" and values are the product id. Because the id is part
    ''' of the key, two products with the same sku and name still get separate entries.
    ''' </summary>
    Private ckdMap As New Dictionary(Of String, Integer)
    Private autocompleteList As New AutoCompleteStringCollection()

    Private Sub MOBomList_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Lets the form's KeyDown handler see Ctrl+C before the focused grid does, so
        ' MOBomList_KeyDown can replace the grid's own copy.
        Me.KeyPreview = True
        ' _LoadBom must run first, because it builds the grid columns whose names ("ckd_id",
        ' "quantity") the add, import and save code all use to find cells.
        _LoadBom()
        LoadCkdMap()
        autocompleteList.AddRange(ckdMap.Keys.ToArray)
    End Sub

    Private Sub _LoadBom()
        ' ProductIDTxt has to hold a numeric id here, because CInt raises an exception for
        ' non-numeric text.
        Dim tmp_product_id As Integer = CInt(Me.ProductIDTxt.Text)

        Dim _sqlcmd As New MySqlCommand
        _sqlcmd.CommandText = "SELECT
                              bom.ckd_id,
                              p1.seller_sku as seller_sku_ckd,
                              p1.product_name,
                              bom.quantity
                            FROM bom as bom
                            INNER JOIN product as p1 on p1.product_id = bom.ckd_id 
                            WHERE bom.product_id = @product_id;"
        _sqlcmd.Parameters.AddWithValue("@product_id", tmp_product_id)

        Dim dsMo As DataSet = ModelMain._GetDataSet(_sqlcmd, "ds_dataresult")

        Dim _resultCount As Integer = dsMo.Tables(0).Rows.Count

        ' With zero rows the user is warned, but the columns below are still built, so components
        ' can be added to a product that has no stored list yet.
        If _resultCount <= 0 Then
            Me.GroupBox2.Text = "Resultado: 0"
            MsgBox("Sin resultados en la búsqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            Me.GroupBox2.Text = "Resultado: " & _resultCount & " registros"
        End If

        ' Columns are removed and rebuilt on every call, so calling this again resets the grid and
        ' discards any unsaved edits.
        Me.DataGridView1.Columns.Clear()
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.AutoGenerateColumns = False

        '========================================================
        '========================================================
        '        DATAGRID - HEADERS
        '========================================================
        '     CKD
        Dim column0 As New DataGridViewTextBoxColumn()
        column0.Name = "ckd_id"
        column0.HeaderText = "CKD"
        column0.ValueType = GetType(Integer)
        column0.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        column0.ReadOnly = True
        column0.SortMode = DataGridViewColumnSortMode.Automatic
        Me.DataGridView1.Columns.Add(column0)

        '     SKU
        Dim column1 As New DataGridViewTextBoxColumn()
        column1.Name = "seller_sku_ckd"
        column1.HeaderText = "SellerSku CKD"
        column1.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        column1.ReadOnly = True
        column1.SortMode = DataGridViewColumnSortMode.Automatic
        Me.DataGridView1.Columns.Add(column1)

        '     Product Name
        Dim column2 As New DataGridViewTextBoxColumn()
        column2.Name = "product_name"
        column2.HeaderText = "Item"
        column2.Width = 150
        column2.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        column2.ReadOnly = True
        column2.SortMode = DataGridViewColumnSortMode.Automatic
        Me.DataGridView1.Columns.Add(column2)

        '     Cantidad Requerida
        Dim column8 As New DataGridViewTextBoxColumn()
        column8.Name = "quantity"
        column8.HeaderText = "Cantidad Req"
        column8.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        ' Grid edits are parsed as Integer, but loaded rows store a Double and CSV rows a Decimal
        ' here. Save reads every kind through CDec.
        column8.ValueType = GetType(Integer)
        ' This is the only editable column; the id, sku and name cells can change only through
        ' selection, import or reload.
        column8.ReadOnly = False
        column8.SortMode = DataGridViewColumnSortMode.Automatic
        Me.DataGridView1.Columns.Add(column8)

        For i As Integer = 0 To _resultCount - 1
            Dim row As DataRow = dsMo.Tables(0).Rows(i)

            Dim _ckd_id As Integer = CInt(row("ckd_id"))
            Dim _seller_sku_ckd As String = row("seller_sku_ckd").ToString()
            Dim _product_name As String = row("product_name").ToString()
            ' The row values follow the column order above, since Rows.Add with an array fills
            ' cells by position.
            Dim _quantity As Double = CDbl(row("quantity"))

            Dim rowIndex As Integer = Me.DataGridView1.Rows.Add(New Object() {
                                                            _ckd_id,
                                                            _seller_sku_ckd,
                                                            _product_name,
                                                            _quantity
                                                        })

        Next

    End Sub

    Private Sub DataGridView1_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridView1.UserDeletingRow
        ' Cancelling here only stops the grid from removing the row. The database is unchanged
        ' either way until Button1 saves.
        Dim result As DialogResult = MessageBox.Show("¿Está seguro que desea eliminar esta fila?",
                                                     "Confirmar eliminación",
                                                     MessageBoxButtons.YesNo,
                                                     MessageBoxIcon.Warning)

        If result = DialogResult.No Then
            e.Cancel = True ' Cancela la eliminación
        End If
    End Sub


    Private Sub LoadCkdMap()
        ' Cleared first so that reloading does not keep products that no longer match the filter.
        ckdMap.Clear()

        Dim _sqlcmd As New MySqlCommand()
        _sqlcmd.CommandText = "
        SELECT 
          p.product_id,
          p.seller_sku,
          p.product_name
        FROM product AS p
        WHERE p.seller_sku LIKE 'ckd%';"
        Dim ds_ckdlist As DataSet = ModelMain._GetDataSet(_sqlcmd, "ds_ckdlist")
        For Each row As DataRow In ds_ckdlist.Tables(0).Rows
            Dim pid As Integer = CInt(row("product_id"))
            Dim sku As String = row("seller_sku").ToString()
            Dim name As String = row("product_name").ToString()
            ' For example, pid 42 with sku "ckd-a" and name "Tornillo" gives the key "(42) ckd-a -
            ' Tornillo". ConfirmarSeleccion and the CSV import parse this exact layout.
            Dim display As String = $"({pid}) {sku} - {name}"
            ' Uses indexer assignment rather than Add, so a repeated key overwrites the earlier
            ' entry instead of throwing.
            ckdMap(display) = pid
        Next
    End Sub


    Private Sub TxtSkuFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSkuFixed.KeyDown
        ' The Down arrow moves focus into the suggestion list and selects its first item, so the
        ' user can pick with the arrows and then press Enter.
        If e.KeyCode = Keys.Down AndAlso LstSkuFixed.Visible AndAlso LstSkuFixed.Items.Count > 0 Then
            LstSkuFixed.Focus()
            LstSkuFixed.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Enter Then
            ' Pressing Enter in the text box confirms whatever item the list currently has
            ' selected. If nothing is selected, ConfirmarSeleccion returns without adding a row.
            ConfirmarSeleccion()
        ElseIf e.KeyCode = Keys.Escape Then
            TxtSkuFixed.Visible = True
            LstSkuFixed.Visible = False
        End If
    End Sub
    Private Sub ConfirmarSeleccion()
        If LstSkuFixed.SelectedItem Is Nothing Then Exit Sub

        Dim seleccionado As String = LstSkuFixed.SelectedItem.ToString()
        ' The list holds only ckdMap keys, so this lookup finds the id that belongs to the chosen
        ' string.
        Dim productId As Integer = ckdMap(seleccionado)

        ' The +2 skips the ")" and the space after it. For "(42) ckd-a - Tornillo" this leaves
        ' "ckd-a - Tornillo", which the next lines split at the first " - " into sku "ckd-a" and
        ' name "Tornillo".
        Dim despuesDelParentesis As String = seleccionado.Substring(seleccionado.IndexOf(")") + 2)
        Dim skuSeller As String = despuesDelParentesis.Substring(0, despuesDelParentesis.IndexOf(" - "))
        Dim productName As String = despuesDelParentesis.Substring(despuesDelParentesis.IndexOf(" - ") + 3)

        ' The new row starts with a quantity of 0, and focus is moved to that cell below so the
        ' user can type the real amount straight away.
        Dim rowIndex As Integer = DataGridView1.Rows.Add(productId, skuSeller, productName, 0)

        Dim filaNueva As DataGridViewRow = DataGridView1.Rows(rowIndex) ' ← obtenemos la fila

        DataGridView1.ClearSelection()

        ' Seleccionar la fila completa
        filaNueva.Selected = True

        ' Hacer scroll para que se vea
        DataGridView1.FirstDisplayedScrollingRowIndex = rowIndex

        ' Hacer que la celda "Cantidad" sea la celda actual
        DataGridView1.CurrentCell = filaNueva.Cells("quantity")

        LstSkuFixed.Visible = False
    End Sub
    Private Sub TxtSkuFixed_TextChanged(sender As Object, e As EventArgs) Handles TxtSkuFixed.TextChanged
        ' Matching is case-insensitive and by substring anywhere in the key, so typing "42" finds
        ' both the id and any sku or name containing 42. An empty box matches every key, because
        ' Contains("") is true.
        Dim filtro As String = TxtSkuFixed.Text.Trim().ToLower()
        Dim coincidencias = ckdMap.Keys.Where(Function(k) k.ToLower().Contains(filtro)).ToList()

        LstSkuFixed.Items.Clear()

        If coincidencias.Count > 0 Then
            LstSkuFixed.Items.AddRange(coincidencias.ToArray())
            LstSkuFixed.Height = 200
            LstSkuFixed.Width = 350
            ' Reparenting the list to the form and bringing it to the front lets it float over the
            ' other controls instead of being clipped by its container.
            LstSkuFixed.Parent = Me
            LstSkuFixed.BringToFront()
            LstSkuFixed.Visible = True
        Else
            LstSkuFixed.Visible = False
        End If
    End Sub
    Private Sub LstSkuFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles LstSkuFixed.KeyDown
        If e.KeyCode = Keys.Enter Then
            ConfirmarSeleccion()
        End If
    End Sub
    Private Sub LstSkuFixed_DoubleClick(sender As Object, e As EventArgs) Handles LstSkuFixed.DoubleClick
        ConfirmarSeleccion()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Guarda todos los registros del grid usando ckd_id y quantity
        Dim tmp_product_id As Integer = CInt(Me.ProductIDTxt.Text)

        ' Limpiar registros anteriores en la tabla bom
        Dim _sqlDelete As New MySqlCommand()
        ' Saving first deletes every stored row for the product and then inserts the current grid
        ' rows. A grid cleared with Button2 and then saved therefore leaves the product with no
        ' bom rows.
        _sqlDelete.CommandText = "DELETE FROM bom WHERE product_id = @product_id;"
        _sqlDelete.Parameters.AddWithValue("@product_id", tmp_product_id)

        If Not ModelMain._InsertUpdateData(_sqlDelete) Then
            MsgBox("Error al eliminar registros previos de la lista de materiales.", MsgBoxStyle.Critical, "Error")
            ' Stops before inserting so that a failed delete never adds duplicate rows on top of
            ' the old ones.
            Exit Sub
        End If

        Dim errores As Integer = 0

        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.IsNewRow Then Continue For ' omitir la última fila en blanco

            Dim ckdId As Integer = CInt(row.Cells("ckd_id").Value)
            ' CDec reads the quantity cell whether it holds an Integer from editing, a Double from
            ' loading, or a Decimal from import.
            Dim quantity As Decimal = CDec(row.Cells("quantity").Value)

            Dim _sqlInsert As New MySqlCommand()
            _sqlInsert.CommandText = "
            INSERT INTO bom (
                product_id,
                ckd_id,
                quantity,
                cbm,
                date_created,
                user_id
            ) VALUES (
                @product_id, @ckd_id, @quantity, NULL, NOW(), @user_id);"
            _sqlInsert.Parameters.AddWithValue("@product_id", tmp_product_id)
            _sqlInsert.Parameters.AddWithValue("@ckd_id", ckdId)
            ' The value is sent as invariant text with at most three decimals. For example, 2.5
            ' becomes "2.5", 3 becomes "3" and 1.23456 becomes "1.235".
            _sqlInsert.Parameters.AddWithValue("@quantity", quantity.ToString("0.###", Globalization.CultureInfo.InvariantCulture))
            _sqlInsert.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)

            ' A failed insert is counted and the loop continues. Rows already deleted above are
            ' not restored, so the saved list can be shorter than the grid.
            If Not ModelMain._InsertUpdateData(_sqlInsert) Then
                errores += 1
            End If
        Next

        If errores = 0 Then
            MsgBox("Lista de materiales guardada correctamente.", MsgBoxStyle.Information, "Éxito")
        Else
            MsgBox("Se guardó parcialmente la lista de materiales. Hubo " & errores & " errores.", MsgBoxStyle.Exclamation, "Atención")
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Clearing affects only the grid; the stored list changes only when Button1 saves.
        If DataGridView1.Rows.Count = 0 Then Exit Sub

        Dim result As MsgBoxResult = MsgBox("¿Deseas borrar todos los registros del grid?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar limpieza")

        If result = MsgBoxResult.Yes Then
            DataGridView1.Rows.Clear()
            MsgBox("Grid limpiado correctamente.", MsgBoxStyle.Information, "Listo")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim ofd As New OpenFileDialog()
        ofd.Filter = "Archivos CSV (*.csv)|*.csv"
        ofd.Title = "Seleccionar archivo CSV con CKD_ID y Cantidad"

        If ofd.ShowDialog() = DialogResult.OK Then
            Try
                ' Each non-blank line is read as "ckd_id,quantity" and any extra fields are
                ' ignored. A header line fails the integer parse and is counted as an error rather
                ' than skipped.
                Dim lineas As String() = IO.File.ReadAllLines(ofd.FileName)
                Dim registrosConError As Integer = 0
                Dim registrosExitosos As Integer = 0

                For Each linea As String In lineas
                    If String.IsNullOrWhiteSpace(linea) Then Continue For

                    Dim partes As String() = linea.Split(","c)
                    If partes.Length < 2 Then
                        registrosConError += 1
                        Continue For
                    End If

                    Dim ckdId As Integer
                    Dim cantidad As Decimal

                    If Not Integer.TryParse(partes(0).Trim(), ckdId) Then
                        registrosConError += 1
                        Continue For
                    End If

                    ' Only the second field is parsed, with the invariant culture, so a line like
                    ' "15,2.5" gives a quantity of 2.5.
                    If Not Decimal.TryParse(partes(1).Trim(), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, cantidad) Then
                        registrosConError += 1
                        Continue For
                    End If

                    ' Verificar si ya existe el ckd_id en el grid
                    Dim yaExiste As Boolean = False
                    ' The check runs against the grid as it stands, so it also catches an id that
                    ' repeats later in the same file after its first line was added.
                    For Each row As DataGridViewRow In DataGridView1.Rows
                        If row.IsNewRow Then Continue For
                        If CInt(row.Cells("ckd_id").Value) = ckdId Then
                            yaExiste = True
                            Exit For
                        End If
                    Next

                    If yaExiste Then
                        registrosConError += 1
                        Continue For
                    End If

                    ' Buscar el sku a partir del ID (usamos ckdMap a la inversa)
                    Dim sku As String = ckdMap.FirstOrDefault(Function(kvp) kvp.Value = ckdId).Key
                    If String.IsNullOrEmpty(sku) Then
                        registrosConError += 1
                        Continue For
                    End If

                    ' Extraer nombre y sku del texto de la clave
                    Dim despuesDelParentesis As String = sku.Substring(sku.IndexOf(")") + 2)
                    Dim skuSeller As String = despuesDelParentesis.Substring(0, despuesDelParentesis.IndexOf(" - "))
                    Dim productName As String = despuesDelParentesis.Substring(despuesDelParentesis.IndexOf(" - ") + 3)

                    ' Agregar al grid
                    DataGridView1.Rows.Add(ckdId, skuSeller, productName, cantidad)
                    registrosExitosos += 1
                Next

                MsgBox("Carga finalizada." & vbCrLf &
               "Agregados: " & registrosExitosos & vbCrLf &
               "Errores: " & registrosConError,
               MsgBoxStyle.Information,
               "Resultado de la Importación")

            Catch ex As Exception
                MsgBox("Ocurrió un error al leer el archivo: " & ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Sub

    Private Sub CopiarCeldasConEncabezado()
        If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) = 0 Then Exit Sub

        Dim sb As New Text.StringBuilder()
        ' The copy covers the union of selected columns crossed with every row that has a selected
        ' cell. For example, selecting (row 0, column 1) and (row 2, column 3) copies columns 1
        ' and 3 for both rows, including cells that were not themselves selected.
        Dim colIndexes = DataGridView1.SelectedCells.Cast(Of DataGridViewCell).Select(Function(c) c.ColumnIndex).Distinct().OrderBy(Function(i) i).ToList()
        Dim rowGroups = DataGridView1.SelectedCells.Cast(Of DataGridViewCell).GroupBy(Function(c) c.RowIndex).OrderBy(Function(g) g.Key)

        ' Copiar encabezados
        For Each col In colIndexes
            ' Each header and each value is followed by a tab, so every line ends with a trailing
            ' tab. Empty cells become empty text through the "?." operator.
            sb.Append(DataGridView1.Columns(col).HeaderText & Chr(9))
        Next
        sb.AppendLine()

        ' Copiar filas seleccionadas
        For Each rowGroup In rowGroups
            Dim row = DataGridView1.Rows(rowGroup.Key)
            For Each col In colIndexes
                Dim cell = row.Cells(col)
                sb.Append(cell.Value?.ToString() & Chr(9))
            Next
            sb.AppendLine()
        Next

        Clipboard.SetText(sb.ToString())
    End Sub
    Private Sub MOBomList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.C Then
            CopiarCeldasConEncabezado()
            ' Suppressing the key press stops the grid from also running its built-in copy, which
            ' would overwrite this clipboard text.
            e.SuppressKeyPress = True
        End If
    End Sub

End Class
