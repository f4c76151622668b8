' Lets the user choose a warehouse, list its storage locations in a grid with a checkbox column,
' and apply one action to every checked row. Load fills the warehouse combo with a placeholder
' plus warehouses of type 4. The search button passes the chosen id to
' LoadDataGridViewLocationList, which rebuilds the grid columns and binds the query result.
' Button2 then walks the checked rows and either runs one parameterized UPDATE per row or queues
' location names, printing each queued name after the loop through _PrintLocationLabel. Button2
' and the select-all links look cells up by the column names set in LoadDataGridViewLocationList,
' so they see rows only after a search has bound data.
Imports System.IO
Imports System.Text
Imports MySql.Data.MySqlClient

Public Class LocationListfrm

    Private Sub LocationListfrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts the form with the third radio button selected; its handler has an empty body, so
        ' this has no further effect here.
        RadioButton3.Checked = True
        Dim cmd As New MySqlCommand
        ' The UNION puts a placeholder row with id 0 first, so the combo can show a prompt instead
        ' of a real warehouse; that 0 is passed on unchanged if the user searches without
        ' choosing.
        cmd.CommandText = "SELECT 0 as 'warehouse_id', '--Elija una opcion--' as 'warehouse_name' UNION SELECT
	                            warehouse_id,
	                            warehouse_name
                            FROM
	                            warehouse
	                            WHERE warehouse_type_id = 4;"
        Dim ds As DataSet = _GetDataSet(cmd, "ds_warehouse_list")

        ' Se añade la consulta resultante al ComboBox
        With Me.WarehouseIDCb
            .DataSource = ds.Tables(0)
            .DisplayMember = "warehouse_name"
            .ValueMember = "warehouse_id"
            ' Index 0 is the placeholder row, because the UNION lists it first.
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on every search and binds the rows of mu_v_locationinfo for
    ''' the given warehouse id, or leaves the grid empty and reports that nothing was found.
    ''' </summary>
    Sub LoadDataGridViewLocationList(warehouse_id As String)

        Dim cmd As MySqlCommand = New MySqlCommand()
        ' Clearing the columns and unbinding first keeps repeated searches from stacking a second
        ' set of columns onto the grid.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        cmd.CommandText = "SELECT * FROM mu_v_locationinfo WHERE warehouse_id = @warehouse_id ORDER BY warehouse_name,pasillo, x, y, z"
        ' The id travels as a parameter rather than being joined into the SQL text.
        cmd.Parameters.AddWithValue("@warehouse_id", warehouse_id)
        Dim ds_LocationList = _GetDataSet(cmd, "ds_locationlist")

        Dim resultCounter As Integer = ds_LocationList.Tables(0).Rows.Count

        If resultCounter > 0 Then
            GroupBox2.Text = "Resultado: " + CStr(resultCounter) + " registros"
            ' With generation off, only the columns defined below appear, each bound by
            ' DataPropertyName to the result column of the same name.
            DataGridView1.AutoGenerateColumns = False
            ' This creates 13 text columns at indexes 0 to 12; inserting the checkbox column at 0
            ' shifts them to 1 to 13, which is why the mappings below start at index 1.
            DataGridView1.ColumnCount = 13

            Dim chkDb As New DataGridViewCheckBoxColumn

            chkDb.HeaderText = ""
            chkDb.Width = 25
            ' Button2 and both link handlers find the checkbox cell by the name "chk".
            chkDb.Name = "chk"
            DataGridView1.Columns.Insert(0, chkDb)
            DataGridView1.Columns(1).Name = "location_id"
            DataGridView1.Columns(1).HeaderText = "ID"
            DataGridView1.Columns(1).DataPropertyName = "location_id"
            DataGridView1.Columns(2).Name = "location_type_name"
            DataGridView1.Columns(2).HeaderText = "Tipo"
            DataGridView1.Columns(2).DataPropertyName = "location_type_name"
            DataGridView1.Columns(3).Name = "warehouse_name"
            DataGridView1.Columns(3).HeaderText = "WHNombre"
            DataGridView1.Columns(3).DataPropertyName = "warehouse_name"
            DataGridView1.Columns(4).Name = "reference"
            DataGridView1.Columns(4).HeaderText = "WHReferencia"
            DataGridView1.Columns(4).DataPropertyName = "reference"
            DataGridView1.Columns(5).Name = "location_name"
            DataGridView1.Columns(5).HeaderText = "NombreUbicacion"
            DataGridView1.Columns(5).DataPropertyName = "location_name"
            DataGridView1.Columns(6).Name = "is_scrap"
            DataGridView1.Columns(6).HeaderText = "Scrap"
            DataGridView1.Columns(6).DataPropertyName = "is_scrap"
            DataGridView1.Columns(7).Name = "is_return"
            DataGridView1.Columns(7).HeaderText = "Return"
            DataGridView1.Columns(7).DataPropertyName = "is_return"
            DataGridView1.Columns(8).Name = "pasillo"
            DataGridView1.Columns(8).HeaderText = "Pasillo"
            DataGridView1.Columns(8).DataPropertyName = "pasillo"
            DataGridView1.Columns(9).Name = "x"
            DataGridView1.Columns(9).HeaderText = "X"
            DataGridView1.Columns(9).DataPropertyName = "x"
            DataGridView1.Columns(10).Name = "y"
            DataGridView1.Columns(10).HeaderText = "Y"
            DataGridView1.Columns(10).DataPropertyName = "y"
            DataGridView1.Columns(11).Name = "z"
            DataGridView1.Columns(11).HeaderText = "Z"
            DataGridView1.Columns(11).DataPropertyName = "z"
            DataGridView1.Columns(12).Name = "barcode"
            DataGridView1.Columns(12).HeaderText = "CodigoBarra"
            DataGridView1.Columns(12).DataPropertyName = "barcode"
            DataGridView1.Columns(13).Name = "active"
            DataGridView1.Columns(13).HeaderText = "Activo"
            DataGridView1.Columns(13).DataPropertyName = "active"
            DataGridView1.DataSource = ds_LocationList.Tables(0)
            DataGridView1.AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
        Else
            ' The grid was already cleared at the top, so on an empty result it stays empty.
            GroupBox2.Text = "Resultado: 0"
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The combo's ValueMember is warehouse_id, so this is the id as text; for the placeholder
        ' it is "0".
        Dim warehouse_id As String = WarehouseIDCb.SelectedValue.ToString
        LoadDataGridViewLocationList(warehouse_id)
    End Sub

    ''' <summary>
    ''' Applies the action chosen in ActionCB to every row whose checkbox is ticked. Update actions
    ''' run one statement per checked row. Printing gathers names first and prints after the loop,
    ''' so the printer dialog is shown only once.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim update As New MySqlCommand
        Dim action As String = CStr(ActionCB.SelectedItem)
        Dim location_id As String
        Dim location_name As String
        Dim location_scrap As String
        Dim location_return As String
        Dim location_pasillo As String
        Dim location_x As String
        Dim location_y As String
        Dim location_z As String

        ' Rejects both an empty selection and any item of three characters or fewer; Len of
        ' Nothing is 0, so the non-short-circuit Or still shows the message without failing.
        If IsNothing(action) Or Len(action) <= 3 Then
            MsgBox("Seleccione una acción", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        ' 1. INICIALIZAR CONTADORES Y COLA DE IMPRESIÓN
        Dim successCount As Integer = 0
        Dim failCount As Integer = 0
        Dim printQueue As New List(Of String)

        'Loop the datagridview and check if the checkbox field is checked.
        For r As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1

            'Store the DataGridView Checkbox column value in a boolean variable.
            Dim chkBoxvalue As Boolean = DataGridView1.Rows(r).Cells("chk").Value
            ' A checkbox cell the user never touched holds Nothing, which converts to False, so
            ' such rows are skipped.
            If chkBoxvalue Then 'Here if checkbox cell value is True then Execute below code.

                location_id = DataGridView1.Rows(r).Cells("location_id").Value
                location_name = DataGridView1.Rows(r).Cells("location_name").Value
                location_scrap = DataGridView1.Rows(r).Cells("is_scrap").Value
                location_return = DataGridView1.Rows(r).Cells("is_return").Value
                location_pasillo = DataGridView1.Rows(r).Cells("pasillo").Value
                location_x = DataGridView1.Rows(r).Cells("x").Value
                location_y = DataGridView1.Rows(r).Cells("y").Value
                location_z = DataGridView1.Rows(r).Cells("z").Value

                Select Case action
                    Case "Actualizar"

                        ' Takes its values from the grid cells, so any edits the user made in
                        ' those cells are written back for that location_id.
                        update.CommandText = "UPDATE location SET location_name = @location_name,is_scrap = @is_scrap, is_return = @is_return, x = @x, y = @y, z = @z WHERE location_id = @location_id"

                        'this handles and protects your app from sql injection
                        update.Parameters.AddWithValue("@location_id", ((location_id)))
                        update.Parameters.AddWithValue("@location_name", ((location_name)))
                        update.Parameters.AddWithValue("@is_scrap", ((location_scrap)))
                        update.Parameters.AddWithValue("@is_return", ((location_return)))
                        update.Parameters.AddWithValue("@x", ((location_x)))
                        update.Parameters.AddWithValue("@y", ((location_y)))
                        update.Parameters.AddWithValue("@z", ((location_z)))
                        ' Each checked row runs its own statement; the same command object is
                        ' reused for every row.
                        _InsertUpdateData(update)

                        ' The parameters are cleared after each execution because the command is
                        ' reused; otherwise the next row would add a second parameter with the
                        ' same name.
                        update.Parameters.Clear()

                    Case "Activar"

                        update.CommandText = "UPDATE location SET active = 1 WHERE location_id = @location_id"

                        'this handles and protects your app from sql injection
                        update.Parameters.AddWithValue("@location_id", ((location_id)))
                        _InsertUpdateData(update)

                        update.Parameters.Clear()

                    Case "Desactivar"

                        update.CommandText = "UPDATE location SET active = 0 WHERE location_id = @location_id"

                        'this handles and protects your app from sql injection
                        update.Parameters.AddWithValue("@location_id", ((location_id)))
                        _InsertUpdateData(update)

                        update.Parameters.Clear()

                    Case "ImprimirEtiqueta"
                        ' No imprimir aquí. Añadir nombre a la cola.
                        Try
                            ' A row whose name cannot be read is written to debug output and left
                            ' out of the queue, so it is neither printed nor counted.
                            printQueue.Add(System.Convert.ToString(DataGridView1.Rows(r).Cells("location_name").Value))
                        Catch ex As Exception
                            ' Registrar error si el nombre no se puede leer
                            Debug.WriteLine("Error en fila " & r & ": " & ex.Message)
                        End Try
                End Select
            End If
        Next r

        ' 2. LÓGICA DE IMPRESIÓN (si se seleccionó "ImprimirEtiqueta")
        If printQueue.Count > 0 Then
            Dim selectedPrinterName As String = Nothing
            ' Seleccionamos la impresora UNA SOLA VEZ antes de empezar a imprimir
            Using pd As New PrintDialog()
                pd.UseEXDialog = True
                ' Cancelling leaves the whole handler, so no labels are printed and the summary
                ' message is not shown.
                If Not pd.ShowDialog(Me) = DialogResult.OK Then
                    ' Si el usuario cancela el diálogo, salimos del proceso de impresión
                    Exit Sub
                End If
                selectedPrinterName = pd.PrinterSettings.PrinterName
            End Using

            ' Iniciar la impresión masiva
            For Each locationName As String In printQueue
                ' One failed label does not stop the rest; it is counted and logged, and the loop
                ' moves on to the next name.
                Try
                    _PrintLocationLabel(locationName, selectedPrinterName)
                    successCount += 1
                Catch ex As Exception
                    failCount += 1
                    ' Registrar el error detallado de impresión
                    LogPrintError(ex, selectedPrinterName, $"Etiqueta: {locationName}", locationName)
                End Try
            Next
        End If

        ' 3. MENSAJE FINAL CON RESUMEN
        Dim message As String = "Proceso completado." & vbCrLf
        ' Counts are reported only for printing. For example, five queued names with one failed
        ' send show 4 successes and 1 error; update actions show only the completion line.
        If action = "ImprimirEtiqueta" Then
            message &= $"Impresiones exitosas: {successCount}" & vbCrLf & $"Errores de impresión: {failCount}"
        End If

        MsgBox(message, MsgBoxStyle.Information, "Listo")

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Opens the location form modally; this handler does not reload the grid afterwards.
        LocationFormfrm.ShowDialog()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Ticks every row's checkbox, so the next Button2 action applies to all listed locations.
        For r As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
            DataGridView1.Rows(r).Cells("chk").Value = True
        Next r
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Unticks every row, so Button2 then finds nothing to act on.
        For r As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
            DataGridView1.Rows(r).Cells("chk").Value = False
        Next r
    End Sub

    ''' <summary>
    ''' Builds one ZPL label for the location and sends it raw to the named printer. Send failures
    ''' are logged here and raised, so the caller counts them.
    ''' </summary>
    Private Sub _PrintLocationLabel(var_location_name As String, printerName As String)
        ' Definir el salto de línea estándar para ZPL
        Dim newLine As String = vbNewLine
        ' Builds the ZPL as two formats in one string: a setup block closed by its own ^XZ, then
        ' the label format.
        Dim sbZPLString As New System.Text.StringBuilder()

        ' Se inicia con el comando ZPL de configuración y el inicio de formato.
        sbZPLString.Append("^XA~TA000~JSN^LT0^MNW^MTD^PON^PMN^LH0,0^JMA^PR2,2~SD30^JUS^LRN^CI0^XZ").Append(newLine)
        sbZPLString.Append("^XA").Append(newLine)
        sbZPLString.Append("^MMT").Append(newLine)
        sbZPLString.Append("^PW799").Append(newLine)
        sbZPLString.Append("^LL0400").Append(newLine)
        sbZPLString.Append("^LS0").Append(newLine)

        ' Construcción de la etiqueta
        sbZPLString.Append("^BY3,2,152^FT193,230^BCN,,Y,N").Append(newLine)
        ' The location name is the field data of the ^BC barcode; the next line prints the same
        ' name again as a text field, so the barcode and its readable text always match.
        sbZPLString.Append("^FD").Append(var_location_name).Append("^FS").Append(newLine)
        sbZPLString.Append("^FT115,300^A0N,40,40^FH\^FD").Append(var_location_name).Append("^FS").Append(newLine)
        sbZPLString.Append("^FT75,285").Append(newLine)
        sbZPLString.Append("^PQ1,0,1,Y^XZ")

        ' ----------------------------------------------------
        ' Lógica de envío RAW a impresora
        ' ----------------------------------------------------
        Dim success As Boolean = False
        Try
            ' Convertir la secuencia de comandos ZPL a una cadena
            Dim zplContent As String = sbZPLString.ToString()

            ' Enviar la cadena ZPL a la impresora seleccionada.
            success = RawPrinterHelper.SendStringToPrinter(printerName, zplContent)

            ' A False result is turned into an exception so that it reaches the same Catch as a
            ' thrown send error, and from there the caller's failure count.
            If Not success Then
                ' Si no lanzó excepción pero devolvió False
                Throw New Exception("WritePrinter devolvió False.")
            End If
        Catch ex As Exception
            ' Captura de excepción si falla el envío a la impresora.
            LogPrintError(ex, printerName, sbZPLString.ToString(), var_location_name)
            ' Rethrowing with a bare Throw keeps the original stack trace for the caller's own log
            ' entry.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Appends one error record to a text file and swallows any error of its own, so a logging
    ''' problem can never escape from inside the print loop's Catch.
    ''' </summary>
    Private Sub LogPrintError(ex As Exception, printerName As String, zpl As String, locationName As String)
        Try
            ' The path starts with a backslash but has no drive, so on Windows it resolves against
            ' the root of the current drive.
            Dim logFolder As String = "\MerchantExportRALVENOR"
            If Not Directory.Exists(logFolder) Then
                Directory.CreateDirectory(logFolder)
            End If
            Dim timeNow As DateTime = DateTime.Now
            ' The name holds month, day, minute and second only. For example, 3 March at 14:05:09
            ' gives errorlog_PrintLocationLabel_3_3-5-9.txt. Errors sharing that stamp are appended to
            ' the same file.
            Dim logFileName As String = $"errorlog_PrintLocationLabel_{timeNow.Month}_{timeNow.Day}-{timeNow.Minute}-{timeNow.Second}.txt"
            Dim logFile As String = Path.Combine(logFolder, logFileName)
            ' AppendText creates the file if it is missing; otherwise the record is added after
            ' what is already there.
            Using sw As StreamWriter = File.AppendText(logFile)
                ' The null-conditional reads leave these fields empty rather than failing when no
                ' exception object is given.
                sw.Write("Title: " & ex?.Source & vbNewLine)
                sw.Write("Message: " & ex?.Message & vbNewLine)
                sw.Write("StackTrace: " & ex?.StackTrace & vbNewLine)
                sw.Write("Date/Time: " & DateTime.Now.ToString() & vbNewLine)
                sw.Write("Printer: " & printerName & vbNewLine)
                sw.Write("LocationName: " & locationName & vbNewLine)
                sw.Write("ZPL:" & vbNewLine)
                sw.Write(zpl & vbNewLine)
                sw.Write("================================================" & vbNewLine)
            End Using
        Catch ex2 As Exception
            ' Ignorar errores de log
        End Try
    End Sub
End Class
