' Searches payment notes in a MySQL view, shows them in a grid with a leading checkbox column, and
' exports the checked rows to a semicolon-delimited text file. _search builds a parameterized
' query from a comma-separated id list and an optional date range, fetches it through _GetDataSet,
' then defines the grid columns by hand and binds the first table. The "chk" column at index 0,
' created by _search, is what select-all, unselect-all and the export read, so those actions need
' a search to have run first. Double-clicking the id column opens a detail dialog for the current
' row.
Imports MySql.Data.MySqlClient

Public Class AccountingPaymentNoteList

    Private Sub AccountingPaymentNoteList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The pickers default to today and tomorrow, so a date-filtered search with these defaults
        ' takes the range branch and covers both days.
        DateTimePicker1.Value = DateTime.Now.AddDays(0)
        DateTimePicker2.Value = DateTime.Now.AddDays(1)


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click


        _search()

    End Sub

    Public Sub _search()

        Dim cmd As New MySqlCommand
        ' Clearing the columns on every call stops repeated searches from stacking another
        ' checkbox column and more fixed columns onto the grid.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        Dim RegisterCount As Integer

        Dim search As String = SearchTxt.Text

        Dim vdate_fr As DateTime = Convert.ToDateTime(DateTimePicker1.Text)
        ' The yyyy-MM-dd text sorts the same way as the dates it stands for, which is what lets
        ' the plain string comparison further down detect a reversed range.
        Dim date_fr As String = String.Format("{0:yyyy-MM-dd}", vdate_fr)

        Dim vdate_to As DateTime = Convert.ToDateTime(DateTimePicker2.Text)
        Dim date_to As String = String.Format("{0:yyyy-MM-dd}", vdate_to)

        cmd.CommandText = "SELECT * FROM ralvenor_v_bitacora_payment_notes AS a  WHERE 1=1"

        'Order No
        If Len(search) > 0 Then
            ' Each comma-separated piece gets its own numbered parameter, so "5,7" becomes IN
            ' (@payment_note_id0,@payment_note_id1) with 5 and 7 bound as values.
            Dim OrderNoteIds() As String = search.Split(","c)
            Dim OrderNoteParams As New List(Of String)
            For p As Integer = 0 To OrderNoteIds.Length - 1
                OrderNoteParams.Add("@payment_note_id" & p)
                cmd.Parameters.AddWithValue("@payment_note_id" & p, OrderNoteIds(p))
            Next
            cmd.CommandText = cmd.CommandText & " AND (a.payment_note_id in (" & String.Join(",", OrderNoteParams) & ") )"

        End If

        'Date
        If chb_FilterByDate.Checked = True Then
            ' A reversed range resets both pickers to today and leaves before any query runs, with
            ' the grid already emptied.
            If date_fr > date_to Then
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                MDIParent1.MDIMessage_lbl.Text = "..."
                MsgBox("La fecha final debe ser posterior a la inicial.")
                Exit Sub
            End If

        Else
            ' "0" marks the date filter as off; the check that follows skips every date condition
            ' when it sees it.
            date_fr = "0"
            date_to = "0"

        End If

        If date_fr <> "0" And date_to <> "0" Then
            ' When both ends fall on the same day, LIKE matches any stored value whose text
            ' contains that day, including values with a time part. A range runs up to, but not
            ' including, midnight after the end day, so the whole end day is included.
            If date_fr = date_to Then
                cmd.CommandText = cmd.CommandText & " AND (date_payment like @date_like)"
                cmd.Parameters.AddWithValue("@date_like", "%" & date_fr & "%")
            Else
                cmd.CommandText = cmd.CommandText & " AND (date_payment >= @date_fr AND date_payment < DATE_ADD(@date_to, INTERVAL 1 DAY))"
                cmd.Parameters.AddWithValue("@date_fr", date_fr)
                cmd.Parameters.AddWithValue("@date_to", date_to)

            End If

        End If


        ' Only the first table of the returned set is used, both for the count and for binding.
        Dim rset As DataSet = _GetDataSet(cmd, "ds_quotelist")

        RegisterCount = rset.Tables(0).Rows.Count

        ' With no rows, the grid stays empty because its columns and source were cleared at the
        ' start.
        If RegisterCount <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Exit Sub
        End If

        GroupBox2.Text = "Resultado: " & RegisterCount & " registros"

        ' With auto-generation off, only the columns defined here appear, each matched to a table
        ' field by its DataPropertyName.
        DataGridView1.AutoGenerateColumns = False
        ' Nine plain columns are created at indices 0 to 8; inserting the checkbox at index 0
        ' shifts them to 1 to 9, which is why the named columns below run from 1 through 9.
        DataGridView1.ColumnCount = 9

        'checkboxes
        Dim Check_Box As New DataGridViewCheckBoxColumn()
        Check_Box.HeaderText = ""
        Check_Box.Width = 25
        Check_Box.Name = "chk"
        DataGridView1.Columns.Insert(0, Check_Box)

        DataGridView1.Columns(1).Name = "payment_note_id"
        DataGridView1.Columns(1).HeaderText = "#NotaPago"
        DataGridView1.Columns(1).DataPropertyName = "payment_note_id"
        DataGridView1.Columns(1).Width = 100
        DataGridView1.Columns(1).ReadOnly = True

        DataGridView1.Columns(2).Name = "supplier_name"
        DataGridView1.Columns(2).HeaderText = "Proveedor"
        DataGridView1.Columns(2).DataPropertyName = "supplier_name"
        DataGridView1.Columns(2).Width = 60
        DataGridView1.Columns(2).ReadOnly = True

        DataGridView1.Columns(3).Name = "amount_usd"
        DataGridView1.Columns(3).HeaderText = "MontoPagadoUSD"
        DataGridView1.Columns(3).DataPropertyName = "amount_usd"
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(3).Width = 50
        DataGridView1.Columns(3).DefaultCellStyle.Format = "0,0.00"

        DataGridView1.Columns(4).Name = "exchange_type"
        DataGridView1.Columns(4).HeaderText = "TipoCambio"
        DataGridView1.Columns(4).DataPropertyName = "exchange_type"
        DataGridView1.Columns(4).Width = 50
        DataGridView1.Columns(4).ReadOnly = True

        DataGridView1.Columns(5).Name = "sum_amount_payed_usd"
        DataGridView1.Columns(5).HeaderText = "MontoAplicadoUSD"
        DataGridView1.Columns(5).DataPropertyName = "sum_amount_payed_usd"
        DataGridView1.Columns(5).ReadOnly = True
        DataGridView1.Columns(5).Width = 50
        DataGridView1.Columns(5).DefaultCellStyle.Format = "0,0.00"

        DataGridView1.Columns(6).Name = "balance"
        DataGridView1.Columns(6).HeaderText = "Balance"
        DataGridView1.Columns(6).DataPropertyName = "balance"
        DataGridView1.Columns(6).Width = 70
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(6).DefaultCellStyle.Format = "0,0.00"


        DataGridView1.Columns(7).Name = "date_payment"
        DataGridView1.Columns(7).HeaderText = "FechaPago"
        DataGridView1.Columns(7).DataPropertyName = "date_payment"
        DataGridView1.Columns(7).Width = 70
        DataGridView1.Columns(7).ReadOnly = True

        DataGridView1.Columns(8).Name = "comments"
        DataGridView1.Columns(8).HeaderText = "Comentarios"
        DataGridView1.Columns(8).DataPropertyName = "comments"
        DataGridView1.Columns(8).Width = 70
        DataGridView1.Columns(8).ReadOnly = True
        DataGridView1.Columns(8).Visible = True

        DataGridView1.Columns(9).Name = "bank_name"
        DataGridView1.Columns(9).HeaderText = "Banco"
        DataGridView1.Columns(9).DataPropertyName = "bank_name"
        DataGridView1.Columns(9).Width = 70
        DataGridView1.Columns(9).ReadOnly = True
        DataGridView1.Columns(9).Visible = True

        ' Binding happens after the columns exist so that each DataPropertyName maps onto its
        ' field.
        DataGridView1.DataSource = rset.Tables(0)

        MDIParent1.MDIMessage_lbl.Text = "..."

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        ' The label text is set before ShowDialog so it is already in place when the modal form
        ' opens.
        AccountingPaymentNoteForm.SourceLbl.Text = "1"
        AccountingPaymentNoteForm.ShowDialog()

    End Sub

    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        ' Every row's "chk" cell is set; the export loop later reads these same values through
        ' Cells(0).
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = True
        Next

    End Sub

    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked

        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = False
        Next

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim date1 As Date = Date.Now
        Dim folderPath As String
        ' A path starting with a backslash is rooted at the current drive on Windows, not at the
        ' working folder.
        folderPath = "\MerchantExportRALVENOR"
        If Not System.IO.Directory.Exists(folderPath) Then
            System.IO.Directory.CreateDirectory(folderPath)
        End If

        Dim ofile As IO.StreamWriter
        ' The name carries the full padded date and time down to the second. CreateText replaces
        ' any existing file with that name.
        ofile = IO.File.CreateText(folderPath & "\paynotes_list_" & date1.ToString("yyyyMMdd_HHmmss") & ".txt")

        Dim colDel As String = ";"
        Dim Value As String
        Dim i As Int32
        Dim RowValue As String
        Dim HeaderRowValue As String

        Dim MAX_COLS As Int32
        MAX_COLS = DataGridView1.Columns.Count - 1

        ' The header line is written only while this flag is True, which it always is here.
        Dim EncodeHTML As Boolean = True
        'first, the headers
        RowValue = ""
        If EncodeHTML Then
            For i = 0 To MAX_COLS
                ' Headers come from each column's Name rather than its HeaderText, so the first
                ' fields read chk;payment_note_id;supplier_name.
                RowValue += Replace(DataGridView1.Columns(i).Name, colDel, "") & IIf(i < MAX_COLS, colDel, "")
            Next
            ofile.WriteLine(RowValue)
        End If

        For iRows As Int32 = 0 To DataGridView1.Rows.Count - 1

            ' Cells(0) is the checkbox column; a cell never ticked holds Nothing, which converts
            ' to False, so only ticked rows are written.
            If DataGridView1.Rows(iRows).Cells(0).Value Then

                RowValue = ""

                For i = 0 To MAX_COLS
                    ' Empty or null cells are written as NA, so every line keeps the same number
                    ' of fields as the header.
                    If IsDBNull(DataGridView1.Rows(iRows).Cells(i).Value) Or IsNothing(DataGridView1.Rows(iRows).Cells(i).Value) Then
                        RowValue += Replace("NA", colDel, "") & IIf(i < MAX_COLS, colDel, "")
                    Else
                        ' Line breaks are removed and the delimiter is stripped from each value,
                        ' so each record stays on one line with its fields in place; "a;b" is
                        ' written as "ab".
                        Value = DataGridView1.Rows(iRows).Cells(i).Value.ToString()
                        Value = Value.Replace(vbCr, "")
                        Value = Value.Replace(vbLf, "")
                        RowValue += Replace(Value, colDel, "") & IIf(i < MAX_COLS, colDel, "")
                    End If
                Next
                ofile.WriteLine(RowValue)
            End If

        Next
        ' Closing the writer flushes the buffered text to disk before the folder is opened.
        ofile.Close()
        MsgBox("Se exporto correctamente")
        ' On Unix the backslashes are turned into slashes and the folder is handed to xdg-open;
        ' elsewhere the folder path goes straight to Process.Start.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & folderPath.Replace("\", "/") & """") Else Process.Start(folderPath)
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' Only a double-click on the #NotaPago column opens the detail form, and the id passed to
        ' it is read from the current row's payment_note_id cell.
        If e.ColumnIndex = 1 Then
            AccountingPaymentNoteDetail.PaymentNoteIdTxt.Text = DataGridView1.CurrentRow.Cells("payment_note_id").Value
            AccountingPaymentNoteDetail.ShowDialog()
        End If

    End Sub
End Class
