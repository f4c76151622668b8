' Shows one payment note with the purchase orders it pays, and lets a permitted user edit both. On
' load the bank list is bound first, then the note header and then its purchase lines, and the
' edit controls are unlocked or locked from the current user's permission flag. Every query is
' keyed by the integer in PaymentNoteIdTxt, so it must be set before the form loads. Both save
' handlers write to the database and then reload the header and the lines, so the grid, totals and
' balance always show what was stored.
Imports MySql.Data.MySqlClient
Public Class AccountingPaymentNoteDetail
    Private Sub AccountingPaymentNoteDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd_bank As New MySqlCommand
        ' The union adds a placeholder row with id '0', so index 0 shows the prompt, and the
        ' header save refuses a SelectedValue of 0.
        cmd_bank.CommandText = "SELECT '0' AS bank_id, '-- Eligir una opcion --' AS bank_name UNION
                             SELECT bank_id, bank_name FROM bank_name;"
        Dim ds_bank = _GetDataSet(cmd_bank, "ds_bank")
        With BankCB
            .DataSource = ds_bank.Tables(0)
            .DisplayMember = "bank_name"
            .ValueMember = "bank_id"
            .SelectedIndex = 0
        End With

        ' The order matters: the combo must be bound before the header sets its SelectedValue, and
        ' the header must fill PaymentNoteAmuntTxt before the line loader works out the balance
        ' from it.
        _loadPaymentNoteInfo()
        _loadPaymentPurchaseList()

        ' The flag is compared with the string "1"; any other value leaves every edit control and
        ' both save buttons disabled.
        If ds_userinfo.Tables(0).Rows(0)("menu_payment_edit") = "1" Then
            PaymentNoteAmuntTxt.ReadOnly = False
            ExchangeTypeTxt.ReadOnly = False
            BankCB.Enabled = True
            DatePaymentTxt.Enabled = True
            CommentsTxt.ReadOnly = False
            BtnSave1.Enabled = True
            BtnSave2.Enabled = True
        Else
            PaymentNoteAmuntTxt.ReadOnly = True
            ExchangeTypeTxt.ReadOnly = True
            BankCB.Enabled = False
            DatePaymentTxt.Enabled = False
            CommentsTxt.ReadOnly = True
            BtnSave1.Enabled = False
            BtnSave2.Enabled = False
        End If
    End Sub
    Private Sub _loadPaymentNoteInfo()
        ' The text is converted implicitly to Integer, so non-numeric text throws here.
        Dim _payment_note_id As Integer = Me.PaymentNoteIdTxt.Text
        Dim cmd As New MySqlCommand
        cmd.CommandText = "SELECT * FROM ralvenor_v_bitacora_payment_notes AS a " &
                          " WHERE payment_note_id = " & _payment_note_id & ";"
        Dim ds = _GetDataSet(cmd, "payment_note_info")
        Dim num_rows As Integer = ds.Tables(0).Rows.Count

        ' With no matching row the user is told and the form is disposed.
        If num_rows <= 0 Then
            MsgBox("No se encontro informacion de esta nota de pago", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "Aviso")
            Me.Dispose()
        Else
            Dim _amount As Double = ds.Tables(0).Rows(0)("amount_usd")
            ' "0,0.00" adds group separators and two decimals, so 1234.5 is shown as "1,234.50".
            PaymentNoteAmuntTxt.Text = _amount.ToString("0,0.00")
            ExchangeTypeTxt.Text = ds.Tables(0).Rows(0)("exchange_type")
            ' The stored id is set as a string to match the values of the bank combo's data
            ' source.
            BankCB.SelectedValue = ds.Tables(0).Rows(0)("bank_type_id").ToString
            DatePaymentTxt.Value = ds.Tables(0).Rows(0)("date_payment")
            CommentsTxt.Text = ds.Tables(0).Rows(0)("comments")
        End If
    End Sub
    Private Sub _loadPaymentPurchaseList()
        ' The grid is cleared first so that each reload after a save does not add the rows again.
        DataGridView4.Rows.Clear()
        Dim _payment_note_id As Integer = Me.PaymentNoteIdTxt.Text
        Dim cmd As New MySqlCommand
        cmd.CommandText = "SELECT
        a.payment_note_id,
        a.source_id as purchase_order_id,
        a.payment_type_id,
        a.amount_payed_usd,
        a.date_created,
        b.supplier_name,
        b.total_cost_usd,
        b.total_cost_mxn,
        b.advance_usd,
        b.advance_mxn,
        b.final_payment_usd,
        b.final_payment_mxn,
        b.subtotal_usd,
        b.pago_restante,
        b.total_special_usd,
        b.total_special_mxn,
        b.container_name,
        c.type_name AS payment_type_name
        FROM
        payment_note_purchase AS a
        INNER JOIN ralvenor_v_purchase_order_list AS b ON a.source_id = b.purchase_order_id
        INNER JOIN payment_type AS c ON a.payment_type_id = c.payment_type_id
        WHERE payment_note_id = " & _payment_note_id & ";"
        Dim ds = _GetDataSet(cmd, "info_ds")
        Dim num_rows As Integer = ds.Tables(0).Rows.Count

        ' With no lines the grid stays empty and the total and balance boxes keep their earlier
        ' text.
        If num_rows <= 0 Then

        Else
            Dim _purchase_order_id As Integer
            Dim _purchase_order_supplier_name As String
            Dim _purchase_order_container_name As String
            Dim _purchase_order_total_usd As Double
            Dim _purchase_order_payment_type_id As Integer
            Dim _purchase_order_payment_type_name As String
            Dim _purchase_order_amount_payed_usd As Double
            Dim _purchase_order_amount_calculated_usd As Double
            Dim _total_payed_amount As Double = 0
            Dim total_calculated_amount As Double

            For i = 0 To ds.Tables(0).Rows.Count - 1
                _purchase_order_id = ds.Tables(0).Rows(i)("purchase_order_id")
                _purchase_order_supplier_name = ds.Tables(0).Rows(i)("supplier_name")
                ' A purchase order with no container is shown as "Sin Asignar".
                If IsDBNull(ds.Tables(0).Rows(i)("container_name")) Then
                    _purchase_order_container_name = "Sin Asignar"
                Else
                    _purchase_order_container_name = ds.Tables(0).Rows(i)("container_name")
                End If

                _purchase_order_total_usd = ds.Tables(0).Rows(i)("total_cost_usd")
                _purchase_order_payment_type_id = ds.Tables(0).Rows(i)("payment_type_id")
                _purchase_order_payment_type_name = ds.Tables(0).Rows(i)("payment_type_name")
                _purchase_order_amount_payed_usd = ds.Tables(0).Rows(i)("amount_payed_usd")

                ' The payment type id picks which purchase order column is the expected amount: 2
                ' uses advance_usd, 3 uses subtotal_usd, 8 uses final_payment_usd, and any other
                ' id uses pago_restante. For example, a type 3 line whose subtotal is 500 adds 500
                ' to the calculated total.
                If _purchase_order_payment_type_id = 2 Then
                    _purchase_order_amount_calculated_usd = ds.Tables(0).Rows(i)("advance_usd")
                ElseIf _purchase_order_payment_type_id = 3 Then
                    _purchase_order_amount_calculated_usd = ds.Tables(0).Rows(i)("subtotal_usd")

                ElseIf _purchase_order_payment_type_id = 8 Then
                    _purchase_order_amount_calculated_usd = ds.Tables(0).Rows(i)("final_payment_usd")
                Else
                    _purchase_order_amount_calculated_usd = ds.Tables(0).Rows(i)("pago_restante")
                End If

                total_calculated_amount += _purchase_order_amount_calculated_usd
                _total_payed_amount += _purchase_order_amount_payed_usd


                ' The array order must match the grid's column order. The paid amount lands in
                ' column 5, which the CellEndEdit handler depends on.
                Dim row_data_array = New String() {
                        _purchase_order_id,
                        _purchase_order_supplier_name,
                        _purchase_order_total_usd,
                        _purchase_order_payment_type_name,
                    _purchase_order_amount_calculated_usd.ToString("0,0.00"),
                    _purchase_order_amount_payed_usd.ToString("0,0.00"),
                    _purchase_order_container_name
                        }
                DataGridView4.Rows.Add(row_data_array)
                ' This highlights the editable paid column. It runs on every pass but only sets a
                ' column style.
                Me.DataGridView4.Columns("amount_payed_usd").DefaultCellStyle.BackColor = Color.LightYellow

            Next
            TotalAmountCalculedTxt.Text = total_calculated_amount.ToString("0,0.00")
            TotalAmountPayedTxt.Text = _total_payed_amount.ToString("0,0.00")
            ' The balance is the note amount minus the paid total, both read back from their
            ' formatted text boxes. A note of 1000 with 750 paid shows "250.00".
            BalanceTxt.Text = (PaymentNoteAmuntTxt.Text - TotalAmountPayedTxt.Text).ToString("0,0.00")
        End If
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles BtnSave1.Click
        ' Answering No returns before any validation or write.
        Dim result As Integer = MessageBox.Show("¿Esta a punto de hacer un cambio, desea continuar?", "Aviso", MessageBoxButtons.YesNo)
        If result = DialogResult.No Then
            Exit Sub
        Else
            Dim cmd As New MySqlCommand

            ' The checks run in order (amount, exchange type, bank), and the first failure shows
            ' its message and stops. Convert.ToDecimal throws on non-numeric text.
            If PaymentNoteAmuntTxt.Text.Length = 0 OrElse Convert.ToDecimal(PaymentNoteAmuntTxt.Text) = 0 Then
                MsgBox("El campo de monto no puede ser cero ni estar vacio")
                Exit Sub
            ElseIf ExchangeTypeTxt.Text.Length = 0 OrElse Convert.ToDecimal(ExchangeTypeTxt.Text) = 0 Then
                MsgBox("El tipo de cambio no puede ser cero ni estar vacio")
                Exit Sub
            ElseIf BankCB.SelectedValue = 0 Then
                MsgBox("Seleccione una opcion de banco valida")
                Exit Sub
            End If

            Dim _payment_note_id As Integer = PaymentNoteIdTxt.Text
            ' The date is formatted as a MySQL datetime literal.
            Dim _date_payment As String = DatePaymentTxt.Value.ToString("yyyy-MM-dd HH:mm:ss")

            ' Exchange type and comments are bound as parameters, while the amount, bank id, date
            ' and id are placed straight into the SQL text.
            cmd.CommandText = "UPDATE payment_note SET 
                                amount_usd = '" & Convert.ToDecimal(PaymentNoteAmuntTxt.Text) & "', 
                                exchange_type = @exchange_type, 
                                bank_type_id = '" & BankCB.SelectedValue & "', 
                                comments = @comments, 
                                date_payment = '" & _date_payment & "' 
                                WHERE payment_note_id = " & _payment_note_id
            cmd.Parameters.AddWithValue("@exchange_type", ExchangeTypeTxt.Text)
            cmd.Parameters.AddWithValue("@comments", CommentsTxt.Text)

            ' After the write both loaders run again, so the header, grid, totals and balance
            ' match the stored values.
            Call _InsertUpdateData(cmd)
            _loadPaymentNoteInfo()
            _loadPaymentPurchaseList()

        End If

    End Sub
    ''' <summary>
    ''' Writes each grid row's paid amount back to its payment_note_purchase row, matched by
    ''' source_id and note id, and then reloads the form.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BtnSave2.Click
        Dim _purchase_order_id As Integer
        Dim _amount_payed_usd As Double
        Dim _payment_note_id As Integer = Me.PaymentNoteIdTxt.Text
        For i = 0 To DataGridView4.Rows.Count - 1
            _purchase_order_id = DataGridView4.Rows(i).Cells("purchase_order_id").Value
            _amount_payed_usd = DataGridView4.Rows(i).Cells("amount_payed_usd").Value
            ' A negative amount stops the loop, and the rows before it have already been written.
            If _amount_payed_usd.ToString.Length = 0 Or Convert.ToDecimal(_amount_payed_usd) < 0 Then
                MsgBox("El campo de monto no puede ser cero ni estar vacio")
                Exit Sub
            End If
            Dim cmd As New MySqlCommand
            ' One UPDATE is sent per grid row.
            cmd.CommandText = "UPDATE payment_note_purchase SET amount_payed_usd = '" & _amount_payed_usd & "' WHERE source_id = '" & _purchase_order_id & "' AND payment_note_id = '" & _payment_note_id & "'"
            Call _InsertUpdateData(cmd)

        Next
        Call _loadPaymentNoteInfo()
        Call _loadPaymentPurchaseList()
    End Sub
    ''' <summary>
    ''' Sums the paid column over all grid rows, so totals can be shown while the user is still
    ''' editing, before anything is saved.
    ''' </summary>
    Private Function _getTotalPayed() As Double
        Dim _total As Double = 0
        For i = 0 To DataGridView4.Rows.Count - 1
            _total += DataGridView4.Rows(i).Cells("amount_payed_usd").Value
        Next

        Return _total
    End Function
    Private Sub DataGridView4_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView4.CellEndEdit
        ' Column 5 is the paid amount column. Only TotalAmountPayedLineTxt is refreshed here;
        ' TotalAmountPayedTxt and the balance change only on a reload.
        If e.ColumnIndex = 5 Then
            Dim _total = _getTotalPayed()
            TotalAmountPayedLineTxt.Text = _total.ToString("0,0.00")
        End If
    End Sub
End Class
