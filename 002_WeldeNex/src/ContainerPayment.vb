' A Windows Forms dialog records a payment against a container. On load it fills three lookup
' combo boxes from the database. While the user edits the USD amount and exchange rate it shows
' their product, and it lets the user pick a PDF. On save it inserts a payment_note row and then a
' payment_note_purchase row that points to it, so the order matters: the second insert needs the
' id returned by the first. The amount and rate boxes use "0.00" as their empty placeholder, which
' is cleared on focus and restored on leave, and both the calculation and the save validation
' treat that text as missing.
Imports System.IO
Imports MySql.Data.MySqlClient

Public Class ContainerPayment

    ''' <summary>
    ''' Updates CalculatorTxt only when both boxes hold something other than the placeholder and
    ''' both parse as Decimal; otherwise the previous result is left untouched.
    ''' </summary>
    Private Sub _calculation()
        If amountUSDtxt.Text <> "0.00" And amountUSDtxt.Text.Length <> 0 Then
            If exchangeTypeTxt.Text <> "0.00" And exchangeTypeTxt.Text.Length <> 0 Then
                Dim amount, rate As Decimal
                If Decimal.TryParse(Me.amountUSDtxt.Text, amount) And Decimal.TryParse(Me.exchangeTypeTxt.Text, rate) Then
                    ' The Decimal product is turned into text implicitly, so 100.50 and 20 give
                    ' 2010.00.
                    CalculatorTxt.Text = amount * rate
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole file at ruta into memory and returns it as Base64 text, which is about four
    ''' characters for every three bytes, so a 3 MB PDF becomes roughly 4 MB of text in the insert.
    ''' FileMode.Open throws if the path no longer exists.
    ''' </summary>
    Private Function _ConvertBase64(ruta) As String
        Dim Fstream As New IO.FileStream(ruta, FileMode.Open)
        ' VB array bounds are inclusive, so Length - 1 gives exactly Length bytes; an empty file
        ' gives an empty array and an empty string.
        Dim Data(Fstream.Length - 1) As Byte
        Fstream.Read(Data, 0, Fstream.Length)
        Fstream.Close()
        Dim Base64String As String
        Base64String = Convert.ToBase64String(Data)
        _ConvertBase64 = Base64String
    End Function

    Private Sub _savePayContainer()
        Dim CMD As New MySqlCommand
        Dim dateC As String
        Dim idNote As Integer

        ' Formats the picker value as a MySQL DATETIME literal, for example 2024-03-05 14:07:00.
        dateC = Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")

        ' Blank text is normalised to the placeholder so both boxes always hold something
        ' parseable.
        If amountUSDtxt.Text = "0.00" Or amountUSDtxt.Text.Length = 0 Then
            amountUSDtxt.Text = "0.00"
        End If

        If exchangeTypeTxt.Text = "0.00" Or exchangeTypeTxt.Text.Length = 0 Then
            exchangeTypeTxt.Text = "0.00"
        End If

        Dim amountVal, rateVal As Decimal
        ' TryParse leaves zero when parsing fails, so non-numeric text is rejected by the zero
        ' checks just like the placeholder.
        Decimal.TryParse(amountUSDtxt.Text, amountVal)
        Decimal.TryParse(exchangeTypeTxt.Text, rateVal)
        ' Index 0 of each combo box is the prompt row with value 0 added at load, so a zero
        ' SelectedValue means no choice was made. An empty rutaFile means no PDF was picked.
        If containerConceptCBX.SelectedValue = 0 Or paymentTypeCBX.SelectedValue = 0 Or
           amountVal = 0 Or rateVal = 0 Or
           rutaFile.Text.Length = 0 Or bankIdCbx.SelectedValue = 0 Then
            MsgBox("CALMA CALMA CALMA!!!" + vbCrLf + "***Recuerda: " + vbCrLf + "Ningun campo debe estar vacio (n_n)Y", vbInformation + vbOKOnly, "Aviso")
        Else
            ' Two statements in one command: the insert, then SELECT LAST_INSERT_ID(), whose
            ' result is the new note's id read back as the scalar.
            CMD.CommandText = "INSERT INTO payment_note (
                            amount_usd,
                            exchange_type,
                            date_payment,
                            date_created,
                            user_id,
                            document_attachment,
                            bank_type_id,
                            commentary
                            ) VALUES (
                            @amount_usd,
                            @exchange_type,
                            @date_payment,
                            NOW(),
                            @user_id,
                            @document_attachment,
                            @bank_type_id,
                            @commentary);
                            SELECT LAST_INSERT_ID();"
            CMD.Parameters.AddWithValue("@amount_usd", Convert.ToDecimal(Me.amountUSDtxt.Text))
            CMD.Parameters.AddWithValue("@exchange_type", Convert.ToDecimal(Me.exchangeTypeTxt.Text))
            CMD.Parameters.AddWithValue("@date_payment", dateC)
            ' The user id is taken from the label text on the MDI parent form.
            CMD.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
            CMD.Parameters.AddWithValue("@document_attachment", _ConvertBase64(rutaFile.Text))
            CMD.Parameters.AddWithValue("@bank_type_id", bankIdCbx.SelectedValue)
            CMD.Parameters.AddWithValue("@commentary", commentaryTxt.Text)

            idNote = ModelMain._execScalar(CMD)

            ' Parameters are cleared before reusing the command so the first insert's names do not
            ' carry over.
            CMD.Parameters.Clear()
            ' product_id is fixed at 0 and source at CONT to mark the row as a container payment;
            ' the soource_id column name is used as it stands.
            CMD.CommandText = "INSERT INTO payment_note_purchase (
                            payment_note_id,
                            product_id,
                            soource_id,
                            source,
                            payment_concept_id,
                            payment_type_id
                            ) VALUES (
                            @payment_note_id,
                            '" & "0" & "',
                            @soource_id,
                            '" & "CONT" & "',
                            @payment_concept_id,
                            @payment_type_id);"
            CMD.Parameters.AddWithValue("@payment_note_id", idNote)
            ' The container number comes from ContainerForm's text box, so that form must already
            ' hold it.
            CMD.Parameters.AddWithValue("@soource_id", ContainerForm.nbrContainerTxt.Text)
            CMD.Parameters.AddWithValue("@payment_concept_id", containerConceptCBX.SelectedValue)
            CMD.Parameters.AddWithValue("@payment_type_id", paymentTypeCBX.SelectedValue)

            ModelMain._InsertUpdateData(CMD)
            MsgBox("PERFECTO!!!!" + vbCrLf + "Informacion guardada (n_n)Y ", vbInformation + vbOKOnly, "Aviso")
            ' Closes the dialog only after both inserts; on a validation failure the form stays
            ' open with the input kept.
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Each lookup query adds a prompt row with value '0' through UNION, so selecting index 0 shows
    ''' the prompt and yields zero for the save check.
    ''' </summary>
    Private Sub ContainerPayment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim CMD As New MySqlCommand
        Dim dsIconcept As New DataSet
        Dim dsPaymentType As New DataSet
        Dim dsBankId As New DataSet

        CMD.CommandText = "SELECT '0' AS payment_concept_id, '--Elige una opcion--' AS concept_name UNION
                             SELECT payment_concept_id, concept_name FROM payment_concept;"

        dsIconcept = ModelMain._GetDataSet(CMD, "ds_concept")

        With containerConceptCBX
            .DataSource = dsIconcept.Tables(0)
            .DisplayMember = "concept_name"
            .ValueMember = "payment_concept_id"
            .SelectedIndex = 0
        End With

        CMD.CommandText = "SELECT '0' AS payment_type_id, '--Elige una opcion--' AS type_name UNION
                             SELECT payment_type_id, type_name FROM payment_type;"

        ' The same command object is reused by replacing its text; each result goes into its own
        ' DataSet.
        dsPaymentType = ModelMain._GetDataSet(CMD, "ds_concept")

        With paymentTypeCBX
            .DataSource = dsPaymentType.Tables(0)
            .DisplayMember = "type_name"
            .ValueMember = "payment_type_id"
            .SelectedIndex = 0
        End With

        CMD.CommandText = "SELECT '0' AS bank_id, '--Elige una opcion--' AS bank_name UNION
                             SELECT bank_id, bank_name FROM bank_name;"

        dsBankId = ModelMain._GetDataSet(CMD, "ds_bank")

        With bankIdCbx
            .DataSource = dsBankId.Tables(0)
            .DisplayMember = "bank_name"
            .ValueMember = "bank_id"
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub CloseBTN_Click(sender As Object, e As EventArgs) Handles CloseBTN.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the placeholder on focus so the user types into an empty box.
    ''' </summary>
    Private Sub amountUSDtxt_Enter(sender As Object, e As EventArgs) Handles amountUSDtxt.Enter
        If amountUSDtxt.Text = "0.00" Then amountUSDtxt.Text = ""
    End Sub

    ''' <summary>
    ''' Restores the placeholder when the box is left blank; otherwise it recomputes the product.
    ''' </summary>
    Private Sub amountUSDtxt_Leave(sender As Object, e As EventArgs) Handles amountUSDtxt.Leave
        If amountUSDtxt.Text = "" Then
            amountUSDtxt.Text = "0.00"
        Else
            _calculation()
        End If
    End Sub

    Private Sub exchangeTypeTxt_Enter(sender As Object, e As EventArgs) Handles exchangeTypeTxt.Enter
        If exchangeTypeTxt.Text = "0.00" Then exchangeTypeTxt.Text = ""
    End Sub

    Private Sub exchangeTypeTxt_Leave(sender As Object, e As EventArgs) Handles exchangeTypeTxt.Leave
        If exchangeTypeTxt.Text = "" Then
            exchangeTypeTxt.Text = "0.00"
        Else
            _calculation()
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter recomputes without leaving the box.
    ''' </summary>
    Private Sub amountUSDtxt_KeyDown(sender As Object, e As KeyEventArgs) Handles amountUSDtxt.KeyDown
        If e.KeyCode = Keys.Enter Then _calculation()
    End Sub

    Private Sub exchangeTypeTxt_KeyDown(sender As Object, e As KeyEventArgs) Handles exchangeTypeTxt.KeyDown
        If e.KeyCode = Keys.Enter Then _calculation()
    End Sub

    Private Sub uploadBtn_Click(sender As Object, e As EventArgs) Handles uploadBtn.Click
        ' Opens in the user's Documents folder and lists only PDFs; cancelling keeps any
        ' previously chosen path.
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        OpenFileDialog1.Filter = "Portable Document Format(.pdf)|*.pdf"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            rutaFile.Text = OpenFileDialog1.FileName
        Else
            Exit Sub
        End If
    End Sub

    Private Sub SavePayBTN_Click(sender As Object, e As EventArgs) Handles SavePayBTN.Click
        _savePayContainer()
    End Sub

    ''' <summary>
    ''' Closing by any route disposes the form as well.
    ''' </summary>
    Private Sub ContainerPayment_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub
End Class
