''' <summary>
''' Lists warehouse transfers in a grid and opens one in WarehouseTransferForm or reopens that form
''' fresh. The search button runs _Search, which queries the transfer header view, filtered by the
''' search text when it is long enough. It then rebuilds the grid with a leading checkbox column
''' named "chk" and binds the result table. The select and unselect links write to every row's "chk"
''' cell, so they depend on a search having created that column. A row double-click sends the row's
''' transfer_id to WarehouseTransferForm with SourceLBL set to 0, while Button1 disposes that form
''' and shows it again with SourceLBL set to 1.
''' </summary>
Public Class WarehouseTransferList

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _Search()
    End Sub

    Sub _Search()
        Dim SKey As String
        Dim _column_parent As DataGridViewCheckBoxColumn

        SKey = SearchTxt.Text

        Dim _CommandSQL As New MySql.Data.MySqlClient.MySqlCommand
        Dim _ds As DataSet, _Total As Integer

        ' Clearing first means every search rebuilds the layout from an empty grid. A search with
        ' no rows leaves the grid with no columns at all.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        MDIParent1.MDIMessage_lbl.Text = "Ejecutando query..."

        _CommandSQL.CommandText = "SELECT * FROM mu_v_transferheaderinfo WHERE 1=1"

        ' The filter applies only above three characters. For example, "123" lists every transfer,
        ' while "1234" matches a transfer_id equal to 1234 or any reference containing "1234". The
        ' text is passed as parameters rather than joined into the SQL.
        If Len(SKey) > 3 Then
            _CommandSQL.CommandText &= " AND (transfer_id = @skey OR reference like @skeylike )"
            _CommandSQL.Parameters.AddWithValue("@skey", SKey)
            _CommandSQL.Parameters.AddWithValue("@skeylike", "%" & SKey & "%")
        End If

        ' The ordering is appended after the optional filter so it always ends the statement,
        ' whichever branch ran.
        _CommandSQL.CommandText &= " ORDER BY date_created"

        ' The code reads Tables(0), so ModelMain._GetDataSet must return a DataSet holding at
        ' least one table.
        _ds = (ModelMain._GetDataSet(_CommandSQL, "ds_list"))
        _Total = _ds.Tables(0).Rows.Count

        ' With zero rows, nothing is bound. The count shows 0, the status label is reset and a
        ' message box reports the empty result.
        If _Total <= 0 Then
            GroupBox2.Text = "Resultado: 0"
            MDIParent1.MDIMessage_lbl.Text = "..."
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
        Else
            GroupBox2.Text = "Resultado: " & CStr(_Total) & " registros"

            DataGridView1.AutoGenerateColumns = False 'debe ser antes del ColumnCount

            ' ColumnCount creates 10 text columns; inserting the checkbox at index 0 shifts them to
            ' 1..10, so Columns(10) exists only after that insert.
            DataGridView1.ColumnCount = 10

            'variable para mappear la celda del checkbox
            _column_parent = New DataGridViewCheckBoxColumn

            'propiedades antes de llenar el DataGridView
            _column_parent.HeaderText = ""
            _column_parent.Width = 25
            _column_parent.Name = "chk"

            ' After the insert, the checkbox is Columns(0), and LinkSelectAll and LinkUnselectAll
            ' find it by the name "chk". Because AutoGenerateColumns is off, only view columns
            ' mapped below through DataPropertyName appear in the grid.
            DataGridView1.Columns.Insert(0, _column_parent)
            '<------------------------------------------------>

            'propiedades antes de llenar el DataGridView                                  
            DataGridView1.Columns(1).Name = "transfer_id"
            DataGridView1.Columns(1).HeaderText = "#Id"
            DataGridView1.Columns(1).DataPropertyName = "transfer_id"
            DataGridView1.Columns(1).Width = 30
            DataGridView1.Columns(1).ReadOnly = True

            DataGridView1.Columns(2).Name = "status_name"
            DataGridView1.Columns(2).HeaderText = "Estatus"
            DataGridView1.Columns(2).DataPropertyName = "status_name"
            DataGridView1.Columns(2).ReadOnly = True
            DataGridView1.Columns(2).Width = 70

            DataGridView1.Columns(3).Name = "reference"
            DataGridView1.Columns(3).HeaderText = "Referencia"
            DataGridView1.Columns(3).DataPropertyName = "reference"
            DataGridView1.Columns(3).ReadOnly = True
            DataGridView1.Columns(3).Width = 50

            DataGridView1.Columns(4).Name = "total_qty"
            DataGridView1.Columns(4).HeaderText = "TotalPiezas"
            DataGridView1.Columns(4).DataPropertyName = "total_qty"
            DataGridView1.Columns(4).Width = 30
            DataGridView1.Columns(4).ReadOnly = True

            DataGridView1.Columns(5).Name = "total_items"
            DataGridView1.Columns(5).HeaderText = "TotalItems"
            DataGridView1.Columns(5).DataPropertyName = "total_items"
            DataGridView1.Columns(5).Width = 70
            DataGridView1.Columns(5).ReadOnly = True

            DataGridView1.Columns(6).Name = "source_location_reference"
            DataGridView1.Columns(6).HeaderText = "Origen"
            DataGridView1.Columns(6).DataPropertyName = "source_location_reference"
            DataGridView1.Columns(6).Width = 70
            DataGridView1.Columns(6).ReadOnly = True

            DataGridView1.Columns(7).Name = "destination_location_reference"
            DataGridView1.Columns(7).HeaderText = "Destino"
            DataGridView1.Columns(7).DataPropertyName = "destination_location_reference"
            DataGridView1.Columns(7).Width = 70
            DataGridView1.Columns(7).ReadOnly = True

            DataGridView1.Columns(8).Name = "date_created"
            DataGridView1.Columns(8).HeaderText = "Creacion"
            DataGridView1.Columns(8).DataPropertyName = "date_created"
            DataGridView1.Columns(8).Width = 70
            DataGridView1.Columns(8).ReadOnly = True

            DataGridView1.Columns(9).Name = "comments"
            DataGridView1.Columns(9).HeaderText = "Comentarios"
            DataGridView1.Columns(9).DataPropertyName = "comments"
            DataGridView1.Columns(9).Width = 70
            DataGridView1.Columns(9).ReadOnly = True

            DataGridView1.Columns(10).Name = "user_fullname"
            DataGridView1.Columns(10).HeaderText = "CreadoPor"
            DataGridView1.Columns(10).DataPropertyName = "user_fullname"
            DataGridView1.Columns(10).Width = 70
            DataGridView1.Columns(10).ReadOnly = True

            ' Binding comes after the column setup, so the incoming rows fill the mapped columns
            ' rather than generating new ones.
            DataGridView1.DataSource = _ds.Tables(0)

            MDIParent1.MDIMessage_lbl.Text = "..."
        End If

    End Sub

    Private Sub LinkSelectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelectAll.LinkClicked
        Dim i As Integer

        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = True
        Next
    End Sub

    Private Sub LinkUnselectAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkUnselectAll.LinkClicked
        Dim i As Integer

        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Cells("chk").Value = False
        Next
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim _SchID As Integer

        ' The id is read from the "transfer_id" column of the current row. CInt requires that cell
        ' to hold a numeric value.
        _SchID = CInt(DataGridView1.CurrentRow.Cells("transfer_id").Value)

        ' The text boxes are set before Show, so the form already has the id and the 0 flag when
        ' it appears. Button1 takes the other path and sets 1.
        WarehouseTransferForm.SourceLBL.Text = 0
        WarehouseTransferForm.TransferIDTxt.Text = _SchID
        WarehouseTransferForm.MdiParent = MDIParent1
        WarehouseTransferForm.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Disposing the default form instance makes the next reference create a new
        ' WarehouseTransferForm. Button1 therefore opens a form without values left from an
        ' earlier double-click.
        WarehouseTransferForm.Dispose()
        WarehouseTransferForm.SourceLBL.Text = 1
        WarehouseTransferForm.MdiParent = MDIParent1
        WarehouseTransferForm.Show()


    End Sub
End Class
