' Lists products with per-warehouse stock sums in a hand-built grid, lets the user tick rows, and
' then applies a bulk action to those rows or exports them. _LoadDataGridViewProductList builds
' the SQL from the search box and filter controls, recreates the grid columns in a fixed order and
' adds one row per result. Button3 and the Enter key in the search box run it, and Button2 runs it
' again after a bulk action that completes. Button2, the select links and the export read cells
' from the columns the loader creates, so the grid must be loaded before they do anything.
Imports System.IO
Imports MySql.Data.MySqlClient

Public Class shippingListDataGridItems
    Dim _orderItemId As Integer
    Dim _quantity As Integer

End Class

Public Class WarehouseInventoryList

    Private Sub WarehouseInventoryList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Button2.Enabled = True
        ActionMerchantCB.Enabled = True


        ' The integer 1 is converted implicitly, so the label's text becomes "1".
        LoadFlagLbl.Text = 1

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _LoadDataGridViewProductList()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call. Rows are added by hand rather than bound, so
    ''' the layout is decided here and not by the query's column order.
    ''' </summary>
    Sub _LoadDataGridViewProductList()
        Dim cmd As New MySqlCommand
        ' Clearing the data source and columns lets the setup below start from an empty grid, so
        ' the fixed indexes 0 to 19 stay valid on every reload.
        DataGridView1.DataSource = Nothing
        DataGridView1.Columns.Clear()

        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        ' The derived table adds up product_location quantities per product, using one conditional
        ' SUM per warehouse or location id. The LEFT JOIN keeps products that have no location
        ' rows, and their sums come back NULL. WHERE 1=1 lets each filter below be appended with a
        ' leading AND.
        cmd.CommandText = "SELECT 
                                a.product_id,
                                a.supplier_id,
                                a.product_name,
                                a.seller_sku,
                                a.cbm,
                                a.codebar,
                                a.min_stock,
                                b.supplier_name,
                                fiscal.InvFiscal_CTI,
                                fiscal.InvFiscal_ALMEX,
                                fiscal.InvFiscal_ALMEX2,
                                fiscal.Toluca_Partes,
                                fiscal.Toluca_Stock,
                                (fiscal.InvFiscal_CTI+fiscal.InvFiscal_ALMEX+fiscal.InvFiscal_ALMEX2+fiscal.Toluca_Partes+fiscal.Toluca_Stock) as 'total_inv',
                                a.`weight` AS `weight`,
                                a.`v_weight` AS `v_weight`,
                                a.`height` AS `height`,
                                a.`width` AS `width`,
                                a.`length` AS `length`,
                                concat( a.`length`, 'x', a.`width`, 'x', a.`height`, '-', a.`weight` ) AS `all_dimensions`,
                                a.is_manufacturing
                            FROM product as a
                            LEFT JOIN supplier AS b ON a.supplier_id = b.supplier_id
                            # INVENTARIO FISCAL
                            LEFT JOIN (
                                SELECT
                                x.product_id,
                                SUM(CASE WHEN y.warehouse_id = 33 THEN x.quantity ELSE 0 END) as 'InvFiscal_CTI',
                                SUM(CASE WHEN y.warehouse_id = 11 THEN x.quantity ELSE 0 END) as 'InvFiscal_ALMEX',
                                SUM(CASE WHEN y.warehouse_id = 43 THEN x.quantity ELSE 0 END) as 'InvFiscal_ALMEX2',
                                SUM(CASE WHEN y.warehouse_id = 53 AND y.location_type_id = 6 THEN x.quantity ELSE 0 END) as 'Toluca_Partes',
                                SUM(CASE WHEN y.location_id = 4589 THEN x.quantity ELSE 0 END) as 'Toluca_Produccion',
                                SUM(CASE WHEN y.location_id = 4197 THEN x.quantity ELSE 0 END) as 'Toluca_Stock'
                                FROM product_location as x
                                INNER JOIN mu_v_locationinfo as y on y.location_id = x.location_id
                                GROUP BY x.product_id
                            ) as fiscal on fiscal.product_id = a.product_id
                            WHERE 1=1"

        Dim search As String = SearchTxt.Text
        ' Only terms longer than three characters filter the list; shorter or empty text lists
        ' every product. For "ab12", @searchLike is "%ab12%", matched against name, seller SKU and
        ' barcode, while @search must equal product_id exactly.
        If Len(search) > 3 Then
            cmd.CommandText += " AND (a.product_name like @searchLike OR a.seller_sku like @searchLike OR a.product_id = @search OR a.codebar like @searchLike)"
            cmd.Parameters.AddWithValue("@searchLike", "%" & search & "%")
            cmd.Parameters.AddWithValue("@search", search)
        End If

        If Inventory1RB.Checked = True Then

            ' A product with no location rows has a NULL total, which fails > 0, so this filter
            ' drops it.
            cmd.CommandText += " AND (fiscal.InvFiscal_CTI+fiscal.InvFiscal_ALMEX+fiscal.InvFiscal_ALMEX2+fiscal.Toluca_Partes+fiscal.Toluca_Stock)>0"

        ElseIf Inventory0RB.Checked = True Then

            ' IFNULL turns that NULL total into 0, so products with no location rows count as
            ' having no stock and are included here.
            cmd.CommandText += " AND IFNULL(fiscal.InvFiscal_CTI+fiscal.InvFiscal_ALMEX+fiscal.InvFiscal_ALMEX2+fiscal.Toluca_Partes+fiscal.Toluca_Stock, 0)<=0"
        End If

        If isManufacturing.Checked = True Then
            cmd.CommandText += " AND (a.is_manufacturing = 1)"
        End If


        cmd.CommandText += " ORDER BY a.product_id"

        ' Only the first table of the returned DataSet is read.
        Dim ds As DataSet = ModelMain._GetDataSet(cmd, "ds_productlist")
        Dim max As Integer = ds.Tables(0).Rows.Count

        ' On an empty result the grid stays with no columns, because they were cleared above.
        If max <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", vbOKOnly + vbCritical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & max & " registros"

            DataGridView1.AutoGenerateColumns = False
            ' Nineteen text columns plus the checkbox inserted at 0 give indexes 0 to 19. The
            ' Rows.Add call below passes twenty values in this same order, so the two must
            ' change together.
            DataGridView1.ColumnCount = 19

            ' Button2 and the select links find this column by the name "chk", while the export
            ' reads it as cell index 0, so it must stay first.
            Dim columnCheckbox As New DataGridViewCheckBoxColumn
            columnCheckbox.HeaderText = ""
            columnCheckbox.Width = 25
            columnCheckbox.Name = "chk"
            DataGridView1.Columns.Insert(0, columnCheckbox)

            DataGridView1.Columns(1).Name = "product_id"
            DataGridView1.Columns(1).HeaderText = "SKU"
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name = "seller_sku"
            DataGridView1.Columns(2).HeaderText = "SellerSku"
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(2).ReadOnly = True

            DataGridView1.Columns(3).Name = "product_name"
            DataGridView1.Columns(3).HeaderText = "Item"
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(3).ReadOnly = True

            DataGridView1.Columns(4).Name = "supplier_name"
            DataGridView1.Columns(4).HeaderText = "Proveedor"
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(4).ReadOnly = True

            DataGridView1.Columns(5).Name = "InvFiscal_CTI"
            DataGridView1.Columns(5).HeaderText = "CTI"
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(5).ReadOnly = True

            DataGridView1.Columns(6).Name = "InvFiscal_ALMEX"
            DataGridView1.Columns(6).HeaderText = "ALMEX"
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(6).ReadOnly = True

            DataGridView1.Columns(7).Name = "InvFiscal_ALMEX2"
            DataGridView1.Columns(7).HeaderText = "ALMEX2"
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(7).ReadOnly = True

            DataGridView1.Columns(8).Name = "Toluca_Partes"
            DataGridView1.Columns(8).HeaderText = "Toluca_Partes"
            DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(8).ReadOnly = True

            DataGridView1.Columns(9).Name = "Toluca_Stock"
            DataGridView1.Columns(9).HeaderText = "Toluca_Stock"
            DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(9).ReadOnly = True


            DataGridView1.Columns(10).Name = "total_inv"
            DataGridView1.Columns(10).HeaderText = "Total Inv."
            DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(10).ReadOnly = True

            DataGridView1.Columns(11).Name = "length"
            DataGridView1.Columns(11).HeaderText = "Largo (cm)"
            DataGridView1.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(11).ReadOnly = True

            DataGridView1.Columns(12).Name = "width"
            DataGridView1.Columns(12).HeaderText = "Ancho (cm)"
            DataGridView1.Columns(12).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(12).ReadOnly = True

            DataGridView1.Columns(13).Name = "height"
            DataGridView1.Columns(13).HeaderText = "Alto (cm)"
            DataGridView1.Columns(13).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(13).ReadOnly = True

            DataGridView1.Columns(14).Name = "weight"
            DataGridView1.Columns(14).HeaderText = "Peso (kg)"
            DataGridView1.Columns(14).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(14).ReadOnly = True

            DataGridView1.Columns(15).Name = "v_weight"
            DataGridView1.Columns(15).HeaderText = "Peso Vol. (kg)"
            DataGridView1.Columns(15).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(15).ReadOnly = True

            DataGridView1.Columns(16).Name = "all_dimensions"
            DataGridView1.Columns(16).HeaderText = "Dimensiones"
            DataGridView1.Columns(16).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(16).ReadOnly = True

            DataGridView1.Columns(17).Name = "is_manufacturing"
            DataGridView1.Columns(17).HeaderText = "¿Manufactura?"
            DataGridView1.Columns(17).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(17).ReadOnly = True
            ' ActualizarOtros writes these two back to the product.
            DataGridView1.Columns(18).Name = "codebar"
            DataGridView1.Columns(18).HeaderText = "CodigoBarra"
            ' Columns 1 to 17 are read-only, but these two are left editable, which lets typed
            ' values reach the UPDATE in Button2.
            DataGridView1.Columns(19).Name = "min_stock"
            DataGridView1.Columns(19).HeaderText = "StockMin"

            For Each row As DataRow In ds.Tables(0).Rows
                ' Each NULL numeric value becomes 0, so the grid never holds DBNull in these
                ' cells.
                Dim p_id As Integer = If(IsDBNull(row("product_id")), 0, row("product_id"))
                Dim seller_sku As String = row("seller_sku").ToString()
                Dim product As String = row("product_name").ToString()
                Dim supplier_name As String = row("supplier_name").ToString()
                Dim InvFiscal_CTI As Integer = If(IsDBNull(row("InvFiscal_CTI")), 0, row("InvFiscal_CTI"))
                Dim InvFiscal_ALMEX As Integer = If(IsDBNull(row("InvFiscal_ALMEX")), 0, row("InvFiscal_ALMEX"))
                Dim InvFiscal_ALMEX2 As Integer = If(IsDBNull(row("InvFiscal_ALMEX2")), 0, row("InvFiscal_ALMEX2"))
                Dim Toluca_Partes As Integer = If(IsDBNull(row("Toluca_Partes")), 0, row("Toluca_Partes"))
                Dim Toluca_Stock As Integer = If(IsDBNull(row("Toluca_Stock")), 0, row("Toluca_Stock"))

                ' The total is recalculated from the parts already mapped to 0 instead of being
                ' read from total_inv. A product with no location rows therefore shows 0 rather
                ' than a blank cell.
                Dim totInv As Integer = InvFiscal_CTI + InvFiscal_ALMEX + InvFiscal_ALMEX2 + Toluca_Partes + Toluca_Stock


                Dim dimension_length As Decimal = If(IsDBNull(row("length")), 0, row("length"))
                Dim dimension_width As Decimal = If(IsDBNull(row("width")), 0, row("width"))
                Dim dimension_height As Decimal = If(IsDBNull(row("height")), 0, row("height"))
                Dim dimension_weight As Decimal = If(IsDBNull(row("weight")), 0, row("weight"))
                Dim dimension_v_weight As Decimal = If(IsDBNull(row("v_weight")), 0, row("v_weight"))
                ' Built here instead of using the query's all_dimensions column, so the format
                ' differs. Length 30, width 20, height 10 and weight 2.5 give "30x20x10 - 2.5 kg".
                Dim all_dimensions As String = $"{dimension_length}x{dimension_width}x{dimension_height} - {dimension_weight} kg"

                ' Obtener 'is_manufacturing'
                ' Obtener el valor de is_manufacturing y convertir a True/False
                Dim is_manufacturing As Boolean = If(IsDBNull(row("is_manufacturing")), False, (CInt(row("is_manufacturing")) = 1))

                Dim rowIndex As Integer
                ' Values are passed in column order, starting with the unchecked box. The returned
                ' index is used below to style the new row.
                rowIndex = DataGridView1.Rows.Add(
                    False,
                    p_id,
                    seller_sku,
                    product,
                    supplier_name,
                    InvFiscal_CTI,
                    InvFiscal_ALMEX,
                    InvFiscal_ALMEX2,
                    Toluca_Partes,
                    Toluca_Stock,
                    totInv,
                    dimension_length,
                    dimension_width,
                    dimension_height,
                    dimension_weight,
                    dimension_v_weight,
                    all_dimensions,
                    If(is_manufacturing, "Sí", "No"),
                    row("codebar").ToString(),
                    If(IsDBNull(row("min_stock")), 0, row("min_stock"))
                )

                ' Manufactured products are marked by colouring only their seller SKU cell.
                If is_manufacturing Then
                    Dim cellSkuProduct As DataGridViewCell = DataGridView1.Rows(rowIndex).Cells("seller_sku")
                    cellSkuProduct.Style.BackColor = Color.LightBlue
                    cellSkuProduct.Style.ForeColor = Color.Black
                End If

            Next
            MDIParent1.MDIMessage_lbl.Text = "..."
        End If


    End Sub

    Private Sub SearchTxt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SearchTxt.KeyPress
        ' Character 13 is Enter, so pressing Enter runs the same search as Button3.
        If (e.KeyChar = Convert.ToChar(13)) Then
            _LoadDataGridViewProductList()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim MsgBoxResult As Integer = MessageBox.Show("¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?", "Aviso", MessageBoxButtons.YesNo)
        ' DialogResult.No and vbNo both equal 7, so this comparison matches a No answer.
        If MsgBoxResult = vbNo Then
            Exit Sub
        End If


        ' If nothing is selected, SelectedItem is Nothing, which compares as an empty string, so
        ' every branch misses and the final Else exits.
        Dim ActionMerchant As String = ActionMerchantCB.SelectedItem

        If ActionMerchant = "LimpiarCampoLibre" Then
            ' This action ignores the checked rows and goes straight to the success message and
            ' reload.
            ModelStock._CleanFreeColumn()
        ElseIf ActionMerchant = "ActualizarStock" Then

            ' Permission is read from the first row of the user info table; only the value 1 lets
            ' the action continue.
            If ModelUser.ds_userinfo.Tables(0).Rows(0)("warehouse_changestock") = 1 Then
                Dim cmd As New MySqlCommand
                Dim row_count As Integer = DataGridView1.Rows().Count - 1
                For row = 0 To row_count
                    ' At the first checked row this branch shows a notice and exits. With no rows
                    ' checked it exits after the loop, so this action never reaches the success
                    ' message or the reload.
                    If DataGridView1.Rows(row).Cells("chk").Value Then
                        Dim product_id As String = DataGridView1.Rows(row).Cells("product_id").Value
                        Dim product_name As String = DataGridView1.Rows(row).Cells("product_name").Value

                        Dim inventory_qty As Integer
                        ' Contains is tested first so that OrElse skips the cell lookup, which
                        ' would throw for a column name the grid lacks. The loader creates no
                        ' column with this name.
                        If Not DataGridView1.Columns.Contains("inventory_qty") OrElse IsDBNull(DataGridView1.Rows(row).Cells("inventory_qty").Value) OrElse IsNothing(DataGridView1.Rows(row).Cells("inventory_qty").Value) Then
                            inventory_qty = 0
                        Else
                            inventory_qty = DataGridView1.Rows(row).Cells("inventory_qty").Value
                        End If

                        Dim inv_new As Integer
                        If Not DataGridView1.Columns.Contains("inv_new") OrElse IsDBNull(DataGridView1.Rows(row).Cells("inv_new").Value) OrElse IsNothing(DataGridView1.Rows(row).Cells("inv_new").Value) Then
                            inv_new = 0
                        Else
                            inv_new = DataGridView1.Rows(row).Cells("inv_new").Value
                        End If

                        MsgBox("Esta accion no se puede relizar")
                        Exit Sub


                    End If
                Next
                Exit Sub
            Else
                MsgBox("No tiene privilegios para modificar el inventario")
                Exit Sub

            End If
        ElseIf ActionMerchant = "ActualizarOtros" Then

            Dim cmd As New MySqlCommand
            Dim row_count As Integer = DataGridView1.Rows().Count - 1
            For row = 0 To row_count
                If DataGridView1.Rows(row).Cells("chk").Value Then
                    Dim product_id As String = DataGridView1.Rows(row).Cells("product_id").Value
                    Dim product_name As String = DataGridView1.Rows(row).Cells("product_name").Value
                    Dim codebar As String = DataGridView1.Rows(row).Cells("codebar").Value
                    ' The edited cell value is converted to Integer on assignment, so the cell
                    ' must hold a number.
                    Dim min_stock As Integer = DataGridView1.Rows(row).Cells("min_stock").Value
                    ' One command is reused for every row. Clearing its parameters first stops
                    ' AddWithValue from adding a second set of names on the next row.
                    cmd.Parameters.Clear()
                    ' The name comes from a read-only column, so the UPDATE writes back the name
                    ' that was loaded. Only codebar and min_stock can carry user edits.
                    cmd.CommandText = "UPDATE product SET product_name = @product_name, codebar = @codebar, min_stock = @min_stock WHERE product_id = @product_id"
                    cmd.Parameters.AddWithValue("@product_name", product_name)
                    cmd.Parameters.AddWithValue("@codebar", codebar)
                    cmd.Parameters.AddWithValue("@min_stock", min_stock)
                    cmd.Parameters.AddWithValue("@product_id", product_id)

                    ' Each checked row is saved with its own statement. If no rows are checked,
                    ' nothing is written, but the success message below still appears.
                    ModelMain._InsertUpdateData(cmd)

                End If

            Next

        Else
            Exit Sub
        End If

        ' Only LimpiarCampoLibre and ActualizarOtros reach this point. The reload rebuilds the
        ' grid, so all checkboxes come back unticked.
        MsgBox("Los cambios fueron registrados", vbOKOnly + vbInformation, "Inventario")
        _LoadDataGridViewProductList()
    End Sub


    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        Dim row_count As Integer = DataGridView1.Rows().Count - 1
        ' Sets the checkbox cell of every grid row, including rows the user cannot see on screen.
        For row = 0 To row_count
            DataGridView1.Rows(row).Cells("chk").Value = True
        Next
    End Sub


    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        Dim row_count As Integer = DataGridView1.Rows().Count - 1
        For row = 0 To row_count
            DataGridView1.Rows(row).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Writes the checked rows to a text file with ";" between fields, under a folder at the root
    ''' of the current drive.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim dateTimeNow As DateTime = DateTime.Now()
        Dim mondir As String = "\MerchantExportRALVENOR\inv"
        If Not System.IO.Directory.Exists(mondir) Then
            System.IO.Directory.CreateDirectory(mondir)
        End If
        ' The name joins month, day, hour and minute, two digits each. File.CreateText overwrites
        ' an existing file of that name, so only exports within the same minute share it.
        Dim sw As StreamWriter = File.CreateText(mondir & "\inv_" & dateTimeNow.ToString("MMddHHmm") & ".txt")
        Dim delimiter As String = ";"

        Dim _tmpBuffer As String

        Dim max_column As Integer = Me.DataGridView1.Columns.Count - 1
        Dim _tmpRow As String = ""

        ' The header row holds every column name, "chk" included, so each record has the same
        ' number of fields as its header.
        If True Then
            For i = 0 To max_column Step 1
                _tmpRow += Replace(Me.DataGridView1.Columns(i).Name, delimiter, "") & IIf(i < max_column, delimiter, "")
            Next
            sw.WriteLine(_tmpRow)
        End If
        Dim max_row As Integer = Me.DataGridView1.Rows().Count - 1
        For row = 0 To max_row Step 1

            ' Cell 0 is the checkbox. A box the user never touched holds Nothing, which counts as
            ' False, so that row is skipped.
            If Me.DataGridView1.Rows(row).Cells(0).Value Then
                _tmpRow = ""

                For col = 0 To max_column Step 1
                    ' Empty cells are written as NA, so they keep their position in the record.
                    If IsDBNull(Me.DataGridView1.Rows(row).Cells(col).Value) Or IsNothing(Me.DataGridView1.Rows(row).Cells(col).Value) Then
                        _tmpRow += Replace("NA", delimiter, "") & IIf(col < max_column, delimiter, "")
                    Else
                        _tmpBuffer = Me.DataGridView1.Rows(row).Cells(col).Value.ToString()
                        ' Removing CR, LF and the delimiter keeps each record on one line with a
                        ' fixed number of fields. A value of "A;B" is written as "AB".
                        _tmpBuffer = _tmpBuffer.Replace(vbCr, "")
                        _tmpBuffer = _tmpBuffer.Replace(vbLf, "")
                        _tmpRow += Replace(_tmpBuffer, delimiter, "") & IIf(col < max_column, delimiter, "")
                    End If


                Next
                sw.WriteLine(_tmpRow)
            End If
        Next

        sw.Close()
        MsgBox("Se exporto correctamente")

        ' On Unix the folder is opened with xdg-open after its backslashes become slashes; on
        ' other platforms the directory path is passed to the shell to open.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & mondir.Replace("\", "/") & """") Else Process.Start(mondir)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ProductStockUpdateCSV2.Show()
    End Sub

    ''' <summary>
    ''' Double-clicking column 1, the SKU, opens the product form as an MDI child. Column 6, ALMEX,
    ''' opens the per-location stock form as a separate window. Both read the product id from the
    ''' current row.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If (e.ColumnIndex = 1) Then 'ABRE REGISTRO EN PESTAÑA

            Dim p_id As String = DataGridView1.CurrentRow.Cells("product_id").Value

            Dim frmProductForm As ProductFormfrm

            frmProductForm = New ProductFormfrm
            frmProductForm.TXTProductID.Text = p_id
            frmProductForm.MdiParent = Me.MdiParent
            frmProductForm.Show()

        ElseIf (e.ColumnIndex = 6) Then
            Dim p_id As String = DataGridView1.CurrentRow.Cells("product_id").Value

            Dim frmStockLocationByProduct As New WarehouseInventoryListStockLocation

            frmStockLocationByProduct.product_id = CInt(p_id)
            frmStockLocationByProduct.Show()
        End If

    End Sub
End Class
