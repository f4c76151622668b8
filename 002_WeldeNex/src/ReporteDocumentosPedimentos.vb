' Builds a Windows Forms report of customs declarations whose payment date falls in a chosen
' range, showing per-declaration counts of linked expense documents and containers plus an OK or
' 'FALTAN DOCS' flag. A search button runs _Search, which checks the dates, builds a parameterised
' MySQL query, passes it to _GetDataSet and rebinds DataGridView1 to hand-defined columns led by
' an unbound checkbox column. Two links tick or untick every row. The export button writes the
' ticked rows, with the visible columns, to a semicolon-separated text file and opens its folder,
' so a search must run first to create the columns it reads.
Imports MySql.Data.MySqlClient
Public Class ReporteDocumentosPedimentos
    Private Sub ReporteDocumentosPedimentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The range defaults to today through tomorrow; the query keeps the upper bound exclusive
        ' (fecha_pago < until), so the default covers only declarations paid today.
        DateTimePicker1.Value = DateTime.Now.AddDays(0)
        DateTimePicker2.Value = DateTime.Now.AddDays(1)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _Search()
    End Sub

    Private Sub _Search()
        ' Both picker texts are parsed back to dates and formatted as yyyy-MM-dd, which lets the
        ' plain string comparison below order them chronologically and gives the literal form
        ' embedded in the query.
        Dim dtfrom As Date = Convert.ToDateTime(DateTimePicker1.Text)
        Dim ms_dtfrom As String = String.Format("{0:yyyy-MM-dd}", dtfrom)

        Dim dtuntil As Date = Convert.ToDateTime(DateTimePicker2.Text)
        Dim ms_dtuntil As String = String.Format("{0:yyyy-MM-dd}", dtuntil)
        Dim ms_dtuntil_TableName_suffix As String = dtuntil.ToString("yyyyMM")

        Dim SearchText As String = SearchTxt.Text
        Dim MyStr As String

        Dim MyCmd As New MySqlCommand
        ' The columns and binding are cleared first because the code below inserts the checkbox
        ' column and sets ColumnCount again; on an error or empty result the grid is left blank
        ' rather than showing the previous search.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."
        ' Only a start later than the end is rejected, and both pickers reset to today. Equal
        ' dates pass this check, but fecha_pago >= d AND fecha_pago < d then matches nothing, so
        ' that case ends in the 'Sin resultados' message.
        If ms_dtfrom > ms_dtuntil Then
            DateTimePicker1.Value = Today()
            DateTimePicker2.Value = Today()
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("La fecha final debe ser posterior a la inicial.")
            Return
        End If

        ' An empty MyStr appends nothing to the WHERE clause, leaving only the date filter.
        MyStr = ""

        ' The number filter applies only when the search text has three or more characters;
        ' shorter text is ignored without notice. Spaces are stripped from the stored number, and
        ' the % on both sides makes it a substring match, so typing 123 matches a stored '45 1234'
        ' as '451234'.
        If Len(SearchText) >= 3 Then
            MyStr = " AND REPLACE(a.pedimento, ' ', '') like @WildSearchValue "
            MyCmd.Parameters.AddWithValue("@WildSearchValue", "%" & SearchText & "%")
        End If

        ' Every join is a LEFT JOIN, so declarations with no documents still appear, with IFNULL
        ' turning their counts into 0. The c subquery groups first so each
        ' order/reference/declaration counts once, however many detail lines it has. In i, each
        ' expense row with no received invoice folio counts once, and a declaration with no
        ' expense rows counts once too. Any count of 1 or more shows 'FALTAN DOCS'.
        MyCmd.CommandText = "SELECT a.pedimento AS 'pedimento',
				                    a.clave AS 'tipo_importacion',
				                    a.fecha_entrada AS 'fecha_entrada',
				                    a.fecha_pago AS 'fecha_pago',
				                    IFNULL(b.contador_gastos,0) AS 'contador_total_gastos',
				                    IFNULL(e.contador_cuenta_gastos,0) as 'contador_cuenta_gastos',
				                    IFNULL(f.contador_gastos,0) as 'contador_gastos',
				                    IFNULL(g.contador_maritimo,0) as 'contador_maritimo',
				                    IFNULL(h.contador_terrestre,0) as 'contador_terrestre',
				                    IF(i.contador_listo >= 1,'FALTAN DOCS', 'OK') as 'contador_listo',
				                    IFNULL(d.contador_contenedor,0) AS 'contador_contenedor'
                             FROM pedimentos_ana AS a
                             LEFT JOIN (SELECT COUNT(customs_declaration_number) AS 'contador_gastos',
									            customs_declaration_number
					                    FROM import_expense_breakdown
					                    GROUP BY customs_declaration_number
					                    )
                             AS b ON (b.customs_declaration_number = a.pedimento)
                             LEFT JOIN (SELECT COUNT(c.reference) AS 'contador_contenedor',
										       c.pedimento
						                FROM(
							                SELECT ph.purchase_order_id, ph.reference, pd.pedimento
							                FROM purchase_order_header AS ph
							                LEFT JOIN purchase_order_detail AS pd ON (pd.purchase_order_id = ph.purchase_order_id) 
									                GROUP BY ph.purchase_order_id, ph.reference, pd.pedimento
						                    ) AS c
						                GROUP BY c.pedimento
					                   )
                              AS d ON (d.pedimento = a.pedimento)
                              LEFT JOIN (SELECT COUNT(customs_declaration_number) AS 'contador_cuenta_gastos',
									            customs_declaration_number
					                     FROM import_expense_breakdown
					                     WHERE document_type_id IN (95,98)
					                     GROUP BY customs_declaration_number
					                     )
                              AS e ON (e.customs_declaration_number = a.pedimento)
                              LEFT JOIN (SELECT COUNT(customs_declaration_number) AS 'contador_gastos',
									            customs_declaration_number
					                     FROM import_expense_breakdown
					                     WHERE document_type_id IN (96,99,100,104,101,102,103,105,106,107,108,109,110,112,113)
					                     GROUP BY customs_declaration_number
					                     )
                              AS f ON (f.customs_declaration_number = a.pedimento)
                              LEFT JOIN (SELECT COUNT(customs_declaration_number) AS 'contador_maritimo',
									            customs_declaration_number
					                     FROM import_expense_breakdown
					                     WHERE document_type_id IN (84)
					                     GROUP BY customs_declaration_number
					                     )
                              AS g ON (g.customs_declaration_number = a.pedimento)
                              LEFT JOIN (SELECT COUNT(customs_declaration_number) AS 'contador_terrestre',
									            customs_declaration_number
					                     FROM import_expense_breakdown
					                     WHERE document_type_id IN (2)
					                     GROUP BY customs_declaration_number
					                     )
                              AS h ON (h.customs_declaration_number = a.pedimento)
                              LEFT JOIN (SELECT COUNT(sub.pedimento) as 'contador_listo',
									            sub.pedimento as 'pedimento'
						                 FROM (
										       SELECT  a.pedimento AS 'pedimento',
													   b.uuid AS 'uuid',
													   d.Folio AS 'folio'
										       FROM pedimentos_ana as a
										       LEFT JOIN import_expense_breakdown AS b ON (b.customs_declaration_number = a.pedimento)
										       LEFT JOIN m_Fac_Recibidas AS d ON (d.Uuid = b.uuid) 
										       WHERE d.Folio IS NULL 
									           ) AS sub
						                  GROUP BY sub.pedimento)
                            AS i ON (i.pedimento = a.pedimento)
                            WHERE a.fecha_pago >= '" & ms_dtfrom & "' AND a.fecha_pago < '" & ms_dtuntil & "'" & MyStr

        ' The first table of the returned DataSet holds the query rows.
        Dim ds As DataSet = _GetDataSet(MyCmd, "ds_result")
        Dim records As Integer = ds.Tables(0).Rows.Count

        ' With zero rows the grid stays empty from the clearing step, the result caption shows 0,
        ' and the method stops before any columns are built.
        If records <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Return
        End If

        GroupBox2.Text = "Resultado: " & records & " registros"
        ' With auto-generation off, only the columns set up below appear. ColumnCount creates 11
        ' plain columns at indices 0–10; inserting the checkbox at 0 shifts them to 1–11, which is
        ' why the setup addresses indices 1 through 11.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.ColumnCount = 11

        ' The checkbox column has no DataPropertyName, so its values live only in the grid and are
        ' lost on the next search. The export and select-all code find it by the name chk.
        Dim chk As New DataGridViewCheckBoxColumn()
        chk.HeaderText = ""
        chk.Width = 25
        chk.Name = "chk"

        DataGridView1.Columns.Insert(0, chk)
        ' Each DataPropertyName must match a column alias in the SELECT exactly, or that grid
        ' column binds to nothing.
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

        DataGridView1.Columns(5).Name = "contador_total_gastos"
        DataGridView1.Columns(5).HeaderText = "TotalDocumentos"
        DataGridView1.Columns(5).DataPropertyName = "contador_total_gastos"
        DataGridView1.Columns(5).Width = 70
        DataGridView1.Columns(5).ReadOnly = True

        DataGridView1.Columns(6).Name = "contador_cuenta_gastos"
        DataGridView1.Columns(6).HeaderText = "CuentaGastos"
        DataGridView1.Columns(6).DataPropertyName = "contador_cuenta_gastos"
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(6).Width = 70
        DataGridView1.Columns(6).Resizable = DataGridViewTriState.True

        DataGridView1.Columns(7).Name = "contador_gastos"
        DataGridView1.Columns(7).HeaderText = "Gastos"
        DataGridView1.Columns(7).DataPropertyName = "contador_gastos"
        DataGridView1.Columns(7).Width = 70
        DataGridView1.Columns(7).ReadOnly = True


        DataGridView1.Columns(8).Name = "contador_maritimo"
        DataGridView1.Columns(8).HeaderText = "Maritimo"
        DataGridView1.Columns(8).DataPropertyName = "contador_maritimo"
        DataGridView1.Columns(8).Width = 70
        DataGridView1.Columns(8).ReadOnly = True

        DataGridView1.Columns(9).Name = "contador_terrestre"
        DataGridView1.Columns(9).HeaderText = "Terrestre"
        DataGridView1.Columns(9).DataPropertyName = "contador_terrestre"
        DataGridView1.Columns(9).Width = 70
        DataGridView1.Columns(9).ReadOnly = True

        DataGridView1.Columns(10).Name = "contador_listo"
        DataGridView1.Columns(10).HeaderText = "Listo"
        DataGridView1.Columns(10).DataPropertyName = "contador_listo"
        DataGridView1.Columns(10).Width = 70
        DataGridView1.Columns(10).ReadOnly = True

        DataGridView1.Columns(11).Name = "contador_contenedor"
        DataGridView1.Columns(11).HeaderText = "Contenedores"
        DataGridView1.Columns(11).DataPropertyName = "contador_contenedor"
        DataGridView1.Columns(11).Width = 70
        DataGridView1.Columns(11).ReadOnly = True

        ' Binding happens after every column is configured, so rows fill the named columns instead
        ' of generating new ones.
        DataGridView1.DataSource = ds.Tables(0)
        MDIParent1.MDIMessage_lbl.Text = "..."

    End Sub

    ''' <summary>
    ''' Ticks the checkbox of every grid row so the export includes them all.
    ''' </summary>
    Private Sub LinkSelectAll_Click(sender As Object, e As EventArgs) Handles LinkSelectAll.Click
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = True
        Next
    End Sub

    ''' <summary>
    ''' Clears the checkbox of every grid row.
    ''' </summary>
    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Writes a header line and one line per ticked row, joined by semicolons, then opens the
    ''' folder holding the file.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Resultados a exportar
        Dim timespan = DateTime.Now
        Dim MyDocPath = "\MerchantExportRALVENOR\documentosFaltantes"
        ' The export folder is created on first use.
        If (Not System.IO.Directory.Exists(MyDocPath)) Then
            System.IO.Directory.CreateDirectory(MyDocPath)
        End If

        ' The name carries only month, day, hour and minute, so two exports in the same minute
        ' give the same path, and File.CreateText overwrites the earlier file.
        Dim sfilename As String = $"documentosFaltantes_{timespan:MMddHHmm}.txt"
        Dim FILE_NAME As String = System.IO.Path.Combine(MyDocPath, sfilename)
        Dim objWriter As IO.StreamWriter = System.IO.File.CreateText(FILE_NAME)

        Dim delim As String = ";"
        Dim ln As String = ""

        ' The export takes visible columns in grid order and skips the checkbox, so the header and
        ' each data line have the same number of fields.
        Dim dgvColumns As New List(Of DataGridViewColumn)
        For Each col As DataGridViewColumn In DataGridView1.Columns
            If col.Visible AndAlso col.Name <> "chk" Then
                dgvColumns.Add(col)
            End If
        Next

        For j As Integer = 0 To dgvColumns.Count - 1
            ' Semicolons are removed from each header, and the separator goes only between fields,
            ' so three columns A, B, C give A;B;C with no trailing separator.
            ln = ln & Replace(dgvColumns(j).HeaderText, delim, "") & If(j < dgvColumns.Count - 1, delim, "")
        Next

        ' escribimos encabezados
        objWriter.WriteLine(ln)
        For Each dr As DataGridViewRow In DataGridView1.Rows
            ' Convert.ToBoolean returns False for Nothing, so a checkbox the user never touched
            ' counts as unticked and its row is skipped.
            If Convert.ToBoolean(dr.Cells("chk").Value) Then
                ln = ""
                For j As Integer = 0 To dgvColumns.Count - 1
                    Dim cell_value = dr.Cells(dgvColumns(j).Name).Value
                    ' Values are looked up by column name. DBNull or Nothing becomes NA, and
                    ' semicolons inside values are removed so fields stay aligned with the header.
                    ln = ln & (If(IsDBNull(cell_value) OrElse IsNothing(cell_value), "NA", Replace(cell_value.ToString(), delim, ""))) & If(j < dgvColumns.Count - 1, delim, "")
                Next
                objWriter.WriteLine(ln)
            End If
        Next
        ' Closing the writer flushes the buffered lines to disk before the folder is opened.
        objWriter.Close()
        MsgBox("Se exportó correctamente")
        ' On Unix the folder opens through xdg-open, with backslashes turned into slashes and the
        ' path quoted; on other platforms Process.Start is given the folder path directly.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & MyDocPath.Replace("\", "/") & """") Else Process.Start(MyDocPath)
    End Sub
End Class
