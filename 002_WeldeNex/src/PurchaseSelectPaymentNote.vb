''' <summary>
''' Lists a supplier's payment notes with an open or null balance and applies the chosen note to the
''' purchase-order rows in the grid. On load the list box is filled with a placeholder row followed
''' by the supplier's notes. The apply button validates every grid amount, checks their sum against
''' the note's balance, writes one application per row through ModelPayNotes, then disposes the
''' form. SupplierIDLbl must already hold a numeric id when the form loads.
''' </summary>
Public Class PurchaseSelectPaymentNote


    Private Sub PurchaseSelectPaymentNote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _loadPayNotesListBox()

    End Sub

    Private Sub _loadPayNotesListBox()
        Dim _cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim _ds As DataSet
        Dim _sid As Integer = CInt(SupplierIDLbl.Text)


        ' The UNION puts a placeholder row with id 0 first, so selecting index 0 shows the prompt;
        ' only notes whose balance is null or above zero are listed.
        _cmd.CommandText() = "SELECT 0 AS payment_note_id, '--Elige una opcion--' AS saldo UNION 
                            SELECT a.payment_note_id, CONCAT('USD ',a.amount_usd,' (saldo: ',a.balance,') - ', a.bank_name,' - ' , a.payment_type_name) as saldo FROM ralvenor_v_bitacora_payment_notes AS a  
                            WHERE 1=1 AND (a.balance is null OR a.balance>0) AND (a.supplier_id = " & _sid & ")"

        _ds = ModelMain._GetDataSet(_cmd, "ds_list")

        With PaymentNoteListLBx
            .DataSource = _ds.Tables.Item(0)
            .DisplayMember = "saldo"
            .ValueMember = "payment_note_id"
            .SelectedIndex = 0
        End With

        ' The count includes the placeholder row, so more than one row means at least one real
        ' note exists; otherwise the apply button and grid are disabled.
        If (_ds.Tables.Item(0).Rows.Count > 1) Then
            Btn1.Enabled = True
            DataGridView1.Enabled = True

        Else
            Btn1.Enabled = False
            DataGridView1.Enabled = False
        End If


    End Sub


    Private Sub Btn1_Click(sender As Object, e As EventArgs) Handles Btn1.Click
        Dim _paynoteid As Integer = CInt(PaymentNoteListLBx.SelectedValue)
        Dim _cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim _ds As DataSet
        Dim _paynote_balance As Decimal
        Dim _applied As Decimal

        Dim _paynote_tipoid As Integer


        '1. revisar que se eligio una nota de pago
        If (_paynoteid = 0) Then
            MsgBox("Seleccione una nota de pago para aplicar", MsgBoxStyle.Information, "Aviso")
            Exit Sub
        End If

        '2. revisar si el monto de la o las ordenes de compra no es mayor al saldo de la nota de pago
        'preparar para _addPayNotetoPurchaseOrder()  

        _cmd = New MySql.Data.MySqlClient.MySqlCommand
        _cmd.CommandText() = "SELECT * FROM ralvenor_v_bitacora_payment_notes AS a WHERE payment_note_id = " & _paynoteid
        _ds = ModelMain._GetDataSet(_cmd, "paymentnote_info")

        ' The balance and payment type are read again from the view by id, not parsed from the
        ' list text.
        _paynote_balance = CDec(_ds.Tables.Item(0).Rows(0)("balance").ToString)
        _paynote_tipoid = CInt(_ds.Tables.Item(0).Rows(0)("payment_type_id").ToString)
        ' This loop validates and sums in one pass, so the first blank or non-positive amount
        ' stops it before anything is written; for example, rows of 40 and 60 give 100 applied.
        For idx As Integer = 0 To DataGridView1.Rows.Count - 1

            If IsDBNull(DataGridView1.Rows(idx).Cells("amount_payed").Value) Then
                MsgBox("Alguno de los montos no es valido", MsgBoxStyle.Information, "Aviso")
                Exit Sub
            End If

            If (DataGridView1.Rows(idx).Cells("amount_payed").Value <= 0) Then
                MsgBox("Alguno de los montos no es valido", MsgBoxStyle.Information, "Aviso")
                Exit Sub
            End If

            _applied += DataGridView1.Rows(idx).Cells("amount_payed").Value

        Next

        ' The total is checked before any write, so no row is applied when it exceeds the balance,
        ' e.g. 100 against a balance of 80.
        If (_applied > _paynote_balance) Then
            MsgBox("El monto aplicado es mayor al sado de la nota de pago. No se puede aplicar pago", MsgBoxStyle.Information, "Aviso")
            Exit Sub
        End If

        For idx As Integer = 0 To DataGridView1.Rows.Count - 1
            ' Each grid row gets its own call with the same note id and payment type.
            ModelPayNotes._addPayNotetoPurchaseOrder(_paynoteid, DataGridView1.Rows(idx).Cells("purchase_order_id").Value, DataGridView1.Rows(idx).Cells("amount_payed").Value, _paynote_tipoid)
        Next

        MsgBox("Se aplicaron cambios", MsgBoxStyle.Information, "Aviso")

        Me.Dispose()

    End Sub

    Private Sub closeBtn_Click(sender As Object, e As EventArgs) Handles closeBtn.Click
        Me.Dispose()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The label is set before the dialog opens.
        AccountingPaymentNoteForm.SourceLbl.Text = "1"

        AccountingPaymentNoteForm.ShowDialog()

        ' The list is reloaded after the dialog closes so changes made there show up.
        _loadPayNotesListBox()
    End Sub
End Class
