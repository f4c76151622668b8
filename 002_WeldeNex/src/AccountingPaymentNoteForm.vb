' Records a payment note against a supplier. On load, three combo boxes are filled from MySQL
' lookup tables, and each list gets an extra row whose id is 0 and whose name is a prompt. While
' the user edits the USD amount or the exchange rate, `_calculation` keeps the MXN field in step.
' On save, the form checks its fields, reads the chosen PDF as Base64 and inserts one
' `payment_note` row. The save check treats id 0 as "nothing chosen". A finished save, a failed
' save, closing the form and `Button2` all end by disposing the form.
Imports MySql.Data.MySqlClient
Imports System.IO

Public Class AccountingPaymentNoteForm
    Public advPay As Double
    Public FinalPay As Double
    Public SpePay As Double
    Private Sub AccountingPaymentNoteForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd = New MySqlCommand
        Dim ds_type = New DataSet
        Dim ds_bank = New DataSet
        Dim ds_supplier = New DataSet
        ' The literal '0' row is added to the table rows by UNION so the list holds a prompt entry
        ' with value 0, which the save check rejects.
        cmd.CommandText = "SELECT '0' AS payment_type_id, '-- Eligir una opcion --' AS type_name UNION
                             SELECT payment_type_id, type_name FROM payment_type"
        ds_type = _GetDataSet(cmd, "ds_type")
        With paymentTypeCBX
            .DataSource = ds_type.Tables(0)
            .ValueMember = "payment_type_id"
            .DisplayMember = "type_name"
            .SelectedIndex = 0
        End With

        ' The same command object is reused, and only its `CommandText` changes between the three
        ' lookups.
        cmd.CommandText = "SELECT '0' AS bank_id, '-- Eligir una opcion --' AS bank_name UNION
                             SELECT bank_id, bank_name FROM bank_name;"
        ds_bank = _GetDataSet(cmd, "ds_bank")

        With bankTypeCbx
            .DataSource = ds_bank.Tables(0)
            .DisplayMember = "bank_name"
            .ValueMember = "bank_id"
            .SelectedIndex = 0
        End With

        ' Only suppliers with `active = 1` are listed, and `ORDER BY 2` sorts the whole union by
        ' name, prompt row included.
        cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2;"
        ds_supplier = _GetDataSet(cmd, "ds_supplier")

        With SupplierCBx
            .DataSource = ds_supplier.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Fills the MXN field only when both inputs are non-empty, numeric and not the literal "0.00",
    ''' and otherwise leaves it unchanged; for example 100 and 17.5 give "1,750.00".
    ''' </summary>
    Private Sub _calculation()
        If amountUsdTxt.Text <> "0.00" And amountUsdTxt.Text.Length <> 0 And IsNumeric(amountUsdTxt.Text) Then
            If exchangeTypeTxt.Text <> "0.00" And exchangeTypeTxt.Text.Length <> 0 And IsNumeric(exchangeTypeTxt.Text) Then
                amountMxnTtx.Text = (Convert.ToDecimal(amountUsdTxt.Text) * Convert.ToDecimal(exchangeTypeTxt.Text)).ToString("#,0.00")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole file into a byte array and returns it as Base64. VB's upper bound `Length -
    ''' 1` sizes the array to exactly `Length` bytes, and a missing path throws to the caller.
    ''' </summary>
    Private Function _ConvertBase64(ruta) As String
        Dim strNombreCompleto As String
        Dim archivo As FileStream

        archivo = New FileStream(ruta, FileMode.Open)
        Dim bytes(archivo.Length - 1) As Byte

        archivo.Read(bytes, 0, archivo.Length)
        archivo.Close()

        strNombreCompleto = System.Convert.ToBase64String(bytes)

        Return strNombreCompleto
    End Function

    ''' <summary>
    ''' Clears the "0.00" prompt on entry so typing starts on an empty field.
    ''' </summary>
    Private Sub exchangeTypeTxt_Enter(sender As Object, e As EventArgs) Handles exchangeTypeTxt.Enter
        If exchangeTypeTxt.Text = "0.00" Then
            exchangeTypeTxt.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Puts "0.00" back when the field is left empty, and otherwise recalculates the MXN amount.
    ''' </summary>
    Private Sub exchangeTypeTxt_Leave(sender As Object, e As EventArgs) Handles exchangeTypeTxt.Leave
        If exchangeTypeTxt.Text = "" Then
            exchangeTypeTxt.Text = "0.00"
        Else
            _calculation()
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter or leaving either amount field recalculates the MXN amount.
    ''' </summary>
    Private Sub amountUsdTxt_KeyDown(sender As Object, e As KeyEventArgs) Handles amountUsdTxt.KeyDown
        If e.KeyCode = Keys.Enter Then
            _calculation()
        End If
    End Sub

    Private Sub amountUsdTxt_Leave(sender As Object, e As EventArgs) Handles amountUsdTxt.Leave
        _calculation()
    End Sub

    Private Sub exchangeTypeTxt_KeyDown(sender As Object, e As KeyEventArgs) Handles exchangeTypeTxt.KeyDown
        If e.KeyCode = Keys.Enter Then
            _calculation()
        End If
    End Sub

    ''' <summary>
    ''' Only the chosen PDF's path is kept here, and the file itself is read at save time.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        OpenFileDialog1.Filter = "Portable Document Format(.pdf)|*.pdf"

        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
            attachmentTxt.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub savePaymentNoteBtn_Click(sender As Object, e As EventArgs) Handles savePaymentNoteBtn.Click
        Dim cmd = New MySqlCommand
        Dim idPayment As Integer
        Dim datePayment = DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        Dim paymentType As Integer = 0
        Dim ds = New DataSet
        ' Empty, non-numeric or zero inputs become "0.00". This way `Convert.ToDecimal` in the
        ' check below cannot throw; for example "abc" becomes "0.00" and is reported as a missing
        ' field.
        If amountUsdTxt.Text.Length = 0 OrElse Not IsNumeric(amountUsdTxt.Text) OrElse Convert.ToDecimal(amountUsdTxt.Text) = 0 Then
            amountUsdTxt.Text = "0.00"
        End If

        If exchangeTypeTxt.Text.Length = 0 OrElse Not IsNumeric(exchangeTypeTxt.Text) OrElse Convert.ToDecimal(exchangeTypeTxt.Text) = 0 Then
            exchangeTypeTxt.Text = "0.00"
        End If

        ' A `SelectedValue` of 0 is the prompt row. Comments is the only field allowed to be
        ' empty.
        If paymentTypeCBX.SelectedValue = 0 Or bankTypeCbx.SelectedValue = 0 Or Convert.ToDecimal(amountUsdTxt.Text) = 0 Or Convert.ToDecimal(exchangeTypeTxt.Text) = 0 Or attachmentTxt.Text.Length = 0 Then
            MsgBox("CALMA CALMA CALMA!!!" + vbCrLf + "***Recuerda: " + vbCrLf + "Ningun campo debe estar vacio, a excepcion de comentarios (n_n)Y", MsgBoxStyle.Information, "Aviso")
            Return
        End If

        If SupplierCBx.SelectedValue = 0 Or SupplierCBx.SelectedValue = 0 Then
            MsgBox("Seleccione un proveedor", MsgBoxStyle.Information, "Aviso")
            Return
        End If


        idPayment = 0
        paymentType = 0
        paymentType = paymentTypeCBX.SelectedValue
        Try
            ' Only the comments text goes in as a parameter, and the other values are written into
            ' the statement text. `_ConvertBase64` runs while this string is built, so a file read
            ' error lands in the Catch. The trailing SELECT LAST_INSERT_ID() returns the new row's
            ' id from the same call.
            cmd.CommandText = "INSERT INTO payment_note (
                            amount_usd,
                            exchange_type,
                            date_payment,
                            date_created,
                            user_id,
                            document_attachment,
                            bank_type_id,
                            comments,
                            supplier_id,
                            payment_type_id
                            ) VALUES (
                            '" & Convert.ToDecimal(amountUsdTxt.Text) & "',
                            '" & Convert.ToDecimal(exchangeTypeTxt.Text) & "',
                            '" & datePayment & "',
                            NOW(),
                            '" & MDIParent1.UserID_lbl.Text & "',
                            '" & _ConvertBase64(attachmentTxt.Text) & "',
                            '" & ((bankTypeCbx.SelectedValue)) & "',
                            @comments, 
                            '" & ((SupplierCBx.SelectedValue)) & "',
                            '" & paymentType & "');
                            SELECT LAST_INSERT_ID();"
            cmd.Parameters.AddWithValue("@comments", commentaryTxt.Text)

            ' The scalar result of the batch is taken as the new payment note id shown to the
            ' user.
            idPayment = _execScalar(cmd)

            MsgBox("Se creo la nota de pago: " & idPayment, MsgBoxStyle.Information, "Aviso")
            Me.Dispose()
        Catch ex As Exception
            MsgBox("Ocurrio un error al crear nota de pago: " & ex.Message, MsgBoxStyle.Information, "Aviso")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Closing the form by any route disposes it.
    ''' </summary>
    Private Sub AccountingPaymentNoteForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' `Button2` discards the form without saving.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub
End Class
