' Searches purchase order headers in a MySQL view by free text, supplier, status and an optional
' date range, and shows them in a grid whose first column is a checkbox. Load fills the supplier
' and status lists, each with a zero-id row first, and the search treats zero as no filter. The
' checked rows then drive the other actions: the select/unselect-all links, the "AplicarPago" bulk
' action that hands order ids to PurchaseSelectPaymentNote, and the export of rows to a
' semicolon-delimited text file. Grid columns are rebuilt on each search, so these actions depend
' on a search having run first.
Imports MySql.Data.MySqlClient
Imports System.IO

Public Class PurchaseOrderList
    Public ex_cancel_type_id As Integer = 0
    Public ex_cancel_reason As String
    Public selected_paymentnote_id As Integer = 0 ' 0 - Nueva nota, ....N - Nota especifica


#Region "LOAD"
    Private Sub PurchaseOrderList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim _cmd As New MySqlCommand
        ' The UNION adds a zero-id placeholder row, and ORDER BY 2 sorts by name. SelectedIndex 0
        ' then picks whichever row sorts first.
        _cmd.CommandText = "SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2"
        Dim _ds As DataSet = _GetDataSet(_cmd, "ds_supplier_list")

        With CBSupplier_id
            .DataSource = _ds.Tables(0)
            .DisplayMember = "supplier_name"
            .ValueMember = "supplier_id"
            .SelectedIndex = 0
        End With

        Dim cmd As New MySqlCommand
        cmd.CommandText = "SELECT 0 AS 'purchase_order_status_id', '--Todos--' AS 'status_name' UNION SELECT purchase_order_status_id,status_name FROM purchase_order_status WHERE purchase_order_status_id IN (1,8,9)  ORDER BY 2;"
        Dim _ds_pos As DataSet = _GetDataSet(cmd, "ds_status_list")

        With StatusIdCB
            .DataSource = _ds_pos.Tables(0)
            .DisplayMember = "status_name"
            .ValueMember = "purchase_order_status_id"
            .SelectedIndex = 0
        End With

        ' The defaults make a two-day range: a start day D and an end day D+1 send the search down
        ' its range branch, which matches from D up to midnight after D+1.
        DateTimePicker1.Value = Date.Now.AddDays(0)
        DateTimePicker2.Value = Date.Now.AddDays(1)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _SearchPuchaseOrderList()
    End Sub

    ''' <summary>
    ''' Builds the query by appending AND clauses to "WHERE 1=1", so each filter can be added or
    ''' skipped on its own. It then rebinds the grid with a checkbox column in front of seven bound
    ''' columns.
    ''' </summary>
    Public Sub _SearchPuchaseOrderList()

        ' Both dates are cut to yyyy-MM-dd text, which drops the time. Fixed-width year-month-day
        ' strings compare lexically in date order, so the check below can compare them as strings.
        Dim _date_1 As Date = Convert.ToDateTime(DateTimePicker1.Text)
        Dim _date_prounded_string As String = String.Format("{0:yyyy-MM-dd}", _date_1)

        Dim _date_2 As Date = Convert.ToDateTime(DateTimePicker2.Text)
        Dim _date_prounded_string2 As String = String.Format("{0:yyyy-MM-dd}", _date_2)

        Dim _supplier_id As Integer
        _supplier_id = CBSupplier_id.SelectedValue.ToString

        Dim _status_id As Integer
        _status_id = StatusIdCB.SelectedValue.ToString

        Dim _searched_word As String
        _searched_word = SearchTxt.Text

        Dim cmd As New MySqlCommand

        ' Clearing the columns keeps repeated searches from stacking extra columns on top of the
        ' ones added below.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        If chb_FilterByDate.Checked = True Then
            ' An inverted range resets both pickers to today and returns before any query runs,
            ' which leaves the grid empty.
            If _date_prounded_string > _date_prounded_string2 Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Return
            End If
        Else
            ' "0" marks the date filter as off, and the date clause below checks for it.
            _date_prounded_string = "0"
            _date_prounded_string2 = "0"
        End If

        cmd.CommandText = "SELECT * FROM ralvenor_v_purchase_order_header_list WHERE 1=1 "

        If Len(_searched_word) > 0 Then
            cmd.CommandText = cmd.CommandText & "AND (purchase_order_id LIKE @searched_word OR 
                                       supplier_name LIKE @searched_word) "
            ' The % wrapping turns the term into a contains-match. For example, "12" matches order
            ' 312 or any supplier name containing "12".
            cmd.Parameters.AddWithValue("@searched_word", "%" & _searched_word & "%")
        End If

        If _supplier_id <> "0" Then
            cmd.CommandText = cmd.CommandText & "AND (supplier_id = " & _supplier_id & ")"
        End If

        If _status_id <> 0 Then
            cmd.CommandText = cmd.CommandText & " AND (purchase_order_status_id = " & _status_id & ")"
        End If

        If _date_prounded_string <> "0" And _date_prounded_string2 <> "0" Then
            ' A one-day range matches date_created whose text contains that date. A wider range
            ' runs up to, but not including, midnight after the end date, so the whole end day is
            ' included.
            If _date_prounded_string = _date_prounded_string2 Then
                cmd.CommandText = cmd.CommandText & " AND date_created like '%" & _date_prounded_string & "%'"
            Else
                cmd.CommandText = cmd.CommandText & " AND date_created >= '" & _date_prounded_string & "' AND date_created < DATE_ADD('" & _date_prounded_string2 & "', INTERVAL 1 DAY)"
            End If
        End If

        'ADD SORT
        cmd.CommandText = cmd.CommandText & " ORDER BY  date_created DESC"

        ' Only the first table of the returned DataSet is used, both for the row count and as the
        ' grid's source.
        Dim _ds_orders_list As DataSet = _GetDataSet(cmd, "ds_orderlist")
        Dim _Rows As Integer = _ds_orders_list.Tables(0).Rows.Count

        If _Rows > 0 Then
            GroupBox2.Text = "Resultado: " & _Rows & " registros"


            With DataGridView1
                ' ColumnCount 7 creates text columns 0 to 6. Inserting the checkbox at index 0
                ' shifts them to 1 to 7, which is why indexes 1 to 7 are set up here. With
                ' AutoGenerateColumns off, other view fields such as supplier_id are not shown,
                ' but they can still be read through each row's DataBoundItem.
                .AutoGenerateColumns = False
                .ColumnCount = 7

                'CHECKBOX 
                Dim columnchecbox As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
                columnchecbox.HeaderText = ""
                columnchecbox.Width = 25
                ' The "chk" name is how the select-all links, Button2 and _CreatePaymentNote find
                ' this column. The export reads it by index 0 instead.
                columnchecbox.Name = "chk"

                .Columns.Insert(0, columnchecbox)
                'INTERNAL ORDER ID
                .Columns(1).Name = "purchase_order_id"
                .Columns(1).HeaderText = "#PO_iD"
                .Columns(1).DataPropertyName = "purchase_order_id"
                .Columns(1).Width = 60
                .Columns(1).ReadOnly = True

                'SUPPLER_NAME
                .Columns(2).Name = "supplier_name"
                .Columns(2).HeaderText = "Proveedor"
                .Columns(2).DataPropertyName = "supplier_name"
                .Columns(2).ReadOnly = True
                .Columns(2).Width = 50

                'STATUS NAME
                .Columns(3).Name = "status_name"
                .Columns(3).HeaderText = "Status"
                .Columns(3).DataPropertyName = "status_name"
                .Columns(3).ReadOnly = True

                .Columns(4).Name = "quantity_requested"
                .Columns(4).HeaderText = "CantidadSol"
                .Columns(4).DataPropertyName = "quantity_requested"
                .Columns(4).ReadOnly = True

                .Columns(5).Name = "quantity_received"
                .Columns(5).HeaderText = "CantidadRec"
                .Columns(5).DataPropertyName = "quantity_received"
                .Columns(5).ReadOnly = True

                .Columns(6).Name = "user_name"
                .Columns(6).HeaderText = "Usuario"
                .Columns(6).DataPropertyName = "user_name"
                .Columns(6).ReadOnly = True

                .Columns(7).Name = "date_created"
                .Columns(7).HeaderText = "FechaCreacion"
                .Columns(7).DataPropertyName = "date_created"
                .Columns(7).ReadOnly = True

                .DataSource = _ds_orders_list.Tables(0)
                .AutoResizeColumns() ' Mono leaves the columns sized before the rows arrive a few pixels wide
            End With

            MDIParent1.MDIMessage_lbl.Text = "..."

        Else

            ' With no rows, the grid stays empty from the clear above, and only the count label
            ' and a message report the result.
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", vbCritical, "Sin resultados")

        End If


    End Sub

    ''' <summary>
    ''' Counts the checked rows and warns and stops if there are none. Otherwise it sums the
    ''' advance, final and special-price values of the checked rows and sets them on
    ''' AccountingPaymentNoteForm before opening it modally.
    ''' </summary>
    Private Sub _CreatePaymentNote()

        Dim _c = (From x As DataGridViewRow In DataGridView1.Rows Where x.Cells("chk").Value = True Select x).ToList.Count

        Dim _totalAdv As Double
        Dim _totalFinal As Double
        Dim _totalSpe As Double

        If _c = 0 Then
            MsgBox("CALMA CALMA CALMA!!!" & Chr(13) & "***Recuerda: " & Chr(13) & "Debes seleccionar ordenes de compra. (n_n)Y", vbInformation, "Aviso")
            Exit Sub
        Else

                For _i As Integer = 0 To DataGridView1.Rows.Count - 1
                    ' Convert.ToBoolean returns False for a cell that was never ticked (Nothing),
                    ' so those rows are skipped.
                    If (Convert.ToBoolean(DataGridView1.Item("chk", _i).Value)) Then
                        _totalAdv += Convert.ToDouble(DataGridView1.Rows(_i).Cells("advance_usd").Value.ToString)
                        _totalFinal += Convert.ToDouble(DataGridView1.Rows(_i).Cells("final_payment_usd").Value.ToString)
                        _totalSpe += Convert.ToDouble(DataGridView1.Rows(_i).Cells("special_price_usd").Value.ToString)
                    End If
                Next

        End If

        AccountingPaymentNoteForm.advPay = _totalAdv
        AccountingPaymentNoteForm.FinalPay = _totalFinal
        AccountingPaymentNoteForm.SpePay = _totalSpe

        AccountingPaymentNoteForm.ShowDialog()

    End Sub

    Private Sub btnPayment_Click(sender As Object, e As EventArgs)
        _CreatePaymentNote()


    End Sub

