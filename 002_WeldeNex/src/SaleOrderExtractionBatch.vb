' Loads a comma-separated file chosen by the user into the grid. For each row it adds the quantity
' stored for that product at the named location, and labels the row "Sin Stock" or "OK". Button2
' is shown only after a load completes without an exception, and it is hidden again on failure.
' When clicked, it walks the grid rows, calls SP_NewExtraction for each one, and logs the row
' together with the procedure's scalar result in extracciones_csv. The grid is the only state the
' two handlers share, so the file's header row must supply the column names Button2 reads.
Imports MerchantBLLWPF
Imports MySql.Data.MySqlClient
Public Class SaleOrderExtractionBatch
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Limpiar el DataGridView
            DataGridView1.Rows.Clear()
            ' Columns are rebuilt from each file's own header row, so they are cleared as well;
            ' otherwise a second load would append duplicate columns.
            DataGridView1.Columns.Clear()

            ' Configurar OpenFileDialog
            OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            OpenFileDialog1.Filter = "Archivos CSV (*.csv)|*.csv"
            OpenFileDialog1.FileName = String.Empty
            OpenFileDialog1.RestoreDirectory = True

            ' Mostrar el cuadro de diálogo y verificar si el usuario seleccionó un archivo
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim filePath As String = OpenFileDialog1.FileName

                ' Leer el archivo CSV
                Using parser As New FileIO.TextFieldParser(filePath)
                    parser.TextFieldType = FileIO.FieldType.Delimited
                    parser.SetDelimiters(",")

                    ' Leer encabezados y agregarlos al DataGridView
                    Dim headers() As String = parser.ReadFields()
                    For Each header As String In headers
                        DataGridView1.Columns.Add(header, header)
                    Next

                    ' Agrega columnas adicionales
                    DataGridView1.Columns.Add("inventario_disponible", "Inventario Disponible")
                    DataGridView1.Columns.Add("advertencia", "Advertencia")

                    ' Leer las filas restantes y agregarlas al DataGridView
                    While Not parser.EndOfData
                        Dim currentRow() As String = parser.ReadFields()
                        ' Rows.Add fills cells in column order from the array and returns the new
                        ' row's index, which is used to address that row below.
                        Dim newRow As Integer = DataGridView1.Rows.Add(currentRow)

                        ' Aquí se asume que la primera columna es SKU y la quinta es CONTENEDOR
                        Dim sku As Integer = Convert.ToInt32(currentRow(0)) ' Primera columna
                        Dim contenedor As String = currentRow(4) ' Quinta columna
                        Dim cantidadSolicitada As Integer = Convert.ToInt32(currentRow(7)) ' Columna de cantidad solicitada

                        ' Obtener la cantidad disponible
                        Dim cantidadDisponible As Integer = ObtenerCantidadDisponible(sku, contenedor)

                        ' Asignar la cantidad disponible a la nueva columna
                        DataGridView1.Rows(newRow).Cells("inventario_disponible").Value = cantidadDisponible

                        ' Asignar advertencia si la cantidad disponible es menor que la solicitada
                        If cantidadDisponible < cantidadSolicitada Then
                            DataGridView1.Rows(newRow).Cells("advertencia").Value = "Sin Stock"
                        Else
                            DataGridView1.Rows(newRow).Cells("advertencia").Value = "OK"
                        End If
                    End While
                End Using
                Button2.Visible = True
            End If
        Catch ex As Exception
            MsgBox("Ocurrio un error: " & ex.Message)
            ' Hides the save button so that a partly loaded grid cannot be saved.
            Button2.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the quantity held for the product at the location whose name matches the container
    ''' value. The result comes from ModelMain._execScalar and is assigned to an Integer.
    ''' </summary>
    Private Function ObtenerCantidadDisponible(sku As Integer, contenedor As String) As Integer
        Dim cantidadDisponible As Integer = 0
        Dim cmd As New MySqlCommand
        cmd.CommandText = "SELECT 
	                            pl.quantity
                            FROM product_location as pl
                            INNER JOIN location as l on l.location_id = pl.location_id
                            WHERE l.location_name = @contenedor AND pl.product_id = @sku;"
        cmd.Parameters.AddWithValue("@contenedor", contenedor)
        cmd.Parameters.AddWithValue("@sku", sku.ToString())
        cantidadDisponible = ModelMain._execScalar(cmd)

        Return cantidadDisponible
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim resp As Integer
            ' Rows are processed in grid order, with two database calls per row. An exception on
            ' any row ends the loop: earlier rows remain written, and the success message is
            ' skipped.
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' Skips the grid's blank placeholder row used for entering new rows.
                If Not row.IsNewRow Then
                    ' Cells are read by header name, so the file must contain SKU, ALMACEN,
                    ' CONTENEDOR, PEDIMENTO and CANTIDAD as exact headers.
                    Dim sku As Integer = Convert.ToInt32(row.Cells("SKU").Value)
                    Dim almacen As String = row.Cells("ALMACEN").Value.ToString()
                    Dim contenedor As String = row.Cells("CONTENEDOR").Value.ToString()
                    Dim pedimento As String = row.Cells("PEDIMENTO").Value.ToString()
                    Dim cantidad As Integer = Convert.ToInt32(row.Cells("CANTIDAD").Value)
                    Dim inventarioDisponible As Integer = Convert.ToInt32(row.Cells("inventario_disponible").Value)
                    Dim advertencia As String = row.Cells("advertencia").Value.ToString()

                    ' Utiliza parámetros en lugar de concatenar cadenas
                    Dim cmd As New MySqlCommand
                    cmd.CommandText = "CALL SP_NewExtraction(@contenedor, @pedimento, @almacen, @sku, @cantidad, @usuario)"
                    cmd.Parameters.AddWithValue("@contenedor", contenedor)
                    cmd.Parameters.AddWithValue("@pedimento", pedimento)
                    cmd.Parameters.AddWithValue("@almacen", almacen)
                    cmd.Parameters.AddWithValue("@sku", sku.ToString())
                    cmd.Parameters.AddWithValue("@cantidad", cantidad.ToString())
                    ' The user id is taken from the text of a label on the MDI parent form.
                    cmd.Parameters.AddWithValue("@usuario", MDIParent1.UserID_lbl.Text)
                    ' The procedure's scalar result is kept in resp and stored below as
                    ' sale_order_id.
                    resp = ModelMain._execScalar(cmd)
                    Dim cmd2 As New MySqlCommand
                    ' Every grid row is logged, including rows marked "Sin Stock", and NOW()
                    ' records the database server's time.
                    cmd2.CommandText = "INSERT INTO extracciones_csv (product_id, warehouse_name, contenedor, pedimento, quantity_requested, quantity_instock, date_created,sale_order_id,advertencia) " &
                   "VALUES (@sku, @almacen, @contenedor, @pedimento, @cantidad, @inventarioDisponible , NOW(), @resp, @advertencia)"
                    cmd2.Parameters.AddWithValue("@sku", sku)
                    cmd2.Parameters.AddWithValue("@almacen", almacen)
                    cmd2.Parameters.AddWithValue("@contenedor", contenedor)
                    cmd2.Parameters.AddWithValue("@pedimento", pedimento)
                    cmd2.Parameters.AddWithValue("@cantidad", cantidad)
                    cmd2.Parameters.AddWithValue("@inventarioDisponible", inventarioDisponible)
                    cmd2.Parameters.AddWithValue("@resp", resp)
                    cmd2.Parameters.AddWithValue("@advertencia", advertencia)
                    ModelMain._InsertUpdateData(cmd2)
                End If
            Next
            MsgBox("Datos guardados en extracciones_csv correctamente.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("Ocurrió un error al guardar los datos: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
