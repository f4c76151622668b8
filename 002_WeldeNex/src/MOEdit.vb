''' <summary>
''' Loads a manufacture order's component (CKD) bill of materials into a grid, and prints that grid
''' as a PDF. On load, the form binds the active work centers to a combo box and preselects the id
''' passed in its Tag. It then calls _LoadGrid, which queries by the integer in
''' ManufactureOrderIdTxt. _LoadGrid fills the named grid columns and QuantityManTxt, and
''' Button1_Click reads both, so printing depends on a successful load. The PDF embeds a barcode
''' image when ModelWarehouse._generateBarCode has left the expected file, and the finished file is
''' opened with the system viewer.
''' </summary>
Public Class MOEdit
    Private Sub MOEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand()

        cmd.CommandText = "SELECT
                              wc.work_center_id,
                              wc.work_center_name
                            FROM work_centers as wc
                            WHERE wc.is_active = 1;"
        ' Only Tables(0) of the returned DataSet is used, holding one row per active work center.
        Dim _ds_work_centers As DataSet = ModelMain._GetDataSet(cmd, "ds_data_1")

        With WorkCenterListCB
            .DataSource = _ds_work_centers.Tables(0)
            .DisplayMember = "work_center_name"
            .ValueMember = "work_center_id"
            ' Index 0 is set only when some work center is active, because the bound table is
            ' otherwise empty.
            If .Items.Count > 0 Then .SelectedIndex = 0
        End With

        ' The caller passes the work center id through Tag. If Tag cannot be cast to Int32, the
        ' exception is caught and shown, and the first item selected above stays selected.
        If Me.Tag IsNot Nothing Then

            Try


                WorkCenterListCB.SelectedValue = CType(Me.Tag, Int32)
            Catch ex As Exception
                MessageBox.Show("Error al seleccionar el centro de trabajo: " & ex.Message)
            End Try

        End If

        ' The grid is loaded after the combo box is set up, but the query depends only on
        ' ManufactureOrderIdTxt, not on the selected work center.
        _LoadGrid()

    End Sub

    Private Sub _LoadGrid()
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand =
            New MySql.Data.MySqlClient.MySqlCommand()
        ' CType throws on empty or non-numeric text. Because the value is parsed to Integer before
        ' it is concatenated into the SQL, only that integer's text reaches the query.
        Dim lo_number As Integer = CType(ManufactureOrderIdTxt.Text, Integer)

        ' Returns one row per detail line of the order. total_requerido is the order quantity
        ' times the CKD unit quantity. The batched subquery collects the purchase order lines
        ' linked to the order's receipt batch and keeps the MAX of each cost per product. The LEFT
        ' JOIN with COALESCE turns CKDs without purchase data into zero costs. Example: quantity
        ' 10, unit quantity 2.5 and c2 4 give total_requerido 25, c2_bom 10 and total_c2 100.
        cmd.CommandText = "SELECT 
                              moh.manufacture_order_id,
                              moh.product_id,
                              p.seller_sku,
                              moh.quantity,
                              wc.work_center_name,
                              md.ckd_id,
                              p2.seller_sku AS 'seller_sku_ckd',
                              p2.product_name,
                              md.ckd_unit_quantity,
                              (moh.quantity * md.ckd_unit_quantity) AS 'total_requerido',
                              batched.count_in_po,
                              COALESCE(batched.c1, 0) AS 'c1_unitario',
                              COALESCE(batched.c2, 0) AS 'c2_unitario',
                              COALESCE(batched.c3, 0) AS 'c3_unitario',
                              COALESCE(batched.c1, 0) * (md.ckd_unit_quantity) AS 'c1_bom',
                              COALESCE(batched.c2, 0) * (md.ckd_unit_quantity) AS 'c2_bom',
                              COALESCE(batched.c3, 0)  * (md.ckd_unit_quantity)AS 'c3_bom',
                              COALESCE(batched.c1, 0) * (moh.quantity * md.ckd_unit_quantity) AS 'total_c1',
                              COALESCE(batched.c2, 0) * (moh.quantity * md.ckd_unit_quantity) AS 'total_c2',
                              COALESCE(batched.c3, 0) * (moh.quantity * md.ckd_unit_quantity) AS 'total_c3'
                            FROM manufacture_order_header AS moh
                            INNER JOIN product AS p ON p.product_id = moh.product_id 
                            INNER JOIN work_centers AS wc ON wc.work_center_id = moh.work_center_id
                            INNER JOIN manufacture_order_detail AS md ON md.manufacture_order_id = moh.manufacture_order_id
                            INNER JOIN product AS p2 ON p2.product_id = md.ckd_id

                            -- Subquery consolidado por CKD
                            LEFT JOIN (
                              SELECT 
                                pod.product_id,
                                MAX(pod.cost_with_vat) AS c1,
                                MAX(pod.cost_without_vat) AS c2,
                                MAX(pod.c3) AS c3,
                                COUNT(pod.product_id) as 'count_in_po'
                              FROM manufacture_receipt_batch AS mrb
                              INNER JOIN manufacture_receipt_purchase_orders AS mrp ON mrp.batch_id = mrb.batch_id
                              INNER JOIN purchase_order_detail AS pod ON pod.purchase_order_id = mrp.purchase_order_id
                              WHERE mrb.batch_id IN (SELECT x.receipt_batch_id FROM manufacture_order_header as x WHERE x.manufacture_order_id = '" & lo_number & "')
                              GROUP BY pod.product_id
                            ) AS batched ON batched.product_id = md.ckd_id

                            WHERE moh.manufacture_order_id = '" & lo_number & "';"

        Dim _ds_result As DataSet = ModelMain._GetDataSet(cmd, "ds_dataresult")
        Dim _rows_count As Integer = _ds_result.Tables(0).Rows.Count

        ' The grid is cleared and rebuilt only when rows come back. With no rows, it keeps
        ' whatever an earlier load put in it.
        If _rows_count > 0 Then
            Dim dr As DataRow
            Dim _count_records As String


            _count_records = "Resultado: " & _rows_count & " registros"
            ' quantity comes from the header table, so every row repeats the same value and the
            ' first row is enough.
            QuantityManTxt.Text = _ds_result.Tables(0).Rows(0)("quantity").ToString
            GroupBox2.Text = _count_records

            ' Limpiar columnas y filas existentes
            DataGridView1.Columns.Clear()
            DataGridView1.Rows.Clear()

            ' Columns are defined by hand and filled with Rows.Add, so the DataTable is never
            ' bound to the grid.
            DataGridView1.AutoGenerateColumns = False

            ' This creates six text columns at indexes 0 to 5. Inserting the checkbox at index 0
            ' shifts them to 1 to 6, which is why the names are assigned from index 1 upward.
            DataGridView1.ColumnCount = 6


            Dim chk As New DataGridViewCheckBoxColumn()
            chk.HeaderText = ""
            chk.Width = 25
            chk.Name = "chk"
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


            DataGridView1.Columns(4).Name = "ckd_unit_quantity"
            DataGridView1.Columns(4).HeaderText = "Cantidad Req"
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            ' This is the only editable data column. The PDF prints whatever this cell holds at
            ' print time, whether or not it was edited.
            DataGridView1.Columns(4).ReadOnly = False

            DataGridView1.Columns(5).Name = "total_requerido"
            DataGridView1.Columns(5).HeaderText = "Total Requerido"
            DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(5).ReadOnly = True

            DataGridView1.Columns(6).Name = "c2_bom"
            DataGridView1.Columns(6).HeaderText = "C2 Bom"
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            DataGridView1.Columns(6).ReadOnly = True

            ' This total is built from the same unrounded Decimal values shown in the C2 Bom
            ' column.
            Dim c2sum As Decimal = 0

            For i As Integer = 0 To _rows_count - 1
                dr = _ds_result.Tables(0).Rows(i)
                Dim _vo_id As String = dr("ckd_id").ToString
                Dim _seller_sku_id As String = dr("seller_sku_ckd").ToString
                Dim _nombre_item As String = dr("product_name").ToString

                ' Read as Double, a fractional unit quantity or total keeps its fraction for display
                ' and printing, and a whole one shows no decimals. c2_bom keeps the unrounded value.
                Dim _cant_unit As Double = CType(dr("ckd_unit_quantity"), Double)
                Dim _total_requerido As Double = CType(dr("total_requerido"), Double)
                ' c2_bom is COALESCEd in SQL, so it is never DBNull and the cast to Decimal does
                ' not meet a null.
                Dim _c2_bom As Decimal = CType(dr("c2_bom"), Decimal)


                c2sum += _c2_bom

                ' The arguments follow the column order: checkbox unchecked, then the six data
                ' columns.
                Dim index = DataGridView1.Rows.Add(False, _vo_id, _seller_sku_id, _nombre_item, _cant_unit, _total_requerido, _c2_bom)


            Next
            ' The Decimal total is converted implicitly to text for the box.
            TxtC2Sum.Text = c2sum
        Else

            GroupBox2.Text = "Resultado: 0"
            MsgBox("Sin resultados en la búsqueda", vbCritical,
                   "Sin resultados")
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Nothing is written or opened unless the user confirms.
        If MessageBox.Show("¿Deseas imprimir la Orden de Manufactura?", "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' Both integers are parsed from text boxes. QuantityManTxt is filled by _LoadGrid, and
            ' CType throws if either box is empty or non-numeric.
            Dim _manufacture_order_id As Integer = CType(ManufactureOrderIdTxt.Text, Integer)
            Dim _seller_sku As String = SellerSkuTxt.Text
            Dim _quantity As Integer = CType(QuantityManTxt.Text, Integer)
            ' Both planned dates are formatted with a 24-hour time and printed as plain text.
            Dim _planned_start_date As String = DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")
            Dim _planned_end_date As String = DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")
            Dim _work_center As String = WorkCenterListCB.Text ' Si el combo box muestra el nombre

            ' Crear carpeta si no existe
            Dim folderPath As String = "\MerchantExportRALVENOR\ordenes_manufactura"
            If Not IO.Directory.Exists(folderPath) Then
                IO.Directory.CreateDirectory(folderPath)
            End If

            ' Definir rutas
            Dim pdfFileName As String = "manufacture_order_" & _manufacture_order_id & ".pdf"
            Dim pdfFilePath As String = IO.Path.Combine(folderPath, pdfFileName)

            ' Generar código de barras
            ModelWarehouse._generateBarCode(_manufacture_order_id)
            Dim barcodePath As String =
                "\MerchantExportRALVENOR\barcodes\bc_" & _manufacture_order_id & ".jpg"

            ' Crear documento y página
            Dim Doc As New PdfSharp.Pdf.PdfDocument
            Dim Page As PdfSharp.Pdf.PdfPage = Doc.AddPage
            Page.Size = PdfSharp.PageSize.Letter
            ' The font resolver is registered before any XFont is created, because creating a font
            ' resolves its typeface.
            PdfSharpFontResolver.Register()
            Dim g As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(Page)

            ' Crear fuentes y configuraciones de estilo
            Dim font As New PdfSharp.Drawing.XFont("Arial", 12, PdfSharp.Drawing.XFontStyle.Regular)
            Dim fontBold As New PdfSharp.Drawing.XFont("Arial", 14, PdfSharp.Drawing.XFontStyle.Bold)
            Dim fontSmall As New PdfSharp.Drawing.XFont("Arial", 9)
            Dim linePen As New PdfSharp.Drawing.XPen(PdfSharp.Drawing.XColor.FromArgb(Color.Black.ToArgb()), 1.0)
            ' Coordinates are in points on a Letter page, which is 612 points wide. The separator
            ' lines from x 20 to 590 therefore span almost the full width.
            Dim col1X As Integer = 40  ' Coordenada X para la primera columna
            Dim col2X As Integer = 230 ' Coordenada X para la segunda columna
            Dim colImgX As Integer = 430
            Dim currentY As Integer = 40

            g.DrawString("Orden de Manufactura", fontBold, PdfSharp.Drawing.XBrushes.Black, New Point(200, 20))
            g.DrawString("MO ID: " & _manufacture_order_id, font, PdfSharp.Drawing.XBrushes.Black, New Point(col1X, currentY))
            g.DrawString("Inicio Planeado: " & _planned_start_date, font, PdfSharp.Drawing.XBrushes.Black, New Point(col2X, currentY))

            currentY += 20
            g.DrawString("Producto: " & _seller_sku, font, PdfSharp.Drawing.XBrushes.Black, New Point(col1X, currentY))
            g.DrawString("Fin Planeado: " & _planned_end_date, font, PdfSharp.Drawing.XBrushes.Black, New Point(col2X, currentY))

            currentY += 20
            g.DrawString("Cantidad a Producir: " & _quantity, font, PdfSharp.Drawing.XBrushes.Black, New Point(col1X, currentY))
            g.DrawString("Centro de Trabajo: " & _work_center, font, PdfSharp.Drawing.XBrushes.Black, New Point(col2X, currentY))

            currentY += 30

            Dim barcodeImage As PdfSharp.Drawing.XImage
            If IO.File.Exists(barcodePath) Then
                barcodeImage = PdfSharp.Drawing.XImage.FromFile(barcodePath)
                ' The barcode is drawn at a fixed spot, x 480 and y 40, to the right of the header
                ' text. It does not move currentY.
                g.DrawImage(barcodeImage, colImgX + 50, 40)
            End If
            ' Encabezados de la tabla
            g.DrawLine(linePen, New Point(20, currentY), New Point(590, currentY))
            currentY += 20
            g.DrawString("CKD ID", fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(40, currentY))
            g.DrawString("Cantidad Req.", fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(140, currentY))
            g.DrawString("SKU", fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(260, currentY))
            g.DrawString("Total Req.", fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(460, currentY))
            currentY += 15
            g.DrawLine(linePen, New Point(20, currentY), New Point(590, currentY))
            currentY += 10

            ' Agregar CKD con cantidad requerida y total requerido en el PDF
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' The grid's new-row placeholder has empty cells, and calling ToString on its
                ' Nothing values would throw.
                If row.IsNewRow Then Continue For
                Dim ckdId As String = row.Cells("ckd_id").Value.ToString
                ' The unit quantity was stored as a Double, so 2.5 prints as "2.5" and 2 prints as
                ' "2".
                Dim ckdQty As String = row.Cells("ckd_unit_quantity").Value.ToString

                Dim ckdSUk As String = row.Cells("seller_sku_ckd").Value.ToString

                Dim totalRequerido As String = row.Cells("total_requerido").Value.ToString
                g.DrawString(ckdId, fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(40, currentY))
                ' The quantity column is drawn at x 160, indented 20 points from its header at x
                ' 140.
                g.DrawString(ckdQty, fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(160, currentY))
                g.DrawString(ckdSUk, fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(260, currentY))
                g.DrawString(totalRequerido, fontSmall, PdfSharp.Drawing.XBrushes.Black, New Point(460, currentY))
                ' Each row advances 10 points in total, 7 here and 3 below. Its separator is drawn
                ' at the row's y plus 2, just under the text baseline.
                currentY += 7
                g.DrawLine(linePen, New Point(20, currentY - 5), New Point(590, currentY - 5))
                currentY += 3
            Next

            ' Guardar y cerrar documento PDF
            Doc.Save(pdfFilePath)
            ' Close runs after Save, so the file is complete before the existence check and before
            ' the viewer opens it.
            Doc.Close()
            If IO.File.Exists(pdfFilePath) Then
                ' On Unix, the path's backslashes are turned into slashes and the path is quoted
                ' for xdg-open. On other platforms, the path is handed directly to Process.Start.
                If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & pdfFilePath.Replace("\", "/") & """") Else Process.Start(pdfFilePath)
            End If
        End If

    End Sub
End Class
