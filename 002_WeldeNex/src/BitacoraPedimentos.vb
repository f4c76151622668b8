' Lists the costs tied to pedimento records whose payment date falls in a chosen range, and
' exports the rows the user ticks to a text file. The search button builds one MySQL query from
' the two date pickers and an optional filter. It fetches the rows through ModelMain._GetDataSet,
' rebuilds the grid's columns by hand and binds the first result table. The grid is the only
' shared state: _Search creates its "chk" checkbox column, the two link handlers set that column
' on every row, and the export reads it to pick rows. On an empty grid the select, unselect and
' export loops run zero times.
Imports MySql.Data.MySqlClient
Imports System.IO

Public Class BitacoraPedimentos
    ''' <summary>
    ''' Defaults the range to today through tomorrow. The query's upper bound is exclusive
    ''' (fecha_pago &lt; end date), so the default range returns only rows paid today.
    ''' </summary>
    Private Sub BitacoraPedimentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = DateTime.Now.AddDays(0)
        DateTimePicker2.Value = DateTime.Now.AddDays(1)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Every search, including a repeat, rebuilds the grid's columns and rebinds from scratch,
        ' so any ticks from the previous result are lost.
        _Search()
    End Sub

    ''' <summary>
    ''' Builds and runs the four-part query, then lays out and binds the grid. The dates reach the
    ''' SQL as yyyy-MM-dd strings, which drops the pickers' time of day. A start and end on the same
    ''' day therefore form an empty half-open range.
    ''' </summary>
    Private Sub _Search()
        Dim _fecha_orden As Date = Convert.ToDateTime(DateTimePicker1.Text)
        Dim _fecha_orden_ds As String = String.Format("{0:yyyy-MM-dd}", _fecha_orden)
        Dim _fecha_orden_to As Date = Convert.ToDateTime(DateTimePicker2.Text)
        Dim _fecha_orden_ds_to As String = String.Format("{0:yyyy-MM-dd}", _fecha_orden_to)
        ' Only the start date sets the year-month period (six digits, yyyyMM) used by the
        ' freeze_contenedores_armados branch. A range that starts in one month and ends in the
        ' next still reads only the start month's period rows.
        Dim _period As String = _fecha_orden.ToString("yyyyMM")
        Dim _filter As String = SearchTxt.Text
        Dim query As New MySqlCommand
        Dim _where As String
        Dim _where_zoho As String

        ' Clears the grid before the query runs, so a search that finds nothing leaves it empty
        ' rather than showing the previous result.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        ' Text comparison is enough here because zero-padded yyyy-MM-dd strings sort in date
        ' order. Equal dates pass this check, but the exclusive upper bound then matches no rows.
        If _fecha_orden_ds > _fecha_orden_ds_to Then
            DateTimePicker1.Value = Today
            DateTimePicker2.Value = Today
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("La fecha final debe ser posterior a la inicial.")
            Exit Sub
        End If

        _where = ""
        _where_zoho = ""

        ' Filters shorter than three characters are ignored, and then no @filter parameter is
        ' added. When the filter is used, one @filter parameter serves every branch. The
        ' pedimentos_ana branches match a.pedimento as stored. The freeze_contenedores_armados
        ' branch matches numero_pedimento after stripping spaces.
        If Not Len(_filter) < 3 Then
            _where = " AND ( a.pedimento like CONCAT('%', @filter, '%'))"
            _where_zoho = " AND REPLACE(numero_pedimento, ' ', '') like CONCAT('%', @filter, '%') "
            query.Parameters.AddWithValue("@filter", _filter)
        End If

        ' Four SELECTs are joined with UNION ALL, and each must return the same 17 columns in the
        ' same order. The result takes its column names from the first SELECT, so later branches'
        ' 'tipo' alias lands in the 'concepto' column the grid binds to. Branch one gives one row
        ' per line of a received invoice linked through import_expense_breakdown by UUID. Branch
        ' two sums FOB value per pedimento, supplier and invoice. Branches three and four list
        ' gastos_extraordinarios and container_expenses rows. They take amounts from a received
        ' invoice whose series plus folio, without dashes, equals the expense's invoice number
        ' stripped of spaces and dashes.
        query.CommandText = "SELECT  a.pedimento AS 'pedimento',
			                            a.clave AS 'tipo_importacion',
			                            a.fecha_entrada AS 'fecha_entrada',
			                            a.fecha_pago AS 'fecha_pago',
			                            b.uuid AS 'uuid',
			                            c.contenedores AS 'contenedores',
                                            c.num_ralvenor,
			                            d.IssuerName AS 'razon_social',
			                            d.Folio AS 'folio',
			                            d.i_descripcion AS 'concepto',
			                            ROUND((d.i_unitary_amount * d.i_quantity),2) AS 'importe_sin_iva',
			                            ROUND(d.i_quantity * d.i_iva,2) AS 'iva',
			                            ROUND((d.i_unitary_amount * d.i_quantity) + (d.i_quantity * d.i_iva),2) AS 'importe_con_iva',
			                            ROUND(d.AdjustedSubtotal,2) AS 'subtotal_factura',
			                            ROUND(d.Iva,2) AS 'iva_total',
			                            ROUND(d.Total,2) as 'total_factura',
			                            d.PaymentState as 'estatus'
                            FROM pedimentos_ana as a
                            LEFT JOIN import_expense_breakdown AS b ON (b.customs_declaration_number = a.pedimento)
                            LEFT JOIN (SELECT pd.pedimento,
		                            GROUP_CONCAT(DISTINCT ph.reference ORDER BY ph.reference SEPARATOR ',') AS 'contenedores',
                                GROUP_CONCAT(DISTINCT ph.num_ralvenor ORDER BY ph.reference SEPARATOR ',') AS 'num_ralvenor'
	                               FROM purchase_order_header AS ph
	                               LEFT JOIN purchase_order_detail AS pd ON pd.purchase_order_id = ph.purchase_order_id
	                               GROUP BY pd.pedimento
	                             )
                             AS c on (c.pedimento = a.pedimento)
                             LEFT JOIN m_Fac_Recibidas AS d ON (d.Uuid = b.uuid) 
                             WHERE a.fecha_pago>='" & _fecha_orden_ds & "' AND a.fecha_pago<'" & _fecha_orden_ds_to & "'
                             " & _where & "

                             UNION ALL

                             (SELECT REPLACE(numero_pedimento, ' ', '') AS 'pedimento',
                                  'NA' AS 'tipo_importacion',
                                  '' AS 'fecha_entrada',
                                  '' AS 'fecha_pago',
                                  'NA' AS 'uuid',
                                  'NA' AS 'contenedores',
                                  'NA' AS 'num_ralvenor',
                                  proveedor AS 'razon_social',
                                  factura AS 'folio',
                                  'FOB' AS 'tipo',
                                  SUM(fob_unitario_mxn * piezas_cargadas) AS 'importe_sin_iva',
                                  '0' AS 'iva',
                                  SUM(fob_unitario_mxn * piezas_cargadas) AS 'importe_con_iva',
                                  SUM(fob_unitario_mxn * piezas_cargadas) AS 'subtotal_factura',
                                  '0' AS 'iva_total',
                                  SUM(fob_unitario_mxn * piezas_cargadas) AS 'total_factura',
                                  'NA' AS 'estatus'
                             FROM freeze_contenedores_armados
                             WHERE period = '" & _period & "'
                             AND REPLACE(numero_pedimento, ' ', '') <>''
                             AND REPLACE(numero_pedimento, ' ', '') IN (SELECT pa.pedimento FROM pedimentos_ana as pa WHERE pa.fecha_pago>='" & _fecha_orden_ds & "' AND pa.fecha_pago<'" & _fecha_orden_ds_to & "')
                             " & _where_zoho & "
                             GROUP BY REPLACE(numero_pedimento, ' ', ''), proveedor, factura)

                             UNION ALL

                             (SELECT  a.pedimento AS 'pedimento',
			                        a.clave AS 'tipo_importacion',
			                        a.fecha_entrada AS 'fecha_entrada',
			                        a.fecha_pago AS 'fecha_pago',
			                        IF(d.UUID IS NULL, 'uuid', d.UUID) AS 'uuid',
			                        c.contenedores AS 'contenedores',
			                        c.num_ralvenor,
			                        IF(d.IssuerName IS NULL, b.proveedor, d.IssuerName) AS 'razon_social',
			                        REPLACE(REPLACE(b.numero_factura, ' ', ''),'-','') AS 'folio',
			                        IF(d.i_descripcion IS NULL, b.concepto, d.i_descripcion) AS 'tipo',
			                        IF(d.importe_sin_iva IS NULL, ROUND((b.pago_requerido / 1.16),2), ROUND(d.importe_sin_iva,2)) AS 'importe_sin_iva',
			                        IF(d.iva IS NULL, ROUND((b.pago_requerido * 0.16),2), ROUND(d.iva,2))AS 'iva',
			                        IF(d.importe_con_iva IS NULL, ROUND(b.pago_requerido,2), ROUND(d.importe_con_iva,2)) AS 'importe_con_iva',
			                        IF(d.subtotal_factura IS NULL, ROUND(b.pago_requerido / 1.16,2), ROUND(d.subtotal_factura,2)) AS 'subtotal_factura',
			                        IF(d.iva_total IS NULL, ROUND(b.pago_requerido * 0.16,2), ROUND(d.iva_total,2)) AS 'iva_total',
			                        IF(d.total_factura IS NULL, ROUND(b.pago_requerido,2),ROUND(d.total_factura,2)) AS 'total_factura',
			                        IF(d.estatus IS NULL,'zoho',d.estatus) AS 'estatus'
                             FROM pedimentos_ana AS a
                             LEFT JOIN gastos_extraordinarios AS b ON (REPLACE(b.numero_pedimento, ' ', '') = a.pedimento)
                             LEFT JOIN (SELECT pd.pedimento,
		                                GROUP_CONCAT(DISTINCT ph.reference ORDER BY ph.reference SEPARATOR ',') AS 'contenedores',
		                                GROUP_CONCAT(DISTINCT ph.num_ralvenor ORDER BY ph.reference SEPARATOR ',') AS 'num_ralvenor'
		                                 FROM purchase_order_header AS ph
		                                 LEFT JOIN purchase_order_detail AS pd ON pd.purchase_order_id = ph.purchase_order_id
		                                 GROUP BY pd.pedimento
	                                 )AS c on (c.pedimento = a.pedimento)
                             LEFT JOIN (SELECT UUID,
			                                 IssuerName,
			                                 Folio AS folio,
			                                 REPLACE(CONCAT(IF(Series IS NULL, '', Series),Folio), '-', '') AS factura,
			                                 i_descripcion,
			                                 ROUND(SUM(i_unitary_amount * i_quantity),2) AS importe_sin_iva,
			                                 ROUND(SUM(i_quantity * i_iva),2) AS iva,
			                                 ROUND(SUM((i_unitary_amount * i_quantity) + (i_quantity * i_iva)),2) AS importe_con_iva,
			                                 ROUND(AdjustedSubtotal,2) AS subtotal_factura,
			                                 ROUND(Iva,2) AS iva_total,
			                                 ROUND(Total,2) AS total_factura,
			                                 PaymentState AS estatus
                              FROM m_Fac_Recibidas
                              GROUP BY UUID) AS d ON(d.factura = REPLACE(REPLACE(b.numero_factura, ' ', ''),'-',''))
                              WHERE b.proveedor IS NOT NULL AND a.fecha_pago>='" & _fecha_orden_ds & "' AND a.fecha_pago < '" & _fecha_orden_ds_to & "'
                              " & _where & ")
                               

                              UNION ALL
  
                              (SELECT a.pedimento AS 'pedimento',
                                          a.clave AS 'tipo_importacion',
                                          a.fecha_entrada AS 'fecha_entrada',
                                          a.fecha_pago AS 'fecha_pago',
                                          IF(d.UUID IS NULL, 'uuid', d.UUID) AS 'uuid',
                                          c.contenedores AS 'contenedores',
                                          c.num_ralvenor,
                                          IF(d.IssuerName IS NULL, b.supplier, d.IssuerName) AS 'razon_social',
                                          REPLACE(REPLACE(b.invoice, ' ', ''),'-','') AS 'folio',
                                          IF(d.i_descripcion IS NULL, b.concept, d.i_descripcion) AS 'tipo',
                                          IF(d.importe_con_iva IS NULL, ROUND(b.required_payment,2), ROUND(d.importe_con_iva,2)) AS 'importe_sin_iva',
                                          0 AS 'iva',
                                          IF(d.importe_con_iva IS NULL, ROUND(b.required_payment,2), ROUND(d.importe_con_iva,2)) AS 'importe_con_iva',
                                          IF(d.importe_con_iva IS NULL, ROUND(b.required_payment,2), ROUND(d.importe_con_iva,2)) AS 'subtotal_factura',
                                          0 AS 'iva_total',
                                          IF(d.importe_con_iva IS NULL, ROUND(b.required_payment,2), ROUND(d.importe_con_iva,2)) AS 'total_factura',
                                          IF(d.estatus IS NULL,'zoho',d.estatus) AS 'estatus'
                               FROM pedimentos_ana AS a
                               LEFT JOIN container_expenses AS b ON (REPLACE(b.customs_entry_number, ' ', '') = a.pedimento)
                               LEFT JOIN (SELECT pd.pedimento,
                                          GROUP_CONCAT(DISTINCT ph.reference ORDER BY ph.reference SEPARATOR ',') AS 'contenedores',
                                          GROUP_CONCAT(DISTINCT ph.num_ralvenor ORDER BY ph.reference SEPARATOR ',') AS 'num_ralvenor'
                                          FROM purchase_order_header AS ph
                                          LEFT JOIN purchase_order_detail AS pd ON pd.purchase_order_id = ph.purchase_order_id
                                          GROUP BY pd.pedimento
                                 ) AS c on (c.pedimento = a.pedimento)
                                 LEFT JOIN (SELECT UUID,
                                               IssuerName,
                                               Folio AS folio,
                                               REPLACE(CONCAT(IF(Series IS NULL, '', Series),Folio), '-', '') AS factura,
                                               i_descripcion,
                                               ROUND(SUM(i_unitary_amount * i_quantity),2) AS importe_sin_iva,
                                               ROUND(SUM(i_quantity * i_iva),2) AS iva,
                                               ROUND(SUM((i_unitary_amount * i_quantity) + (i_quantity * i_iva)),2) AS importe_con_iva,
                                               ROUND(AdjustedSubtotal,2) AS subtotal_factura,
                                               ROUND(Iva,2) AS iva_total,
                                               ROUND(Total,2) AS total_factura,
                                               PaymentState AS estatus
                                 FROM m_Fac_Recibidas
                                 GROUP BY UUID) AS d ON(d.factura = REPLACE(REPLACE(b.invoice, ' ', ''),'-',''))
                                 WHERE b.supplier IS NOT NULL AND ((b.concept IN ('Flete Maritimo USD') AND b.supplier IN ('MAERSK')) OR b.concept IN ('Previo en Origen USD')) AND a.fecha_pago>='" & _fecha_orden_ds & "' AND a.fecha_pago < '" & _fecha_orden_ds_to & "' " & _where & ");"
        ' Results are read from the first table of the returned DataSet, whichever name
        ' ModelMain._GetDataSet gives it.
        Dim ds_result As DataSet = ModelMain._GetDataSet(query, "ds_result")

        Dim num_rec As Integer = ds_result.Tables(0).Rows.Count

        ' An empty result leaves the grid without columns, so the link and export handlers find no
        ' rows to act on.
        If num_rec <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & num_rec & " registros"

            ' AutoGenerateColumns is off, so only the columns defined below appear, bound by
            ' DataPropertyName to the query's aliases. ColumnCount creates 17 plain columns at
            ' indexes 0 to 16. Inserting the checkbox at index 0 shifts them to 1 to 17, which is
            ' why the settings below start at Columns(1).
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.ColumnCount = 17

            ' The "chk" checkbox column is unbound. The link handlers and the export find it by
            ' this name, so renaming it here breaks both.
            Dim dgvCmb As New DataGridViewCheckBoxColumn()

            dgvCmb.HeaderText = ""
            dgvCmb.Width = 25
            dgvCmb.Name = "chk"
            DataGridView1.Columns.Insert(0, dgvCmb)

            ' Each DataPropertyName must equal an alias of the first SELECT. A name that is
            ' missing from the result table leaves that column blank rather than raising an error.
            DataGridView1.Columns(1).Name = "pedimento"
            DataGridView1.Columns(1).HeaderText = "Pedimento"
            DataGridView1.Columns(1).DataPropertyName = "pedimento"
            DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(1).ReadOnly = True
            DataGridView1.Columns(1).Visible = True

            DataGridView1.Columns(2).Name = "tipo_importacion"
            DataGridView1.Columns(2).HeaderText = "Tipo"
            DataGridView1.Columns(2).DataPropertyName = "tipo_importacion"
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).Width = 20

            DataGridView1.Columns(3).Name = "fecha_entrada"
            DataGridView1.Columns(3).HeaderText = "FechaEntrada"
            DataGridView1.Columns(3).DataPropertyName = "fecha_entrada"
            DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(3).ReadOnly = True

            DataGridView1.Columns(4).Name = "fecha_pago"
            DataGridView1.Columns(4).HeaderText = "FechaPago"
            DataGridView1.Columns(4).DataPropertyName = "fecha_pago"
            DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(4).ReadOnly = True

            DataGridView1.Columns(5).Name = "uuid"
            DataGridView1.Columns(5).HeaderText = "UUID"
            DataGridView1.Columns(5).DataPropertyName = "uuid"
            DataGridView1.Columns(5).Width = 70
            DataGridView1.Columns(5).ReadOnly = True

            DataGridView1.Columns(6).Name = "contenedores"
            DataGridView1.Columns(6).HeaderText = "Contenedores"
            DataGridView1.Columns(6).DataPropertyName = "contenedores"
            DataGridView1.Columns(6).ReadOnly = True
            DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(6).Resizable = DataGridViewTriState.True

            DataGridView1.Columns(7).Name = "num_ralvenor"
            DataGridView1.Columns(7).HeaderText = "RALVENOR"
            DataGridView1.Columns(7).DataPropertyName = "num_ralvenor"
            DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(7).ReadOnly = True

            DataGridView1.Columns(8).Name = "razon_social"
            DataGridView1.Columns(8).HeaderText = "RazonSocial"
            DataGridView1.Columns(8).DataPropertyName = "razon_social"
            DataGridView1.Columns(8).Width = 70
            DataGridView1.Columns(8).ReadOnly = True

            DataGridView1.Columns(9).Name = "folio"
            DataGridView1.Columns(9).HeaderText = "Folio"
            DataGridView1.Columns(9).DataPropertyName = "folio"
            DataGridView1.Columns(9).Width = 70
            DataGridView1.Columns(9).ReadOnly = True

            ' This binds to "concepto", the first branch's alias. It also shows the 'tipo' values
            ' of the other branches because UNION ALL keeps the first branch's names.
            DataGridView1.Columns(10).Name = "concepto"
            DataGridView1.Columns(10).HeaderText = "Concepto"
            DataGridView1.Columns(10).DataPropertyName = "concepto"
            DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(10).ReadOnly = True

            DataGridView1.Columns(11).Name = "importe_sin_iva"
            DataGridView1.Columns(11).HeaderText = "ImporteSinIVA"
            DataGridView1.Columns(11).DataPropertyName = "importe_sin_iva"
            DataGridView1.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            DataGridView1.Columns(11).ReadOnly = True

            DataGridView1.Columns(12).Name = "iva"
            DataGridView1.Columns(12).HeaderText = "IVA"
            DataGridView1.Columns(12).DataPropertyName = "iva"
            DataGridView1.Columns(12).Width = 70
            DataGridView1.Columns(12).ReadOnly = True

            DataGridView1.Columns(13).Name = "importe_con_iva"
            DataGridView1.Columns(13).HeaderText = "ImporteConIVA"
            DataGridView1.Columns(13).DataPropertyName = "importe_con_iva"
            DataGridView1.Columns(13).Width = 70
            DataGridView1.Columns(13).ReadOnly = True

            DataGridView1.Columns(14).Name = "subtotal_factura"
            DataGridView1.Columns(14).HeaderText = "SubTotalFactura"
            DataGridView1.Columns(14).DataPropertyName = "subtotal_factura"
            DataGridView1.Columns(14).Width = 70
            DataGridView1.Columns(14).ReadOnly = True

            DataGridView1.Columns(15).Name = "iva_total"
            DataGridView1.Columns(15).HeaderText = "IVATotal"
            DataGridView1.Columns(15).DataPropertyName = "iva_total"
            DataGridView1.Columns(15).Width = 70
            DataGridView1.Columns(15).Visible = True

            DataGridView1.Columns(16).Name = "total_factura"
            DataGridView1.Columns(16).HeaderText = "TotalFactura"
            DataGridView1.Columns(16).DataPropertyName = "total_factura"
            DataGridView1.Columns(16).Width = 70
            DataGridView1.Columns(16).Visible = True

            DataGridView1.Columns(17).Name = "estatus"
            DataGridView1.Columns(17).HeaderText = "EstatusFactura"
            DataGridView1.Columns(17).DataPropertyName = "estatus"
            DataGridView1.Columns(17).Width = 70
            DataGridView1.Columns(17).Visible = True

            ' The columns are fully defined before the table is assigned, so the binding fills
            ' them instead of adding generated ones.
            DataGridView1.DataSource = ds_result.Tables(0)

            MDIParent1.MDIMessage_lbl.Text = "..."

        End If

    End Sub

    ''' <summary>
    ''' Ticks the "chk" cell on every row in the grid. The export writes exactly the ticked rows.
    ''' </summary>
    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        For r As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(r).Cells("chk").Value = True
        Next
    End Sub

    ''' <summary>
    ''' Clears the "chk" cell on every row, after which an export writes only the header line.
    ''' </summary>
    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        For r As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(r).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Writes ticked rows to C:\MerchantExportRALVENOR\pedimentos, one semicolon-separated line per row
    ''' after a header line, then opens the folder.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The time is taken once, so the file name reflects the moment the export began, to the
        ' minute.
        Dim d = DateTime.Now
        ' A path that begins with a backslash is rooted at the current drive on Windows, not at a
        ' fixed drive letter. The folder is created on first use.
        Dim exportDir As String = "\MerchantExportRALVENOR\pedimentos"
        If Not Directory.Exists(exportDir) Then
            Directory.CreateDirectory(exportDir)
        End If

        ' Create a file to write to.
        Dim fileName As String = String.Format("pedimentos_{0:MMddHHmm}.txt", d)
        Dim diafile As StreamWriter
        ' The name holds month, day, hour and minute, e.g. pedimentos_02121458.txt for 12 February at
        ' 14:58. A later export with the same name overwrites the earlier file.
        diafile = File.CreateText(Path.Combine(exportDir, fileName))

        ' Separators inside headers and values are deleted rather than quoted, so every line has
        ' the same number of fields. For example, a folio "A;12" is written as "A12".
        Dim separator As String = ";"
        Dim linea As String = ""

        ' Exported columns are the visible ones other than "chk", in the order of the grid's
        ' Columns collection. With the layout from _Search that is all 17 data columns, in grid
        ' order.
        Dim l_columns As New List(Of DataGridViewColumn)

        For Each c As DataGridViewColumn In DataGridView1.Columns
            If c.Visible AndAlso c.Name <> "chk" Then
                l_columns.Add(c)
            End If
        Next

        For c As Integer = 0 To l_columns.Count - 1
            ' Writes the header line. A separator goes after every column except the last, so
            ' there is no trailing semicolon.
            linea &= Replace(l_columns(c).HeaderText, separator, "") & If(c < l_columns.Count - 1, separator, "")
        Next

        diafile.WriteLine(linea)

        For Each row As DataGridViewRow In DataGridView1.Rows
            ' A checkbox cell that was never ticked holds Nothing, which converts to False, so
            ' those rows are skipped like unticked ones.
            If Convert.ToBoolean(row.Cells("chk").Value) Then
                linea = ""
                For c As Integer = 0 To l_columns.Count - 1
                    ' Cells are looked up by column name, so the exported value comes from the
                    ' same column as its header.
                    Dim value = row.Cells(l_columns(c).Name).Value
                    ' Null and DBNull cells are written as "NA". Every other value is written as
                    ' its ToString text with separators removed.
                    linea &= If(Not IsDBNull(value) AndAlso Not IsNothing(value), Replace(value.ToString, separator, ""), "NA") & If(c < l_columns.Count - 1, separator, "")
                Next
                diafile.WriteLine(linea)
            End If
        Next

        ' Closing the writer flushes the buffered lines to disk before the user is told the export
        ' succeeded and the folder is opened.
        diafile.Close()

        MsgBox("Se exportó correctamente")

        ' On Unix, xdg-open is given the folder path with backslashes turned into forward slashes
        ' and wrapped in quotes. Elsewhere, the folder path is passed straight to Process.Start to
        ' open it.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & exportDir.Replace("\", "/") & """") Else System.Diagnostics.Process.Start(exportDir)
    End Sub
End Class
