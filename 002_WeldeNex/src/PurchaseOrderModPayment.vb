' Shows the payments recorded against one product of a purchase order and lets the user save and
' open the document attached to each payment. The public fields productiID and PO_id choose the
' rows. Load sizes the form and calls _PaymentList, which reads the payment and payment_special
' tables through one UNION query and binds the result to the grid. Switching tabs either reloads
' that list or embeds QuoteForm in Panel1, stepping the window height between 300 and 650. The
' query also reads PurchaseOrderFormOLD.POIDTxt.Text and QuoteForm.ProductIdTxt.Text, so those
' forms must already hold the order and product ids. Closing refreshes PurchaseOrderFormOLD and
' disposes QuoteForm and this form.
Imports MySql.Data.MySqlClient

Public Class PurchaseOrderModPayment
    ''' <summary>
    ''' productiID filters both halves of the payment query. PO_id filters only the payment half.
    ''' Both stay 0 until assigned, and then no rows are expected to match.
    ''' </summary>
    Public productiID As Integer = 0
    Public PO_id As Integer = 0
    Private expander As Boolean

    ''' <summary>
    ''' Embeds QuoteForm as a child control. TopLevel must be False before a form can be added to
    ''' another control's Controls collection, because Windows Forms rejects a top-level form there.
    ''' Docking with Fill and no border makes it fill Panel1.
    ''' </summary>
    Private Sub _formInForm()
        QuoteForm.TopLevel = False
        QuoteForm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        QuoteForm.Dock = DockStyle.Fill
        Me.Panel1.Controls.Add(QuoteForm)
        QuoteForm.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds the payment grid from scratch on every call. Load and the return to TabPage2 both
    ''' call it, so it must not depend on the grid's previous state.
    ''' </summary>
    Public Sub _PaymentList()
        Dim _cmd As New MySqlCommand
        Dim _ds As New DataSet
        Dim _ds2 As New DataSet

        ' Clearing first means ColumnCount and the Insert below always produce the same sixteen
        ' columns, and no second button column piles up on a repeat call.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        ' UNION takes its column names from the first SELECT, so payment_special_id comes back
        ' under payment_id. CellClick relies on that column name. UNION also drops rows that are
        ' identical in every column. The LEFT JOINs keep payments that have no concept, type or
        ' user, with null names. For example, total_mxn = amount_usd * exchange_type, so 100 *
        ' 17.5 gives 1750.
        _cmd.CommandText = "SELECT
                            a.payment_id,
                            a.payment_concept_id,
	                        b.concept_name,
                            a.payment_type_id,
	                        c.type_name,
	                        a.amount_usd,
	                        a.exchange_type,
	                        (a.amount_usd * a.exchange_type) AS total_mxn,
	                        a.date_payment,
	                        a.date_created,
	                        d.user_name
                            FROM
	                        payment AS a
	                        LEFT JOIN payment_concept AS b ON a.payment_concept_id = b.payment_concept_id
	                        LEFT JOIN payment_type AS c ON a.payment_type_id = c.payment_type_id
	                        LEFT JOIN `user` as d ON a.user_id = d.user_id
                            WHERE
                            a.source = 'OC' AND 
                            a.source_id = @po_id AND
                            a.product_id = @product_id
                            UNION
                        SELECT
                            a.payment_special_id,
                            a.payment_concept_id,
	                        b.concept_name,
                            a.payment_type_id,
	                        c.type_name,
	                        a.amount_usd,
	                        a.exchange_type,
	                        (a.amount_usd * a.exchange_type) AS total_mxn,
	                        a.date_payment,
	                        a.date_created,
	                        d.user_name
                            FROM
	                        payment_special AS a
	                        LEFT JOIN payment_concept AS b ON a.payment_concept_id = b.payment_concept_id
	                        LEFT JOIN payment_type AS c ON a.payment_type_id = c.payment_type_id
	                        LEFT JOIN `user` as d ON a.user_id = d.user_id
                            WHERE
                            a.source = 'OC' AND 
                            a.source_id = @po_form_id AND
                            a.product_id = @product_id;"
        ' The ids are sent as text. The same @product_id value filters both halves of the UNION.
        _cmd.Parameters.AddWithValue("@po_id", CStr(PO_id))
        _cmd.Parameters.AddWithValue("@product_id", CStr(productiID))
        ' The payment_special half is filtered by the order id typed on PurchaseOrderFormOLD, not
        ' by PO_id, so the two halves can point at different orders if those values differ.
        _cmd.Parameters.AddWithValue("@po_form_id", PurchaseOrderFormOLD.POIDTxt.Text)
        _ds = _GetDataSet(_cmd, "ds_payments")

        Dim _returnedRows As Integer = _ds.Tables(0).Rows.Count
        ' The count covers both tables combined, after UNION has removed duplicates.
        GroupBox2.Text = "Resultado: " & _returnedRows & " registros"

        ' With auto-generation off, only the columns defined here appear. Each column binds to the
        ' query column named in its DataPropertyName.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.ColumnCount = 15

        DataGridView1.Columns(0).Name = "concept_name"
        DataGridView1.Columns(0).HeaderText = "ConceptoPago"
        DataGridView1.Columns(0).DataPropertyName = "concept_name"
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        DataGridView1.Columns(1).Name = "type_name"
        DataGridView1.Columns(1).HeaderText = "TipoPago"
        DataGridView1.Columns(1).DataPropertyName = "type_name"
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        ' This column has no DataPropertyName, so binding never fills it. The same holds for
        ' columns 3, 7 and 8, which are also hidden.
        DataGridView1.Columns(2).Name = "previous_total_usd"
        DataGridView1.Columns(2).HeaderText = "SaldoUSD"
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(2).DefaultCellStyle.Format = "0,0.00"
        DataGridView1.Columns(2).Visible = False

        DataGridView1.Columns(3).Name = "previous_total_mxn"
        DataGridView1.Columns(3).HeaderText = "SaldoMXN"
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(3).DefaultCellStyle.Format = "0,0.00"
        DataGridView1.Columns(3).Visible = False

        DataGridView1.Columns(4).Name = "amount_usd"
        DataGridView1.Columns(4).HeaderText = "PagoUSD"
        DataGridView1.Columns(4).DataPropertyName = "amount_usd"
        DataGridView1.Columns(4).ReadOnly = True
        DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        DataGridView1.Columns(5).Name = "exchange_type"
        DataGridView1.Columns(5).HeaderText = "TipoCambio"
        DataGridView1.Columns(5).DataPropertyName = "exchange_type"
        DataGridView1.Columns(5).ReadOnly = True
        DataGridView1.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        DataGridView1.Columns(6).Name = "total_mxn"
        DataGridView1.Columns(6).HeaderText = "PagoMXN"
        DataGridView1.Columns(6).DataPropertyName = "total_mxn"
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ' The format "0,0.00" adds group separators and two decimals, so 1750 displays as
        ' 1,750.00.
        DataGridView1.Columns(6).DefaultCellStyle.Format = "0,0.00"

        DataGridView1.Columns(7).Name = "rest_usd"
        DataGridView1.Columns(7).HeaderText = "RestUSD"
        DataGridView1.Columns(7).ReadOnly = True
        DataGridView1.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(7).DefaultCellStyle.Format = "0,0.00"
        DataGridView1.Columns(7).Visible = False

        DataGridView1.Columns(8).Name = "rest_mxn"
        DataGridView1.Columns(8).HeaderText = "RestMXN"
        DataGridView1.Columns(8).ReadOnly = True
        DataGridView1.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(8).DefaultCellStyle.Format = "0,0.00"
        DataGridView1.Columns(8).Visible = False

        DataGridView1.Columns(9).Name = "date_payment"
        DataGridView1.Columns(9).HeaderText = "FechaPago"
        DataGridView1.Columns(9).DataPropertyName = "date_payment"
        DataGridView1.Columns(9).ReadOnly = True
        DataGridView1.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        DataGridView1.Columns(10).Name = "date_created"
        DataGridView1.Columns(10).HeaderText = "FechaCreacion"
        DataGridView1.Columns(10).DataPropertyName = "date_created"
        DataGridView1.Columns(10).ReadOnly = True
        DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        DataGridView1.Columns(11).Name = "user_name"
        DataGridView1.Columns(11).HeaderText = "Usuario"
        DataGridView1.Columns(11).DataPropertyName = "user_name"
        DataGridView1.Columns(11).ReadOnly = True
        DataGridView1.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        ' Columns 12 to 14 are hidden but still bound. CellClick reads payment_type_id and
        ' payment_id from them by name.
        DataGridView1.Columns(12).Name = "payment_concept_id"
        DataGridView1.Columns(12).HeaderText = "Concept_id"
        DataGridView1.Columns(12).DataPropertyName = "payment_concept_id"
        DataGridView1.Columns(12).ReadOnly = True
        DataGridView1.Columns(12).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(12).Visible = False

        DataGridView1.Columns(13).Name = "payment_type_id"
        DataGridView1.Columns(13).HeaderText = "type_id"
        DataGridView1.Columns(13).DataPropertyName = "payment_type_id"
        DataGridView1.Columns(13).ReadOnly = True
        DataGridView1.Columns(13).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(13).Visible = False

        DataGridView1.Columns(14).Name = "payment_id"
        DataGridView1.Columns(14).HeaderText = "#_PayId"
        DataGridView1.Columns(14).DataPropertyName = "payment_id"
        DataGridView1.Columns(14).ReadOnly = True
        DataGridView1.Columns(14).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(14).Visible = False

        ' UseColumnTextForButtonValue shows "Descargar" on every row without a bound value. The
        ' column must sit at index 15, which is the index CellClick tests.
        Dim _bt As New DataGridViewButtonColumn
        With _bt
            .HeaderText = "Documento"
            .Name = "attachment"
            .Text = "Descargar"
            .UseColumnTextForButtonValue = True
        End With
        DataGridView1.Columns.Insert(15, _bt)

        ' Binding happens after the columns are defined, so the data fills them by
        ' DataPropertyName instead of generating new columns.
        DataGridView1.DataSource = _ds.Tables(0)

        ' Computes the order line totals for the product. For example, quantity 4 with unit cost
        ' 10 and special price 2.5 gives 4 * 12.5 = 50 USD. With exchange_type 17 that becomes 850
        ' MXN.
        _cmd.CommandText = "SELECT
	                        (quantity * (unit_cost_tax_exc + special_price)) AS total_usd,
	                        (quantity * (unit_cost_tax_exc + special_price) * exchange_type) AS total_mxn
                            FROM
	                        purchase_order_detail
                            WHERE
                            purchase_order_id = @po_form_id AND product_id = @quote_product_id"
        ' The command object is reused, so the three parameters from the first query must be
        ' removed before the new ones are added.
        _cmd.Parameters.Clear()
        _cmd.Parameters.AddWithValue("@po_form_id", PurchaseOrderFormOLD.POIDTxt.Text)
        _cmd.Parameters.AddWithValue("@quote_product_id", QuoteForm.ProductIdTxt.Text)
        _ds2 = _GetDataSet(_cmd, "ds_amounts")
    End Sub

    Private Sub PurchaseOrderModPayment_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The starting height of 300 matches the collapsed height that the tab handler checks for.
        Me.Size = New System.Drawing.Size(740, 300)
        _PaymentList()
    End Sub

    ''' <summary>
    ''' TabPage2 shows the payment list and reloads it. Any other tab shows the embedded QuoteForm
    ''' in a taller window.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab.Name = "TabPage2" Then
            Panel1.Visible = False
            _PaymentList()
            GroupBox1.Visible = True

            ' The height changes only if it is exactly 650. It then drops in steps of 5 and stops
            ' at exactly 300, because 350 is a multiple of 5. A window at any other height is left
            ' as it is.
            If Me.Height = 650 Then
                Do Until Me.Height = 300
                    Me.Height = Me.Height - 5
                Loop
            End If
        Else
            GroupBox1.Visible = False
            GroupBox1.Visible = False
            ' The mirror of the shrink step: the height grows only from exactly 300 and stops at
            ' exactly 650.
            If Me.Height = 300 Then
                Do Until Me.Height = 650
                    Me.Height = Me.Height + 5
                Loop
            End If
            Panel1.Visible = True
            ' QuoteForm is re-embedded each time a tab other than TabPage2 is selected.
            _formInForm()
        End If
    End Sub

    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Before this form is disposed, the order form reloads its detail and runs its validation, so
    ''' it reflects any payments added here.
    ''' </summary>
    Private Sub PurchaseOrderModPayment_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        PurchaseOrderFormOLD._SearchOCDetail()

        PurchaseOrderFormOLD._Validate()

        ' QuoteForm was embedded in Panel1, so it is disposed together with this form. A later
        ' access to the QuoteForm default instance creates a new one.
        QuoteForm.Dispose()

        Dispose()
    End Sub

    Private Sub PaymentBtn_Click(sender As Object, e As EventArgs) Handles PaymentBtn.Click
        ' This opens as a modal dialog. The list here is reloaded only by Load or by switching to
        ' TabPage2, so new payments appear after one of those.
        ContainerPayment.ShowDialog()
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim _cmd As New MySqlCommand
        Dim _ds As New DataSet

        ' Index 15 is the download button column. A RowIndex of -1 is the header row, so header
        ' clicks are ignored.
        If e.ColumnIndex = 15 AndAlso e.RowIndex >= 0 Then
            If MessageBox.Show("Descargar archivo... ¿desea continuar?" & vbNewLine, "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' A payment_type_id of 3 sends the lookup to payment_special and any other value
                ' sends it to payment. The payment_id cell holds the key for either table because
                ' of the UNION alias.
                If Convert.ToInt32(DataGridView1.CurrentRow.Cells("payment_type_id").Value) = 3 Then
                    _cmd.CommandText = "SELECT document_attachment, type_ext FROM payment_special WHERE 
                                     payment_special_id = @payment_id"
                Else
                    _cmd.CommandText = "SELECT document_attachment, type_ext FROM payment WHERE 
                                     payment_id = @payment_id"
                End If
                _cmd.Parameters.AddWithValue("@payment_id", DataGridView1.CurrentRow.Cells("payment_id").Value)
                _ds = _GetDataSet(_cmd, "ds_attach")


                Dim _returnedRows As Integer = _ds.Tables(0).Rows.Count

                ' If the key matches no row, the user is warned and nothing is saved.
                If _returnedRows = 0 Then
                    MsgBox("No existe un documento adjuntado", MsgBoxStyle.Critical, "Aviso")
                    Exit Sub
                End If

                ' The attachment is stored as Base64 text. type_ext includes the dot, so ".pdf"
                ' produces the filter "PDF (*.pdf)|*.pdf".
                Dim _file As String = _ds.Tables(0).Rows(0)("document_attachment").ToString
                Dim _ext As String = _ds.Tables(0).Rows(0)("type_ext").ToString

                Dim _type As String = _ext.Replace(".", "")
                _type = _type.ToUpper()

                SaveFileDialog1.InitialDirectory = "C:\"
                SaveFileDialog1.Title = "Guardar en..."
                SaveFileDialog1.Filter = _type & " (*" & _ext & ")|*" & _ext
                If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' The Base64 text is decoded only after the user confirms a target file, so
                    ' cancelling the dialog does no decoding.
                    Dim pdfBytes() As Byte = Convert.FromBase64String(_file)

                    Dim dir As String

                    dir = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                    ' Creating the directory lets a typed path with missing folders still be
                    ' written.
                    If Not System.IO.Directory.Exists(dir) Then
                        System.IO.Directory.CreateDirectory(dir)
                    End If

                    ' FileMode.Create overwrites an existing file of the same name. Process.Start
                    ' then opens the saved file with the application associated with its
                    ' extension.
                    Dim stream As New System.IO.FileStream(SaveFileDialog1.FileName, System.IO.FileMode.Create)
                    stream.Write(pdfBytes, 0, pdfBytes.Length)
                    stream.Close()
                    System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
                End If
            End If
        End If
    End Sub
End Class