#End Region

#Region "DATAGRID EVENTS"

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Then

        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then runs the action chosen in ActionMerchantCB. Only "AplicarPago"
    ''' is recognised.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim f As DialogResult
        f = MessageBox.Show("¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?", "Aviso", MessageBoxButtons.YesNo)
        If f = vbNo Then Exit Sub

        Dim _selected_action As String
        _selected_action = ActionMerchantCB.SelectedItem

        If _selected_action = "AplicarPago" Then
            Dim _purchaseorderid As Integer
            Dim _suppliername As String
            Dim _supplierid As Integer
            ' The dialog's grid is cleared first so rows from an earlier opening do not pile up
            ' with the new ones.
            PurchaseSelectPaymentNote.DataGridView1.Rows.Clear()
            For count As Integer = 0 To DataGridView1.Rows.Count - 1
                If CBool(DataGridView1.Rows.Item(count).Cells("chk").Value) Then
                    ' An order row with a null id is still passed on, as id 0.
                    If IsDBNull(DataGridView1.Rows.Item(count).Cells("purchase_order_id").Value) Then
                        _purchaseorderid = 0
                    Else
                        _purchaseorderid = CInt(DataGridView1.Rows.Item(count).Cells("purchase_order_id").Value)
                    End If
                    _suppliername = CStr(DataGridView1.Rows.Item(count).Cells("supplier_name").Value)
                    ' supplier_id is not a grid column, so it is read from the DataRowView bound
                    ' to the row.
                    _supplierid = CInt(CType(DataGridView1.Rows.Item(count).DataBoundItem, DataRowView)("supplier_id"))
                    ' Each checked order becomes a row of its id and a starting amount of "0.00".
                    Dim newrow = New String() {_purchaseorderid, "0.00"}
                    PurchaseSelectPaymentNote.DataGridView1.Rows.Add(newrow)
                    ' The supplier name and id are overwritten for each checked row, so the dialog
                    ' shows the supplier of the last checked row.
                    PurchaseSelectPaymentNote.SupplierNameTxt.Text = _suppliername
                    PurchaseSelectPaymentNote.SupplierIDLbl.Text = _supplierid
                End If
            Next
            PurchaseSelectPaymentNote.ShowDialog()
        Else
            MsgBox("Accion no reconocida", vbInformation, "Aviso")
        End If

    End Sub

    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        ' Ticks every row in the grid, including rows that are not currently visible.
        For count As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows.Item(count).Cells("chk").Value = True
        Next
    End Sub

    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        For count As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows.Item(count).Cells("chk").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Writes a header line and then each checked row as a line of semicolon-separated values into
    ''' a fixed folder, creating the folder if it is missing. It then opens the folder.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim today As Date = Date.Now

        Dim _direccion As String = "\MerchantExportRALVENOR"

        If Directory.Exists(_direccion) = False Then
            System.IO.Directory.CreateDirectory(_direccion)
        End If

        Dim fic As StreamWriter
        ' The name holds the padded month, day, hour and minute. For example, March 5 at 14:07
        ' gives "ralvenor_purchase_list03051407.txt". CreateText overwrites an existing file.
        fic = File.CreateText(_direccion & "\ralvenor_purchase_list" & today.ToString("MMddHHmm") & ".txt")
        Dim strDelimitador As String = ";"
        Dim strTexto As String
        ' This is the last column index. The delimiter is added after every field except the last,
        ' so each line has one fewer semicolon than there are columns.
        Dim lngPosDel As Integer = DataGridView1.Columns.Count - 1
        Dim i As Integer
        Dim filadata As String
        Dim cuentaDatos As Integer

        'Escribe nombres de columnas
        Dim numerodatos As Boolean
        numerodatos = True

        filadata = ""
        If numerodatos = True Then
            For cuentaDatos = 0 To lngPosDel
                ' The header uses column Names, not header texts. After a search it reads
                ' "chk;purchase_order_id;supplier_name;status_name;quantity_requested;quantity_received;user_name;date_created".
                filadata = filadata + Replace(DataGridView1.Columns(cuentaDatos).Name, strDelimitador, "", , , CompareMethod.Binary) & IIf(cuentaDatos < lngPosDel, strDelimitador, "")
            Next
            fic.WriteLine(filadata)
        End If

        'Escribe datos
        For i = 0 To DataGridView1.Rows.Count - 1
            ' Cell 0 is the checkbox column, so only ticked rows are written, and their first
            ' field is the checkbox value "True".
            If CBool(DataGridView1.Rows.Item(i).Cells(0).Value) Then
                filadata = ""
                For cuentaDatos = 0 To lngPosDel
                    ' Null and DBNull cells are written as "NA", which keeps every line at the
                    ' same field count.
                    If IsDBNull(DataGridView1.Rows.Item(i).Cells(cuentaDatos).Value) Or IsNothing(DataGridView1.Rows.Item(i).Cells(cuentaDatos).Value) Then
                        filadata = filadata + Replace("NA", strDelimitador, "", , , CompareMethod.Binary) & IIf(cuentaDatos < lngPosDel, strDelimitador, "")
                    Else
                        strTexto = DataGridView1.Rows(i).Cells(cuentaDatos).Value.ToString
                        ' Carriage returns and line feeds are removed so that each record stays on
                        ' one line. Semicolons are stripped in the next step for the same reason.
                        strTexto = strTexto.Replace(vbCr, "")
                        strTexto = strTexto.Replace(vbLf, "")
                        filadata = filadata + Replace(strTexto, strDelimitador, "", , , CompareMethod.Binary) & IIf(cuentaDatos < lngPosDel, strDelimitador, "")
                    End If
                Next
                fic.WriteLine(filadata)
            End If
        Next

        ' Closing flushes the buffered text to the file before the folder is opened below.
        fic.Close()
        MsgBox("Se exporto correctamente")
        ' On Unix the path is switched to forward slashes and opened with xdg-open. Elsewhere the
        ' folder is opened through the shell.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & _direccion.Replace("\", "/") & """") Else System.Diagnostics.Process.Start(_direccion)

    End Sub
#End Region


End Class
