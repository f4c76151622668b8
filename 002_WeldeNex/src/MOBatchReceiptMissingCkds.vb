' Shows CKD components for one product and batch, loaded from the calcular_fabricables stored
' procedure, in a grid the user can search, filter and export. On load the form runs the procedure
' once, keeps a copy of the result in dtCKDs, and builds the grid columns by hand before filling
' the rows. The radio-button filters rebuild the rows from dtCKDs without querying again, and they
' reuse the columns created at load. Search selects matching rows in whatever the grid currently
' shows, and export writes those grid rows to a CSV file. product_id and batch_id must be assigned
' before the form loads, because the query reads them then.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Text

Public Class MOBatchReceiptMissingCkds
    '   === Propiedad ===
    '   ================================
    Public product_id As Integer
    Public batch_id As Integer

    '   === Load ===
    '   ================================
    Private Sub MOBatchReceiptMissingCkds_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        KeyPreview = True
        _GetReport()
    End Sub

    '   === Obtener Reporte ===
    '   ================================
    Private Sub _GetReport()
        ' Both integers are concatenated into the CALL text, so a value that was never assigned is
        ' sent as its default of 0.
        Dim sql As New MySqlCommand With {
            .CommandText = "CALL calcular_fabricables(" & product_id & "," & batch_id & ");"
        }

        Dim ds As DataSet = ModelMain._GetDataSet(sql, "ds_dataresult")
        ' The copy is taken before the empty check, so the filters always have a table to select
        ' from, even an empty one.
        dtCKDs = ds.Tables(0).Copy()

        ' On an empty result this returns before any grid column is created.
        If ds.Tables(0).Rows.Count <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MsgBox("Sin resultados en la búsqueda", MsgBoxStyle.Critical, "Sin resultados")
            Return
        End If

        Dim i As Integer = ds.Tables(0).Rows.Count
        Me.GroupBox2.Text = "Resultado: " & i & " registros"

        ' Configure DataGridView Columns
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.Columns.Clear()
        ' This creates seven text columns at indexes 0 to 6; inserting the checkbox at 0 shifts
        ' them to 1 to 7, which is why the setup below runs up to index 7.
        DataGridView1.ColumnCount = 7

        Dim chkCol As New DataGridViewCheckBoxColumn()
        chkCol.HeaderText = ""
        chkCol.Width = 25
        chkCol.Name = "chk"
        DataGridView1.Columns.Insert(0, chkCol)

        DataGridView1.Columns(1).Name = "ckd_id"
        DataGridView1.Columns(1).HeaderText = "ID CKD"
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridView1.Columns(1).ReadOnly = True

        DataGridView1.Columns(2).Name = "seller_sku_ckd"
        DataGridView1.Columns(2).HeaderText = "SKU CKD"
        DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(2).ReadOnly = True

        DataGridView1.Columns(3).Name = "requerido"
        DataGridView1.Columns(3).HeaderText = "Requerido"
        DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(3).ReadOnly = True

        DataGridView1.Columns(4).Name = "po_quantity"
        DataGridView1.Columns(4).HeaderText = "PO Qty"
        DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(4).ReadOnly = True

        DataGridView1.Columns(5).Name = "inv_disponible"
        DataGridView1.Columns(5).HeaderText = "Inv Disponible"
        DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(5).ReadOnly = True

        DataGridView1.Columns(6).Name = "total"
        DataGridView1.Columns(6).HeaderText = "Total Disponible"
        DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(6).ReadOnly = True

        DataGridView1.Columns(7).Name = "max_fabricable_parcial"
        DataGridView1.Columns(7).HeaderText = "Máx. Fabricable"
        DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridView1.Columns(7).ReadOnly = True

        ' Insert Data into Rows
        For r As Integer = 0 To i - 1
            With ds.Tables(0).Rows(r)
                Dim ckd_id As Integer = CInt(.Item("ckd_id"))
                Dim seller_sku_ckd As String = .Item("seller_sku_ckd").ToString()
                ' DBNull becomes 0, so a missing value shows as 0 rather than blank. requerido
                ' stays Decimal, while the others go through Convert.ToInt32, which rounds a
                ' fraction to the nearest even integer (a Decimal 2.5 becomes 2).
                Dim requerido As Decimal = If(IsDBNull(.Item("requerido")), 0, Convert.ToDecimal(.Item("requerido")))
                Dim po_quantity As Integer = If(IsDBNull(.Item("po_quantity")), 0, Convert.ToInt32(.Item("po_quantity")))
                Dim inv_disponible As Integer = If(IsDBNull(.Item("inv_disponible")), 0, Convert.ToInt32(.Item("inv_disponible")))
                Dim total As Integer = If(IsDBNull(.Item("total")), 0, Convert.ToInt32(.Item("total")))
                Dim max_fabricable_parcial As Integer = If(IsDBNull(.Item("max_fabricable_parcial")), 0, Convert.ToInt32(.Item("max_fabricable_parcial")))

                ' The value order must match the column indexes: the checkbox value False first,
                ' then the seven data columns in order.
                DataGridView1.Rows.Add(New Object() {
                    False, ckd_id, seller_sku_ckd, requerido,
                    po_quantity, inv_disponible, total, max_fabricable_parcial
                })
            End With
        Next

    End Sub

    '   === Evento Boton Buscar ===
    '   ================================
    Private Sub _SearchOnGrid()
        ' The term and each cell value are both lower-cased, so the substring match ignores case;
        ' for example, "abc" matches "ABC-12".
        Dim searchTerm As String = TxtSearch.Text.Trim().ToLower()
        If String.IsNullOrWhiteSpace(searchTerm) Then
            MessageBox.Show("Ingresa un término de búsqueda.", "Búsqueda", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim found As Boolean = False
        Dim firstFoundIndex As Integer = -1

        ' Clears the earlier selection so only rows matching this search stay selected.
        DataGridView1.ClearSelection()

        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.IsNewRow Then Continue For

            ' Only the CKD ID and SKU columns are searched; the checkbox column at 0 is skipped. Math.Min keeps
            ' the loop inside a grid with fewer columns, and with no columns it runs zero times.
            For i As Integer = 1 To Math.Min(2, DataGridView1.Columns.Count - 1)
                ' A cell whose Value is Nothing is treated as an empty string, so it never matches
                ' a non-blank term.
                Dim value As String = If(row.Cells(i).Value, "").ToString().ToLower()
                If value.Contains(searchTerm) Then
                    row.Selected = True
                    ' Only the first matching row is recorded, so the grid scrolls to the topmost
                    ' match. Exit For skips the row's remaining column once one column has
                    ' matched.
                    If Not found Then firstFoundIndex = row.Index
                    found = True
                    Exit For
                End If
            Next
        Next

        If found AndAlso firstFoundIndex >= 0 Then
            DataGridView1.FirstDisplayedScrollingRowIndex = firstFoundIndex
        Else
            MessageBox.Show("No se encontraron coincidencias.", "Búsqueda", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    '   === Evento TxtSearch KeyDown ===
    '   ================================
    Private Sub TxtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter runs the same search as the search button.
            _SearchOnGrid()
        End If
    End Sub

    '   === Evento Boton Buscar ===
    '   ================================
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        _SearchOnGrid()
    End Sub

    '   === Evento Boton Export to Excel ===
    '   ================================
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Verificar que hay datos para exportar
        If DataGridView1.Rows.Count = 0 Then
            ' The new-row placeholder is counted, so this check only catches a grid that has no
            ' rows at all.
            MessageBox.Show("No hay datos para exportar.", "Exportación", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Crear diálogo de guardado de archivo
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "CSV Files (*.csv)|*.csv"
        saveFileDialog.Title = "Guardar como archivo CSV"
        ' The default name carries a timestamp down to the second, so repeated exports get
        ' distinct default names.
        saveFileDialog.FileName = "reporte_faltantes_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".csv"

        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            Try
                ' Crear el archivo CSV
                Using writer As New StreamWriter(saveFileDialog.FileName, False, Encoding.UTF8)


                    'Escribir los nombres de las columnas (encabezados)
                    Dim headerRow As String = String.Join(",",
                                                       DataGridView1.Columns.Cast(Of DataGridViewColumn)() _
                                                       .Select(Function(c) """" & c.HeaderText.Replace("""", "") & """"))
                    ' The header row includes the checkbox column's empty header, so the first CSV
                    ' field is "". Double quotes inside header text are removed, not doubled.
                    writer.WriteLine(headerRow)

                    ' Escribe los datos de las filas
                    For Each row As DataGridViewRow In DataGridView1.Rows
                        If Not row.IsNewRow Then
                            ' Every cell is quoted, including the checkbox value. Embedded double
                            ' quotes are stripped, so a cell containing a"b is written as "ab".
                            ' Values use ToString under the current culture, so decimal separators
                            ' follow that culture.
                            Dim rowData As String = String.Join(",",
                                                              row.Cells.Cast(Of DataGridViewCell)() _
                                                              .Select(Function(cell)
                                                                          If cell.Value IsNot Nothing Then
                                                                              Return """" & cell.Value.ToString().Replace("""", "") & """"
                                                                          Else
                                                                              ' A Nothing cell is written as an empty quoted
                                                                              ' field, which keeps the column count the same on
                                                                              ' every line.
                                                                              Return """"""
                                                                          End If
                                                                      End Function))
                            writer.WriteLine(rowData)
                        End If
                    Next
                End Using

                ' Mensaje de éxito exportación reporte CSV
                MessageBox.Show("Exportación completada correctamente.", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                ' Any failure opening or writing the file lands here. The Using block has already
                ' closed the writer before this message is shown.
                MessageBox.Show("Error al exportar el archivo: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    '   ---- Mostrar Datos ----
    '   ================================
    Private Sub MostrarDatosFiltrados(Optional soloFaltantes As Boolean = False)
        ' Only the rows are cleared; the columns built by _GetReport are reused, so the values
        ' added below must follow the same order.
        DataGridView1.Rows.Clear()
        Dim filasFiltradas As DataRow()

        If soloFaltantes Then
            ' The filter keeps rows whose max_fabricable_parcial equals 0. A null in that column
            ' does not satisfy the comparison, even though the grid would display it as 0.
            filasFiltradas = dtCKDs.Select("max_fabricable_parcial = 0")
        Else
            ' Select with no filter expression returns every row of the cached table.
            filasFiltradas = dtCKDs.Select()
        End If

        For Each dr As DataRow In filasFiltradas
            DataGridView1.Rows.Add(New Object() {
            False,
            CInt(dr("ckd_id")),
            dr("seller_sku_ckd").ToString(),
            If(IsDBNull(dr("requerido")), 0D, Convert.ToDecimal(dr("requerido"))),
            If(IsDBNull(dr("po_quantity")), 0, Convert.ToInt32(dr("po_quantity"))),
            If(IsDBNull(dr("inv_disponible")), 0, Convert.ToInt32(dr("inv_disponible"))),
            If(IsDBNull(dr("total")), 0, Convert.ToInt32(dr("total"))),
            If(IsDBNull(dr("max_fabricable_parcial")), 0, Convert.ToInt32(dr("max_fabricable_parcial")))
        })
        Next

        ' The count reflects the filtered rows, not the full result loaded at startup.
        GroupBox2.Text = "Resultado: " & filasFiltradas.Length & " registros"
    End Sub

    '   === Filtrar Faltantes ===
    '   ================================
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' CheckedChanged fires for both the button being checked and the one being unchecked; this
        ' test lets only the newly checked button rebuild the grid.
        If RadioButton1.Checked Then
            MostrarDatosFiltrados(soloFaltantes:=True)
        End If
    End Sub

    '   === Filtrar Todos ===
    '   ================================
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        ' Same guard as RadioButton1, so switching between the two filters rebuilds the grid only
        ' once.
        If RadioButton2.Checked Then
            MostrarDatosFiltrados(soloFaltantes:=False)
        End If
    End Sub

    '   === Variables Globales ===
    '   ================================
    Private dtCKDs As DataTable

End Class
