''' <summary>
''' Records one day of production against a manufacture order, then runs the follow-up database
''' steps for that record. The order's properties are either set by the caller before the form is
''' shown or, when MOID is still 0 at load, filled by _LoadOrder from a typed or scanned order
''' number. Load copies those properties into the form's fields and enables saving only once an
''' order is loaded. Saving validates the three quantities, inserts a manufacture_daily_production
''' row, reads back its new id, and calls three stored procedures in a fixed order, stopping after a
''' failed insert or transform.
''' </summary>
Public Class MOProductivityForm
    Property MOID As Integer
    Property ProductID As Integer
    Property SellerSKU As String
    Property WorkCenterID As Integer
    Property WorkCenterName As String
    Property PlannedStart As String
    Property PlannedEnd As String

    Private Sub MOProductivityForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Opened from the menu, no caller has set the order: ask for its number (the barcode of the MO sheet).
        If MOID = 0 Then _LoadOrder(InputBox("Escanee o escriba el número de la Orden de Manufactura", "Productividad Diaria"))
        ' If the input box was cancelled or no order was found, MOID is still 0, so the save
        ' button stays disabled and no row can be written without an order.
        Button1.Enabled = MOID > 0
        TxtMOID.Text = MOID.ToString()
        TxtSellerSKU.Text = SellerSKU
        TxtWorkCenter.Text = WorkCenterName
        DtpFechaCaptura.Value = DateTime.Now

        TxtProducedQuantity.Select()
    End Sub

    ''' <summary>Sets the order's properties, as a caller does, from manufacture_order_header.</summary>
    Private Sub _LoadOrder(moText As String)
        ' A cancelled InputBox returns an empty string, which fails IsNumeric, so the properties
        ' are left unchanged.
        If Not IsNumeric(moText) Then Exit Sub
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT moh.manufacture_order_id, moh.product_id, p.seller_sku, moh.work_center_id, wc.work_center_name, moh.planned_start, moh.planned_end
            FROM manufacture_order_header AS moh INNER JOIN product AS p ON p.product_id = moh.product_id
            LEFT JOIN work_centers AS wc ON wc.work_center_id = moh.work_center_id WHERE moh.manufacture_order_id = @id;")
        cmd.Parameters.AddWithValue("@id", CInt(moText))
        Dim ds = ModelMain._GetDataSet(cmd, "ds_mo")
        If ds.Tables(0).Rows.Count = 0 Then
            MessageBox.Show("No existe la Orden de Manufactura " & moText & ".", "Productividad Diaria", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim r As DataRow = ds.Tables(0).Rows(0)
        MOID = CInt(r("manufacture_order_id"))
        ProductID = CInt(r("product_id"))
        SellerSKU = r("seller_sku").ToString()
        ' The work center is joined with LEFT JOIN, so an order without one yields DBNull, mapped
        ' here to 0. The name below then becomes an empty string, because DBNull.ToString returns
        ' "".
        WorkCenterID = If(IsDBNull(r("work_center_id")), 0, CInt(r("work_center_id")))
        WorkCenterName = r("work_center_name").ToString()
        PlannedStart = r("planned_start").ToString()
        PlannedEnd = r("planned_end").ToString()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Validar campos numéricos
        If TxtProducedQuantity.Text.Trim() = "" OrElse Not IsNumeric(TxtProducedQuantity.Text) OrElse CInt(TxtProducedQuantity.Text) <= 0 Then
            MessageBox.Show("La cantidad de piezas fabricadas debe ser un número mayor a cero.", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtProducedQuantity.Focus()
            Return
        End If

        If TxtOperatorsCount.Text.Trim() = "" OrElse Not IsNumeric(TxtOperatorsCount.Text) OrElse CInt(TxtOperatorsCount.Text) <= 0 Then
            MessageBox.Show("La cantidad de operarios debe ser un número mayor a cero.", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtOperatorsCount.Focus()
            Return
        End If

        ' Hours are parsed as Decimal, so fractional values such as 7.5 pass, unlike the two
        ' integer counts above.
        If TxtHoursInvested.Text.Trim() = "" OrElse Not IsNumeric(TxtHoursInvested.Text) OrElse CDec(TxtHoursInvested.Text) <= 0 Then
            MessageBox.Show("Las horas invertidas deben ser un número decimal mayor a cero.", "Validación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtHoursInvested.Focus()
            Return
        End If

        Try
            ' The order id is read back from the text box that Load filled from MOID.
            Dim id As Integer = CInt(TxtMOID.Text)
            ' Only the date part of the picker is stored, for example 2024-03-05. The insert uses
            ' NOW() separately for date_created.
            Dim fecha As String = DtpFechaCaptura.Value.ToString("yyyy-MM-dd")
            Dim cantidad As Integer = CInt(TxtProducedQuantity.Text)
            Dim operarios As Integer = CInt(TxtOperatorsCount.Text)
            Dim horas As Decimal = CDec(TxtHoursInvested.Text)
            ' The user id is parsed from a label on the MDI parent. Non-numeric text throws here
            ' and is reported by the Catch below.
            Dim userID As Integer = CType(MDIParent1.UserID_lbl.Text, Integer)


            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand With {
            .CommandText = "
            INSERT INTO manufacture_daily_production (
                manufacture_order_id,
                production_date,
                produced_quantity,
                operators_count,
                hours_invested,
                notes,
                date_created,
                user_id
            ) VALUES (
                @id, @fecha, @cantidad, @operarios, @horas, NULL, NOW(), @userID);"
            }
            cmd.Parameters.AddWithValue("@id", id)
            cmd.Parameters.AddWithValue("@fecha", fecha)
            cmd.Parameters.AddWithValue("@cantidad", cantidad)
            cmd.Parameters.AddWithValue("@operarios", operarios)
            cmd.Parameters.AddWithValue("@horas", horas)
            cmd.Parameters.AddWithValue("@userID", userID)


            Dim insertado As Boolean = ModelMain._InsertUpdateData(cmd)

            If insertado Then

                'OBTENER EL ID DEL DIARIO
                Dim cmdId As New MySql.Data.MySqlClient.MySqlCommand("SELECT LAST_INSERT_ID();")
                ' MySQL's LAST_INSERT_ID is tracked per connection, so this value is the new daily
                ' row's id only when it runs in the same session as the insert.
                Dim dil = ModelMain._GetDataSet(cmdId, "ds_lastid")

                If dil.Tables(0).Rows.Count = 0 Then
                    MessageBox.Show("No se pudo obtener el ID del registro insertado.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' The first column of the first row holds the id. Both the transform and cost
                ' procedures take this production id, while the status change takes the order id.
                Dim idProduction As Integer = CInt(dil.Tables(0).Rows(0)(0))


                'EJECUTAMOS LA TRANSFORMACION DE DIARIO A MOVIMIENTOS PARA EL INVENTARIO
                Dim cmdTransform As New MySql.Data.MySqlClient.MySqlCommand("CALL SP_MO_TransformProduction(@idProduction);")
                cmdTransform.Parameters.AddWithValue("@idProduction", idProduction)
                Dim transformado As Boolean = ModelMain._InsertUpdateData(cmdTransform)

                If Not transformado Then
                    MessageBox.Show("Error al ejecutar SP_MO_TransformProduction.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' The daily row is already inserted at this point; exiting skips the status
                    ' and cost steps and leaves the form open.
                    Exit Sub
                End If


                ' *** CAMBIO UNIVERSAL DE ESTATUS ***
                Dim cmdEstatus As New MySql.Data.MySqlClient.MySqlCommand("CALL SP_MO_StatusChange(@id);")
                cmdEstatus.Parameters.AddWithValue("@id", id)
                ' The result of the status change is not checked, so the cost step runs whether it
                ' succeeded or not.
                Dim cambioestatus As Boolean = ModelMain._InsertUpdateData(cmdEstatus)


                ' Ejecutar SP_MO_Daily_Production_Costs
                Dim cmdCosto As New MySql.Data.MySqlClient.MySqlCommand("CALL SP_MO_Daily_Production_Costs(@idProduction);")
                cmdCosto.Parameters.AddWithValue("@idProduction", idProduction)
                Dim costoCalculado As Boolean = ModelMain._InsertUpdateData(cmdCosto)

                If costoCalculado Then
                    MessageBox.Show("Registro guardado y costos calculados correctamente.", "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The form closes only when every step reached here succeeded. On a failed
                    ' cost step it stays open, with the daily row already saved.
                    Me.Close()
                Else
                    MessageBox.Show("Registro guardado, pero no se pudo ejecutar el cálculo de costos.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("No se pudo guardar la información.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ' This catches conversion errors and any exception thrown by the database calls after
            ' validation has passed.
            MessageBox.Show("Error inesperado: " & ex.Message, "Excepción", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

End Class
