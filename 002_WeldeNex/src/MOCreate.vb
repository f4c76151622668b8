' Creates a manufacturing order for one product. Picking a product from a filtered list fills the
' grid from its bill of materials, with stock summed at one location, and the quantity to produce
' sets each row's required total and availability alert. A single component row can be swapped for
' another CKD product through an inline search box and list. Saving inserts a header, reads its
' generated id, inserts one detail per grid row, calls a stored procedure with that id, then draws
' and opens a PDF. The two dictionaries filled at Load back both search lists, and LoadFlagLbl
' lets the grid load only after Load has run.
Imports MySql.Data.MySqlClient
Imports System.IO
Public Class MOCreate

    ''' <summary>
    ''' Maps each display text "(id) sku - name" to its product id, for products whose seller_sku
    ''' starts with "ckd". ConfirmarSeleccion looks ids up by the exact list text, so list items
    ''' must come from these keys.
    ''' </summary>
    Dim ckdMap As New Dictionary(Of String, Integer)
    ''' <summary>
    ''' Same key format as ckdMap, but for products with is_manufacturing = 1. It backs the product
    ''' picker TxtSkuFixed_1/LstSkuFixed_1.
    ''' </summary>
    Dim ckdMap_1 As New Dictionary(Of String, Integer)
    Dim autocompleteList As New AutoCompleteStringCollection()
    Private Sub MOCreate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MdiParent = MDIParent1
        ' The start date is now and the end is five days later. Both values go unchanged into the
        ' header insert and the PDF unless the user edits them.
        DateTimePicker1.Value = DateTime.Now.AddDays(0)
        DateTimePicker2.Value = DateTime.Now.AddDays(5)

        Dim mysqlcmd As New MySqlCommand()
        ' The UNION puts a placeholder row with id 0 first, so index 0 shows the prompt.
        ' Button1_Click refuses any id <= 0. The inner join keeps only active work centers that
        ' have a matching user row.
        mysqlcmd.CommandText = "SELECT 0 as work_center_id, '--Selecciona--' as code UNION
                            SELECT
                              wc.work_center_id,
                              wc.`code`
                            FROM work_centers as wc
                            INNER JOIN `user` as u on u.user_id  = wc.user_id
                            WHERE wc.is_active = 1;"
        Dim ds_WorkCenter = ModelMain._GetDataSet(mysqlcmd, "ds_work_centers")

        With Me.WorkCenterIDCB
            .DataSource = ds_WorkCenter.Tables(0)
            .DisplayMember = "code"
            .ValueMember = "work_center_id"
            .SelectedIndex = 0
        End With

        ' Both maps must be filled before LoadFlagLbl is set, because the selection handlers look
        ' ids up in them.
        LoadCkdMap()
        LoadCkdMap_1()
        autocompleteList.AddRange(ckdMap.Keys.ToArray())

        ' This is set last. ConfirmarSeleccion_1 loads the grid only when this label reads 1.
        LoadFlagLbl.Text = 1
    End Sub
    ''' <summary>
    ''' Rebuilds the grid for the product id held in LbLProductId, using the quantity in
    ''' QuantityManTxt. Both texts must be numeric for CInt to succeed.
    ''' </summary>
    Private Sub _LoadGrid()
        Dim sqlCmd As New MySqlCommand()
        Dim productId = CInt(Me.LbLProductId.Text)
        Dim cantidadProducir As Integer = CInt(QuantityManTxt.Text)

        ' Each BOM row of the product is joined to its component and parent products. Stock is
        ' summed per component at location 4196, skipping zero quantities. A component with no
        ' stock rows gets NULL from the LEFT JOIN.
        sqlCmd.CommandText = $"SELECT
                            bom.product_id,
                            p1.seller_sku,
                            bom.ckd_id,
                            p.seller_sku as seller_sku_ckd,
                            p.product_name,
                            bom.quantity,
                            oh.sum_quantity as stock_disponible
                        FROM bom AS bom
                        INNER JOIN product as p ON p.product_id = bom.ckd_id
                        INNER JOIN product as p1 ON p1.product_id = bom.product_id
                        LEFT JOIN (
                            SELECT 
                                pl.product_id,
                                SUM(pl.quantity) as sum_quantity
                            FROM product_location as pl
                            WHERE pl.quantity <> 0
                            AND pl.location_id = 4196
                            GROUP BY pl.product_id
                        ) AS oh ON oh.product_id = bom.ckd_id
                        WHERE bom.product_id = {productId};"

        Dim ds_DataResult = ModelMain._GetDataSet(sqlCmd, "ds_dataresult")
        Dim countResults = ds_DataResult.Tables(0).Rows.Count

        ' With no bill-of-materials rows the grid rows are cleared, and the count and a message
        ' change.
        If countResults <= 0 Then
            DataGridView1.Rows.Clear()
            Me.GroupBox2.Text = "Resultado: 0"
            MsgBox("Sin resultados en la búsqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            Me.GroupBox2.Text = "Resultado: " & countResults & " registros"
            ' Columns are rebuilt on every load, so a second product selection starts from a fresh
            ' layout.
            DataGridView1.Columns.Clear()
            DataGridView1.Rows.Clear()
            DataGridView1.AutoGenerateColumns = False
            ' This creates seven text columns at indexes 0 to 6. Inserting the checkbox at 0 then
            ' shifts them to 1 to 7, which is why the naming below runs from 1 to 7.
            DataGridView1.ColumnCount = 7

            Dim chk As New DataGridViewCheckBoxColumn With {
                .HeaderText = "",
                .Width = 25,
                .Name = "chk"
                }
            DataGridView1.Columns.Insert(0, chk)
            DataGridView1.Columns(1).Name = "ckd_id"
            DataGridView1.Columns(1).HeaderText = "CKD"
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(2).Name = "seller_sku_ckd"
            DataGridView1.Columns(2).HeaderText = "SellerSku CKD"
            DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(3).Name = "product_name"
            DataGridView1.Columns(3).HeaderText = "Item"
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).Width = 150
            DataGridView1.Columns(4).Name = "quantity"
            DataGridView1.Columns(4).HeaderText = "Cantidad Req"
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            ' Apart from the checkbox, this is the only editable column. _RecalcularGrid and the
            ' save read it back, so an edited quantity is what gets saved.
            DataGridView1.Columns(4).ReadOnly = False
            DataGridView1.Columns(5).Name = "stock_disponible"
            DataGridView1.Columns(5).HeaderText = "Stock Disponible"
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(5).ReadOnly = True
            DataGridView1.Columns(6).Name = "total_requerido"
            DataGridView1.Columns(6).HeaderText = "Total Requerido"
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(6).ReadOnly = True
            DataGridView1.Columns(7).Name = "alerta"
            DataGridView1.Columns(7).HeaderText = "Alerta"
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(7).ReadOnly = True

            DataGridView1.ShowCellToolTips = True
            ' The tooltip points to the inline SKU editor opened in DataGridView1_CellDoubleClick.
            With DataGridView1.Columns("seller_sku_ckd").HeaderCell
                .ToolTipText = "Doble clic para buscar y autocompletar SKU CKD"
            End With

            For index As Integer = 0 To countResults - 1
                Dim row As DataRow = ds_DataResult.Tables(0).Rows(index)
                Dim ckdID As String = row("ckd_id").ToString()
                Dim sellerSkuCkd As String = row("seller_sku_ckd").ToString()
                Dim productName As String = row("product_name").ToString()
                Dim quantity As Double = CDbl(row("quantity"))
                ' A NULL sum from the LEFT JOIN counts as 0 stock, so that component is always
                ' flagged when its total is above zero.
                Dim stockDisponible As Integer = If(IsDBNull(row("stock_disponible")), 0, CInt(row("stock_disponible")))
                ' For example, 2.5 per unit with 4 to produce gives 10. A stock of 8 is then below
                ' 10, so the alert is "NO Disponible".
                Dim totalRequerido As Double = quantity * cantidadProducir
                Dim alerta As String = If(stockDisponible >= totalRequerido, "Disponible", "NO Disponible")

                ' Values are positional and must follow the column order, with the unchecked
                ' checkbox first.
                Dim rowIndex As Integer = DataGridView1.Rows.Add(False, ckdID, sellerSkuCkd, productName, quantity, stockDisponible, totalRequerido, alerta)

                Dim alertaCell = DataGridView1.Rows(rowIndex).Cells("alerta")
                If alerta = "NO Disponible" Then
                    alertaCell.Style.BackColor = Color.Red
                    alertaCell.Style.ForeColor = Color.White
                Else
                    alertaCell.Style.BackColor = Color.LightGreen
                    alertaCell.Style.ForeColor = Color.Black
                End If
            Next
        End If
    End Sub

    Private Sub QuantityManTxt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityManTxt.KeyPress
        ' Enter recalculates from the cells already in the grid. Setting Handled stops the key
        ' from reaching the textbox.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            _RecalcularGrid()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes totals and alerts from the grid cells without querying again, so edited
    ''' quantities and swapped stocks are kept. IsNumeric accepts "2.5", and CInt then rounds it to
    ''' 2 (banker's rounding), so 2 is the quantity used.
    ''' </summary>
    Private Sub _RecalcularGrid()
        ' OrElse short-circuits, so CInt runs only on text that IsNumeric accepted.
        If Not IsNumeric(QuantityManTxt.Text) OrElse CInt(QuantityManTxt.Text) <= 0 Then
            MsgBox("Por favor, ingresa una cantidad válida.", MsgBoxStyle.Exclamation, "Cantidad inválida")
            Exit Sub
        End If

        Dim cantidadProducir As Integer = CInt(QuantityManTxt.Text)

        For Each row As DataGridViewRow In DataGridView1.Rows
            ' Skips the grid's empty new-row placeholder, which holds no data.
            If row.IsNewRow Then Continue For

            Dim cantidadReq As Double = CDbl(row.Cells("quantity").Value)
            Dim stockDisp As Integer = CInt(row.Cells("stock_disponible").Value)
            Dim nuevoTotal As Double = cantidadReq * cantidadProducir
            Dim nuevaAlerta As String = If(stockDisp >= nuevoTotal, "Disponible", "NO Disponible")

            ' Actualizar celdas
            row.Cells("total_requerido").Value = nuevoTotal
            row.Cells("alerta").Value = nuevaAlerta

            ' Cambiar color
            If nuevaAlerta = "NO Disponible" Then
                row.Cells("alerta").Style.BackColor = Color.Red
                row.Cells("alerta").Style.ForeColor = Color.White
            Else
                row.Cells("alerta").Style.BackColor = Color.LightGreen
                row.Cells("alerta").Style.ForeColor = Color.Black
            End If
        Next
    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Acts only on data rows (the header row has index -1) and only in the SKU column.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = DataGridView1.Columns("seller_sku_ckd").Index Then
            TxtSkuFixed.Text = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString()
            ' The row index rides in Tag so ConfirmarSeleccion knows which row to rewrite.
            TxtSkuFixed.Tag = e.RowIndex
            TxtSkuFixed.Visible = True
            ' Setting Text above raised TextChanged, which filled and showed the list. It is
            ' hidden here until the user types.
            LstSkuFixed.Visible = False
            TxtSkuFixed.Focus()
            TxtSkuFixed.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds ckdMap from the database. Assigning by key keeps one entry per text, and because
    ''' the id is part of the text, two products never collide.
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
        WHERE p.seller_sku LIKE 'ckd%';"
        Dim ds As DataSet = ModelMain._GetDataSet(cmd, "ds_ckdlist")

        For Each row As DataRow In ds.Tables(0).Rows
            Dim productId As Integer = CInt(row("product_id"))
            Dim sellerSku As String = row("seller_sku").ToString()
            Dim productName As String = row("product_name").ToString()
            Dim displayText = $"({productId}) {sellerSku} - {productName}"
            ckdMap(displayText) = productId
        Next
    End Sub
    ''' <summary>
    ''' Same construction as LoadCkdMap, over manufacturing products.
    ''' </summary>
    Private Sub LoadCkdMap_1()
        ckdMap_1.Clear()
        Dim cmd As New MySqlCommand()
        cmd.CommandText = "
        SELECT 
          p.product_id,
          p.seller_sku,
          p.product_name
        FROM product AS p
        WHERE p.is_manufacturing = 1;"
        Dim ds As DataSet = ModelMain._GetDataSet(cmd, "ds_ckdlist")

        For Each row As DataRow In ds.Tables(0).Rows
            Dim productId As Integer = CInt(row("product_id"))
            Dim sellerSku As String = row("seller_sku").ToString()
            Dim productName As String = row("product_name").ToString()
            Dim displayText = $"({productId}) {sellerSku} - {productName}"
            ckdMap_1(displayText) = productId
        Next
    End Sub
    ''' <summary>
    ''' Swaps the component of the row stored in TxtSkuFixed.Tag for the selected list item, then
    ''' refreshes that row's stock, total and alert. With nothing selected, for example Enter
    ''' pressed in the textbox, it returns and changes nothing.
    ''' </summary>
    Private Sub ConfirmarSeleccion()
        If LstSkuFixed.SelectedItem Is Nothing Then Return

        Dim selectedText As String = LstSkuFixed.SelectedItem.ToString()
        Dim ckdId As Integer = ckdMap(selectedText)

        ' Obtener fila y actualizar celdas
        Dim rowIndex As Integer = CInt(TxtSkuFixed.Tag)
        Dim row As DataGridViewRow = DataGridView1.Rows(rowIndex)

        ' Extraer solo el SKU desde el texto compuesto
        Dim skuKey As String = selectedText.Substring(selectedText.IndexOf(")") + 2)
        Dim soloSku As String = skuKey.Substring(0, skuKey.IndexOf(" - "))
        ' Aplicar al grid
        row.Cells("seller_sku_ckd").Value = soloSku

        row.Cells("ckd_id").Value = ckdId

        ' Recalcular Stock disponible, total requerido y alerta
        row.Cells("stock_disponible").Value = GetStockDisponible(ckdId)
        Dim cantidadReq As Double = CDbl(row.Cells("quantity").Value)
        ' Uses the quantity text as it stands now, not the value last used by _RecalcularGrid.
        Dim nuevoTotal As Double = cantidadReq * CInt(QuantityManTxt.Text)
        row.Cells("total_requerido").Value = nuevoTotal

        Dim alerta As String = If(CInt(row.Cells("stock_disponible").Value) >= nuevoTotal, "Disponible", "NO Disponible")
        row.Cells("alerta").Value = alerta

        With row.Cells("alerta")
            If alerta = "NO Disponible" Then
                .Style.BackColor = Color.Red
                .Style.ForeColor = Color.White
            Else
                .Style.BackColor = Color.LightGreen
                .Style.ForeColor = Color.Black
            End If
        End With

        ' Ocultar controles
        TxtSkuFixed.Visible = False
        LstSkuFixed.Visible = False
    End Sub

    ''' <summary>
    ''' Returns the summed stock of one product, or 0 when there are no rows or the sum is NULL.
    ''' </summary>
    Private Function GetStockDisponible(productId As Integer) As Integer
        Dim cmd As New MySqlCommand()
        ' This sums product_location at location 4196 only, as _LoadGrid does, so a swapped row's
        ' stock is measured over the same scope as the rows loaded with the product.
        cmd.CommandText = "SELECT SUM(quantity) FROM product_location WHERE product_id = " & productId & " AND location_id = 4196"
        Dim ds = ModelMain._GetDataSet(cmd, "stock_result")

        ' SUM over no matching rows still returns one row holding NULL. The IsDBNull test turns
        ' that case into 0.
        If ds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(ds.Tables(0).Rows(0)(0)) Then
            Return CInt(ds.Tables(0).Rows(0)(0))
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Matching is a case-insensitive substring test over every ckdMap key. An empty filter matches
    ''' all keys.
    ''' </summary>
    Private Sub TxtSkuFixed_TextChanged(sender As Object, e As EventArgs) Handles TxtSkuFixed.TextChanged
        Dim filterText = TxtSkuFixed.Text.Trim().ToLower()

        Dim matches = ckdMap.Keys.Where(Function(k) k.ToLower().Contains(filterText)).ToList()

        LstSkuFixed.Items.Clear()

        If matches.Count > 0 Then
            LstSkuFixed.Items.AddRange(matches.ToArray())
            LstSkuFixed.Height = 200
            LstSkuFixed.Width = 350
            ' Re-parenting to the form lets the list float above the grid instead of being clipped
            ' by a container.
            LstSkuFixed.Parent = Me
            LstSkuFixed.BringToFront()
            LstSkuFixed.Visible = True
        Else
            LstSkuFixed.Visible = False
        End If
    End Sub
    Private Sub TxtSkuFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSkuFixed.KeyDown
        ' Down moves focus into the list and selects its first item, so pressing Enter there
        ' confirms it.
        If e.KeyCode = Keys.Down AndAlso LstSkuFixed.Visible AndAlso LstSkuFixed.Items.Count > 0 Then
            LstSkuFixed.Focus()
            LstSkuFixed.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Enter Then
            ConfirmarSeleccion()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape closes the editor and leaves the row unchanged.
            TxtSkuFixed.Visible = False
            LstSkuFixed.Visible = False
        End If
    End Sub
    Private Sub LstSkuFixed_KeyDown(sender As Object, e As KeyEventArgs) Handles LstSkuFixed.KeyDown
        If e.KeyCode = Keys.Enter Then ConfirmarSeleccion()
    End Sub

    Private Sub LstSkuFixed_DoubleClick(sender As Object, e As EventArgs) Handles LstSkuFixed.DoubleClick
        ConfirmarSeleccion()
    End Sub
    ''' <summary>
    ''' Saves the order in a fixed sequence: header insert, generated id, one detail per grid row,
    ''' stored procedure, then PDF. An early failure exits before the later steps. Any exception is
    ''' shown as a general error, and the form stays open.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim productId As Integer = CInt(LbLProductId.Text)
            ' The placeholder row of the work-center combo has value 0, so this catches "nothing
            ' chosen".
            Dim workCenterId As Integer = CInt(WorkCenterIDCB.SelectedValue)
            If workCenterId <= 0 Then
                MessageBox.Show("Selecciona un centro de trabajo.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim quantity As Integer = CInt(QuantityManTxt.Text)
            ' This format matches a MySQL DATETIME literal.
            Dim plannedStart As String = DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")
            Dim plannedEnd As String = DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")
            Dim statusId As Integer = 1

            ' Crear encabezado de la orden
            Dim cmd As New MySqlCommand()
            ' The creating user's id is taken from MDIParent1's label text.
            cmd.CommandText = $"
            INSERT INTO manufacture_order_header (
                product_id,
                work_center_id,
                quantity,
                manufacture_order_status_id,
                planned_start,
                planned_end,
                actual_start,
                actual_end,
                notes,
                date_created,
                user_id
            ) VALUES (
                {productId}, {workCenterId}, {quantity}, {statusId}, '{plannedStart}', '{plannedEnd}', NULL, NULL, NULL, NOW(), {MDIParent1.UserID_lbl.Text});"

            ' _InsertUpdateData returns a success flag. On failure nothing else is written.
            Dim resultOK = ModelMain._InsertUpdateData(cmd)
            If Not resultOK Then
                MessageBox.Show("Error al guardar encabezado de orden.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Obtener ID gen
            Dim getIdCmd As New MySqlCommand("SELECT LAST_INSERT_ID();")
            Dim dsIdResult = ModelMain._GetDataSet(getIdCmd, "ds_id")
            If dsIdResult.Tables(0).Rows.Count = 0 Then
                MessageBox.Show("No se pudo recuperar el ID de la orden creada.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' This id links every detail row and the stored procedure call to the new header.
            Dim manufacturingOrderID As Integer = CInt(dsIdResult.Tables(0).Rows(0)(0))

            ' Insertar detalles por cada fila del grid
            Dim lineasInsertadas As Integer = 0

            ' One command object is reused, and its CommandText is replaced for each row.
            Dim detailCmd As New MySqlCommand()
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.IsNewRow Then Continue For

                ' Obtener datos de cada fila del grid
                Dim ckdId As Integer = CInt(row.Cells("ckd_id").Value)
                Dim cantidadReq As Double = CDbl(row.Cells("quantity").Value)

                ' InvariantCulture keeps a dot as the decimal mark, so 2.5 is written as 2.5 and
                ' not "2,5" under a comma locale.
                detailCmd.CommandText = $"
                INSERT INTO manufacture_order_detail (
                    manufacture_order_id,
                    ckd_id,
                    ckd_unit_quantity,
                    notes,
                    date_created
                ) VALUES (
                    {manufacturingOrderID}, {ckdId}, {cantidadReq.ToString(Globalization.CultureInfo.InvariantCulture)}, NULL, NOW());"

                Dim ok = ModelMain._InsertUpdateData(detailCmd)
                ' A failed detail insert does not stop the loop. It only lowers the count shown in
                ' the final message.
                If ok Then lineasInsertadas += 1
            Next

            ' Llamar procedimiento para asignar CKD
            Dim spCmd As New MySqlCommand()
            ' Runs only after all details have been tried. If it fails, the header and details
            ' stay saved, no PDF is made, and the form stays open.
            spCmd.CommandText = $"CALL SP_MO_TransferProduction({manufacturingOrderID});"
            Dim spOk = ModelMain._InsertUpdateData(spCmd)
            If Not spOk Then
                MessageBox.Show($"Orden #{manufacturingOrderID} creada, pero no se pudo transferir los componentes CKD.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Imprimir doc si se desea
            _PrintMODoc(manufacturingOrderID)

            ' Mensaje final
            MessageBox.Show($"Orden #{manufacturingOrderID} creada correctamente con {lineasInsertadas} componentes CKD.", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Cerrar formulario si se desea
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error general: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Counts the remaining rows without the new-row placeholder, so the result label follows
        ' deletions.
        Dim contador = Aggregate r As DataGridViewRow In DataGridView1.Rows Into Count(Not r.IsNewRow)
        GroupBox2.Text = "Resultado: " & contador & " " & "registros"
    End Sub

    ''' <summary>
    ''' Draws a one-page Letter PDF of the order and opens it. moid has no declared type, so it is
    ''' an Object and is only concatenated into text. All header values come from the form controls,
    ''' not from the database.
    ''' </summary>
    Private Sub _PrintMODoc(moid)
        ' Datos del encabezado
        Dim producto As String = TxtSkuFixed_1.Text 'Item
        Dim cantidad As Integer = CInt(QuantityManTxt.Text)
        Dim fechaInicioPlan As String = DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        Dim fechaFinPlan As String = DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        Dim centroTrabajo As String = WorkCenterIDCB.Text

        ' Ruta del archivo PDF
        Dim carpetaDestino As String = "\MerchantExportRALVENOR\ordenes_manufactura"
        If Not Directory.Exists(carpetaDestino) Then
            Directory.CreateDirectory(carpetaDestino)
        End If

        Dim nombreArchivo As String = "manufacture_order_" & moid & ".pdf"
        Dim rutaCompleta As String = Path.Combine(carpetaDestino, nombreArchivo)

        ' Generar PDF
        ModelWarehouse._generateBarCode(moid)
        ' If no image exists at this path, the File.Exists test below skips the barcode and the
        ' rest of the PDF is still drawn.
        Dim bcImagePath As String = "\MerchantExportRALVENOR\barcodes\bc_" & moid & ".jpg"

        Dim pdfDoc As New PdfSharp.Pdf.PdfDocument()
        Dim page = pdfDoc.AddPage()

        ' Letter is 612 by 792 points, and every coordinate below is in points.
        page.Size = PdfSharp.PageSize.Letter

        ' The resolver is registered before any XFont is created.
        PdfSharpFontResolver.Register()
        Dim gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
        Dim font As New PdfSharp.Drawing.XFont("Arial", 12, PdfSharp.Drawing.XFontStyle.Regular)
        Dim fontBold As New PdfSharp.Drawing.XFont("Arial", 14, PdfSharp.Drawing.XFontStyle.Bold)
        Dim fontSmall As New PdfSharp.Drawing.XFont("Arial", 9)
        Dim pen As New PdfSharp.Drawing.XPen(PdfSharp.Drawing.XColor.FromArgb(Color.Black.ToArgb()), 1)

        ' Coordenadas iniciales
        Dim xInicio As Integer = 40
        Dim xFin As Integer = 230
        Dim xImagen As Integer = 430
        Dim y As Integer = 40

        ' Encabezado
        gfx.DrawString("Orden de Manufactura", fontBold, PdfSharp.Drawing.XBrushes.Black, New Point(200, 20))
        gfx.DrawString("MO ID: " & moid, font, PdfSharp.Drawing.XBrushes.Black, New Point(xInicio, y))
        gfx.DrawString("Inicio Planeado: " & fechaInicioPlan, font, PdfSharp.Drawing.XBrushes.Black, New Point(xFin, y))
        y += 20
        gfx.DrawString("Producto: " & producto, font, PdfSharp.Drawing.XBrushes.Black, New Point(xInicio, y))
        gfx.DrawString("Fin Planeado: " & fechaFinPlan, font, PdfSharp.Drawing.XBrushes.Black, New Point(xFin, y))
        y += 20
        gfx.DrawString("Cantidad a Producir: " & cantidad, font, PdfSharp.Drawing.XBrushes.Black, New Point(xInicio, y))
        gfx.DrawString("Centro de Trabajo: " & centroTrabajo, font, PdfSharp.Drawing.XBrushes.Black, New Point(xFin, y))
        y += 30

        'Imagen del código de barras
        If File.Exists(bcImagePath) Then
            Dim imgBarCode = PdfSharp.Drawing.XImage.FromFile(bcImagePath)
            gfx.DrawImage(imgBarCode, xImagen + 50, 40)
        End If

        ' Tabla - encabezados
        gfx.DrawLine(pen, New Point(20, y), New Point(590, y))
        y += 20
        gfx.DrawString("CKD ID", fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(40, y))
        gfx.DrawString("Cantidad Req.", fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(140, y))
        gfx.DrawString("SKU", fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(260, y))
        gfx.DrawString("Total Req.", fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(460, y))
        y += 15
        gfx.DrawLine(pen, New Point(20, y), New Point(590, y))
        y += 10

        'Imprimiendo filas
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.IsNewRow Then Continue For

            ' After a swap, ckd_id holds an Integer rather than the loaded string. ToString
            ' handles both.
            Dim ckdId = row.Cells("ckd_id").Value.ToString()
            Dim cantidadReq = row.Cells("quantity").Value.ToString()
            Dim descripcion = row.Cells("seller_sku_ckd").Value.ToString()
            Dim totalReq = row.Cells("total_requerido").Value.ToString()

            gfx.DrawString(ckdId, fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(40, y))
            gfx.DrawString(cantidadReq, fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(160, y))
            gfx.DrawString(descripcion, fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(260, y))
            gfx.DrawString(totalReq, fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(460, y))

            y += 7
            gfx.DrawLine(pen, New Point(20, y - 5), New Point(590, y - 5))
            y += 3
        Next

        ' The file is saved before being opened below, and an existing file with the same order id
        ' is overwritten.
        pdfDoc.Save(rutaCompleta)
        pdfDoc.Close()

        ' Mostrar PDF
        If File.Exists(rutaCompleta) Then
            ' Opens the file with the desktop's default PDF program (xdg-open on Unix).
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & rutaCompleta.Replace("\", "/") & """") Else Process.Start(rutaCompleta)
        End If
    End Sub

    ''' <summary>
    ''' Works like TxtSkuFixed_KeyDown for the product picker, but Escape hides only the list and
    ''' leaves the textbox visible.
    ''' </summary>
    Private Sub TxtSkuFixed_1_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSkuFixed_1.KeyDown
        If e.KeyCode = Keys.Down AndAlso LstSkuFixed_1.Visible AndAlso LstSkuFixed_1.Items.Count > 0 Then
            LstSkuFixed_1.Focus()
            LstSkuFixed_1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Enter Then
            ConfirmarSeleccion_1()
        ElseIf e.KeyCode = Keys.Escape Then
            LstSkuFixed_1.Visible = False
        End If
    End Sub

    Private Sub TxtSkuFixed_1_TextChanged(sender As Object, e As EventArgs) Handles TxtSkuFixed_1.TextChanged
        ' Filters ckdMap_1 keys in the same way as the component search.
        Dim filterText = TxtSkuFixed_1.Text.Trim().ToLower()

        Dim matches = ckdMap_1.Keys.Where(Function(k) k.ToLower().Contains(filterText)).ToList()

        LstSkuFixed_1.Items.Clear()

        If matches.Count > 0 Then
            LstSkuFixed_1.Items.AddRange(matches.ToArray())
            LstSkuFixed_1.Height = 200
            LstSkuFixed_1.Width = 350
            LstSkuFixed_1.Parent = Me
            LstSkuFixed_1.BringToFront()
            LstSkuFixed_1.Visible = True
        Else
            LstSkuFixed_1.Visible = False
        End If
    End Sub

    Private Sub LstSkuFixed_1_DoubleClick(sender As Object, e As EventArgs) Handles LstSkuFixed_1.DoubleClick
        ConfirmarSeleccion_1()
    End Sub
    Private Sub LstSkuFixed_1_KeyDown(sender As Object, e As KeyEventArgs) Handles LstSkuFixed_1.KeyDown
        If e.KeyCode = Keys.Enter Then ConfirmarSeleccion_1()
    End Sub
    ''' <summary>
    ''' Sets the chosen product into LbLProductId and TxtSkuFixed_1, then loads its BOM. Setting the
    ''' text raises TextChanged, which shows the list filtered by the SKU, so the list is hidden
    ''' again at the end.
    ''' </summary>
    Private Sub ConfirmarSeleccion_1()
        If LstSkuFixed_1.SelectedItem Is Nothing Then Return

        Dim selectedText As String = LstSkuFixed_1.SelectedItem.ToString()
        Dim ckdId As Integer = ckdMap_1(selectedText)

        ' Extraer solo el SKU desde el texto compuesto
        Dim skuKey As String = selectedText.Substring(selectedText.IndexOf(")") + 2)
        Dim soloSku As String = skuKey.Substring(0, skuKey.IndexOf(" - "))

        Dim productName As String = skuKey.Substring(skuKey.IndexOf(" - ") + 3)

        ' Aplicar al grid
        TxtSkuFixed_1.Text = soloSku
        ' The Integer id becomes the label text here, and _LoadGrid parses it back with CInt.
        LbLProductId.Text = ckdId

        ' This reloads the grid only once Load has finished. _LoadGrid also needs QuantityManTxt
        ' to hold numeric text at this moment.
        If CDbl(LoadFlagLbl.Text) = 1 Then
            _LoadGrid()
        End If

        ' Ocultar controles
        LstSkuFixed_1.Visible = False

    End Sub

End Class
