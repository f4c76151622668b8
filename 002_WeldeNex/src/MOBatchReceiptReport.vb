' Shows one manufacturing batch's receipt report in a grid and writes confirmed received
' quantities back to the purchase order detail table. On load, a stored procedure fills the grid,
' and a second query fills a list box with the batch's purchase order references. Picking entries
' in the list shows or hides the per-container "po_" columns. The report must load before the list
' is filled, so the filter has columns to work on. Editing is limited to "po_" cells, and each
' accepted edit becomes an UPDATE. Search, CSV export and copy with headers all work on the grid's
' contents.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.IO


Public Class MOBatchReceiptReport
    ''' <summary>
    ''' Batch whose report is shown. It is read in Load by both queries, so it has to be set before
    ''' the form is shown.
    ''' </summary>
    Public batch_id As Integer
    ''' <summary>
    ''' Detached copy of the first result table, taken when the report loads successfully.
    ''' </summary>
    Private originalTable As DataTable
    Private Sub MOBatchReceiptReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        ' The report loads first so that the list filling below, and the filter it enables, find a
        ' bound grid with columns.
        _GetReport()
        _GetPurchaseOrderList()
    End Sub
    Private Sub _GetPurchaseOrderList()
        LsbContenedores.Items.Clear()
        Dim string_query As String = "SELECT '--TODOS--' as reference UNION SELECT poh.reference FROM manufacture_receipt_purchase_orders AS mrpo " &
                                      "INNER JOIN purchase_order_header AS poh ON poh.purchase_order_id = mrpo.purchase_order_id " &
                                      "WHERE mrpo.batch_id = " & batch_id
        Dim cmd As New MySqlCommand(string_query)
        Dim ds As DataSet = ModelMain._GetDataSet(cmd, "po_refs")
        If ds.Tables.Count > 0 Then
            For Each po_ref As DataRow In ds.Tables(0).Rows
                LsbContenedores.Items.Add(po_ref("reference").ToString())
            Next
        End If

        If LsbContenedores.Items.Count > 0 Then
            LsbContenedores.SelectedIndex = 0
        End If
        ' Set only after the list is filled and its first item selected, so the
        ' SelectedIndexChanged handler applies the filter only once this routine has finished.
        LblFlag.Text = 1
    End Sub
    ''' <summary>
    ''' Column names are read as "po_&lt;container&gt;_&lt;order id&gt;". For example, "po_ABC_12"
    ''' splits into "po", "ABC", "12", and is visible only when "abc" matches a selected entry after
    ''' trimming and lowercasing. Columns without the "po_" prefix are never touched.
    ''' </summary>
    Private Sub AplicarFiltroDeContenedores()
        If DataGridView1.DataSource Is Nothing Then
            Return
        End If

        If LsbContenedores.SelectedItems.Count = 0 Then Return

        For Each item In LsbContenedores.SelectedItems
            If item.ToString().Trim().ToLower() = "--todos--" Then
                For Each col As DataGridViewColumn In DataGridView1.Columns
                    If col.Name.StartsWith("po_") Then
                        col.Visible = True
                    End If
                Next
                Exit Sub
            End If
        Next

        Dim contenedoresSeleccionados As New List(Of String)
        For Each item In LsbContenedores.SelectedItems
            contenedoresSeleccionados.Add(item.ToString().Trim().ToLower())
        Next

        For Each col As DataGridViewColumn In DataGridView1.Columns
            If col.Name.StartsWith("po_") Then
                Dim parts = col.Name.Split("_"c)
                ' Names with fewer than three parts cannot carry a container, so they are hidden
                ' whenever a specific filter is active. A container name with its own underscore
                ' matches only on its first segment.
                If parts.Length < 3 Then
                    col.Visible = False
                Else
                    Dim contenedorNombre = parts(1).Trim().ToLower()
                    col.Visible = contenedoresSeleccionados.Contains(contenedorNombre)
                End If
            End If
        Next
    End Sub
    Private Sub _GetReport()
        Try
            Dim cmd As New MySqlCommand()
            ' Only the first result set of the procedure is used. If it is empty, the grid stays
            ' unbound and the container filter returns early.
            cmd.CommandText = "CALL SP_MO_plan_receipt_bom_and_po(" & batch_id & ");"
            Dim ds As DataSet = ModelMain._GetDataSet(cmd, "ds_dataresult")

            If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
                MessageBox.Show("No se encontraron resultados para el batch.", "Sin datos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            originalTable = ds.Tables(0).Copy()
            DataGridView1.DataSource = ds.Tables(0)

            GroupBox2.Text = "Resultado: " & ds.Tables(0).Rows.Count & " registros"

            For Each col As DataGridViewColumn In DataGridView1.Columns
                col.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Next

            ' ElseIf order matters: a "po_" or "req_" column whose name also contains "total" gets
            ' only the yellow or green colour, not the bold styling.
            For Each col As DataGridViewColumn In DataGridView1.Columns
                If col.Name.StartsWith("po_") Then
                    col.DefaultCellStyle.BackColor = Color.LightYellow
                ElseIf col.Name.StartsWith("req_") Then
                    col.DefaultCellStyle.BackColor = Color.LightGreen
                ElseIf col.Name.Contains("total") Or col.Name.Contains("diferencia") Then
                    col.DefaultCellStyle.Font = New Font(DataGridView1.Font, FontStyle.Bold)
                    col.DefaultCellStyle.BackColor = Color.LightSteelBlue
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al obtener el reporte: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The placeholder new row, if the grid shows one, counts here. It is skipped in the row
        ' loop below.
        If DataGridView1.Rows.Count = 0 Then
            MessageBox.Show("No hay datos para exportar.", "Exportación", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim sfd As New SaveFileDialog()
        sfd.Filter = "CSV Files (*.csv)|*.csv"
        sfd.Title = "Guardar como archivo CSV"
        sfd.FileName = "reporte_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".csv"

        If sfd.ShowDialog() = DialogResult.OK Then
            Try
                ' Encoding.UTF8 writes a byte order mark, and the False argument overwrites any
                ' existing file.
                Using writer As New StreamWriter(sfd.FileName, False, System.Text.Encoding.UTF8)

                    ' Every column and cell is written, including columns hidden by the container
                    ' filter. Embedded double quotes are removed rather than doubled, and each
                    ' value is wrapped in quotes. A null cell becomes "".
                    Dim encabezados = String.Join(",", DataGridView1.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) $"""{c.HeaderText.Replace("""", "")}"""))
                    writer.WriteLine(encabezados)

                    For Each row As DataGridViewRow In DataGridView1.Rows
                        If Not row.IsNewRow Then
                            Dim linea = String.Join(",", row.Cells.Cast(Of DataGridViewCell)().Select(Function(cell)
                                                                                                          Return If(cell.Value IsNot Nothing, $"""{cell.Value.ToString().Replace("""", "")}""", """""")
                                                                                                      End Function))
                            writer.WriteLine(linea)
                        End If
                    Next
                End Using

                MessageBox.Show("Exportación completada correctamente.", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al exportar el archivo: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        _SearchOnGrid()
    End Sub
    Private Sub TxtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            _SearchOnGrid()
        End If
    End Sub
    ''' <summary>
    ''' Case-insensitive substring search over the first three columns only. For example, "ab"
    ''' matches "CAB-7". Every matching row is selected, and the grid scrolls to the first match.
    ''' </summary>
    Private Sub _SearchOnGrid()
        Dim TextToSearch As String = TxtSearch.Text.Trim().ToLower()

        If String.IsNullOrWhiteSpace(TextToSearch) Then
            MessageBox.Show("Ingresa un término de búsqueda.", "Búsqueda", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim encontrado As Boolean = False
        Dim indexScroll As Integer = -1

        DataGridView1.ClearSelection()

        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.IsNewRow Then Continue For

            ' Math.Min keeps the range inside grids with fewer than three columns. With no
            ' columns, the range 0 To -1 runs no iterations.
            For colIndex = 0 To Math.Min(2, DataGridView1.Columns.Count - 1)
                Dim cellValue As String = If(row.Cells(colIndex).Value, "").ToString().ToLower()

                If cellValue.Contains(TextToSearch) Then
                    row.Selected = True
                    If Not encontrado Then indexScroll = row.Index
                    encontrado = True
                    ' One matching cell is enough for a row, so the remaining columns of that row
                    ' are skipped.
                    Exit For
                End If
            Next
        Next

        If encontrado AndAlso indexScroll >= 0 Then
            DataGridView1.FirstDisplayedScrollingRowIndex = indexScroll
        Else
            MessageBox.Show("No se encontraron coincidencias.", "Búsqueda", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub MOBatchReceiptReport_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    End Sub
    ''' <summary>
    ''' Builds tab-separated text for the clipboard: a header line of the distinct selected columns
    ''' in index order, then one line per row that has any selected cell. Each line carries every
    ''' selected column, so unselected cells inside that rectangle are copied too. Every value is
    ''' followed by a tab, including the last one.
    ''' </summary>
    Private Sub CopiarCeldasConEncabezado()
        If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) = 0 Then Exit Sub
        Dim result As New System.Text.StringBuilder()

        Dim selectedColumns = DataGridView1.SelectedCells.Cast(Of DataGridViewCell)().Select(Function(c) c.ColumnIndex).Distinct().OrderBy(Function(i) i).ToList()
        Dim selectedRows = DataGridView1.SelectedCells.Cast(Of DataGridViewCell)().GroupBy(Function(c) c.RowIndex).OrderBy(Function(g) g.Key)

        For Each colIndex In selectedColumns
            result.Append(DataGridView1.Columns(colIndex).HeaderText & vbTab)
        Next
        result.AppendLine()
        For Each gRow In selectedRows
            Dim row As DataGridViewRow = DataGridView1.Rows(gRow.Key)
            For Each colIndex In selectedColumns
                Dim cell = row.Cells(colIndex)
                result.Append(cell.Value?.ToString() & vbTab)
            Next
            result.AppendLine()
        Next

        Clipboard.SetText(result.ToString())
    End Sub
    Private Sub LsbContenedores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LsbContenedores.SelectedIndexChanged
        ' The flag is raised only at the end of the list fill, so selection changes made while the
        ' list is loading do not run the filter.
        If LblFlag.Text = 1 Then
            AplicarFiltroDeContenedores()
        End If
    End Sub
    Private Sub DataGridView1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        Dim colName As String = DataGridView1.Columns(e.ColumnIndex).Name
        ' Only purchase order quantity columns may be edited. All other cells cancel the edit
        ' before it starts.
        If Not colName.StartsWith("po_") Then
            e.Cancel = True
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' Guards against header clicks (negative indexes) and against edits that somehow reach
        ' columns other than "po_" ones.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim colName As String = DataGridView1.Columns(e.ColumnIndex).Name
        If Not colName.StartsWith("po_") Then Exit Sub
        Dim parts As String() = colName.Split("_"c)
        If parts.Length < 3 Then
            MessageBox.Show("Formato de columna inválido: " & colName, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim row As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
        Dim contenedor As String = parts(1)
        ' The third name segment is the purchase order id, and the row's ckd_id cell is used as
        ' the product id. For example, column "po_C1_45" on a row with ckd_id 300 and input "12"
        ' updates quantity_rec to 12 for product 300 on order 45.
        Dim purchase_order_id As String = parts(2)
        Dim ckdId As Integer = Convert.ToInt32(row.Cells("ckd_id").Value)
        Dim cell As DataGridViewCell = row.Cells(e.ColumnIndex)
        Dim userInput As String = If(cell.Value IsNot Nothing, cell.Value.ToString().Trim(), "")
        Dim cantidadConfirmada As Integer
        ' Zero is accepted as well as positive integers. A confirmation box is shown before the
        ' update is sent.
        If Integer.TryParse(userInput, cantidadConfirmada) AndAlso cantidadConfirmada >= 0 Then
            MessageBox.Show($"Contenedor: {contenedor}" & vbCrLf &
                        $"Orden de Compra: {purchase_order_id}" & vbCrLf &
                        $"CKD_ID: {ckdId}" & vbCrLf &
                        $"Cantidad confirmada: {cantidadConfirmada.ToString()}",
                        "Cantidad confirmada", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim cmd As New MySqlCommand()
            cmd.CommandText = "UPDATE purchase_order_detail SET quantity_rec = @quantity_rec WHERE product_id = @product_id AND purchase_order_id = @purchase_order_id;"
            cmd.Parameters.AddWithValue("@quantity_rec", cantidadConfirmada.ToString())
            cmd.Parameters.AddWithValue("@product_id", ckdId.ToString())
            cmd.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
            ModelMain._InsertUpdateData(cmd)
        Else
            MessageBox.Show("Por favor ingresa un número entero positivo.", "Entrada inválida", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Invalid input is replaced with 0 in the grid only. No database write happens on this
            ' path.
            cell.Value = 0
        End If
    End Sub

End Class
