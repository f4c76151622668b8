Imports MySql.Data.MySqlClient
Public Class SupplierListfrm

    Private Sub SupplierListfrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Checking RadioButton3 raises its CheckedChanged handler, which does the first load, so
        ' no direct load call is made here.
        Me.RadioButton3.Checked = True
    End Sub

    Public Sub LoadDataGridViewSupplierList(searchActive As String)
        ' Clearing columns and detaching the source first keeps the checkbox column and the bound
        ' columns from piling up on each reload.
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        Dim supplierListDs As DataSet = ModelSupplier._getSupplierList(searchActive)
        Dim rowCount = supplierListDs.Tables(0).Rows.Count
        ' With zero rows the grid is left empty, because its columns were already cleared, and the
        ' method returns before building any columns.
        If rowCount <= 0 Then
            GroupBox2.Text = "Resultado: " & "0"
            MsgBox("Sin resultados en la busqueda", MsgBoxStyle.Critical, "Sin resultados")
            Return
        Else
            GroupBox2.Text = "Resultado: " & rowCount & " registros"
        End If

        ' With automatic columns off, only the columns defined below appear, and each binds to the
        ' result column named in its DataPropertyName.
        DataGridView1.AutoGenerateColumns = False
        ' ColumnCount creates indices 0 to 12. Inserting the checkbox at index 0 shifts them to 1
        ' to 13, which is why the setup below runs from 1 to 13.
        DataGridView1.ColumnCount = 13
        Dim empresa As New DataGridViewCheckBoxColumn
        empresa.HeaderText = ""
        empresa.Width = 25
        ' Button2_Click finds the selected rows by this "chk" name.
        empresa.Name = "chk"
        DataGridView1.Columns.Insert(0, empresa)

        ' Name is the key the search and action handlers use, and DataPropertyName must match the
        ' query's column name for the cell to fill.
        DataGridView1.Columns(1).Name = "supplier_id"
        DataGridView1.Columns(1).HeaderText = "ID"
        DataGridView1.Columns(1).DataPropertyName = "supplier_id"

        DataGridView1.Columns(2).Name = "supplier_type_name"
        DataGridView1.Columns(2).HeaderText = "Tipo"
        DataGridView1.Columns(2).DataPropertyName = "supplier_type_name"

        DataGridView1.Columns(3).Name = "supplier_name"
        DataGridView1.Columns(3).HeaderText = "Nombre"
        DataGridView1.Columns(3).DataPropertyName = "supplier_name"

        DataGridView1.Columns(4).Name = "fiscalname"
        DataGridView1.Columns(4).HeaderText = "NombreFiscal"
        DataGridView1.Columns(4).DataPropertyName = "fiscalname"

        DataGridView1.Columns(5).Name = "supplier_address1"
        DataGridView1.Columns(5).HeaderText = "Direccion1"
        DataGridView1.Columns(5).DataPropertyName = "supplier_address1"

        DataGridView1.Columns(6).Name = "supplier_address2"
        DataGridView1.Columns(6).HeaderText = "Direccion2"
        DataGridView1.Columns(6).DataPropertyName = "supplier_address2"

        DataGridView1.Columns(7).Name = "supplier_address3"
        DataGridView1.Columns(7).HeaderText = "Direccion3"
        DataGridView1.Columns(7).DataPropertyName = "supplier_address3"

        DataGridView1.Columns(8).Name = "supplier_zipcode"
        DataGridView1.Columns(8).HeaderText = "CodigoPostal"
        DataGridView1.Columns(8).DataPropertyName = "supplier_zipcode"

        DataGridView1.Columns(9).Name = "supplier_phone"
        DataGridView1.Columns(9).HeaderText = "Telefono"
        DataGridView1.Columns(9).DataPropertyName = "supplier_phone"

        DataGridView1.Columns(10).Name = "contact_name"
        DataGridView1.Columns(10).HeaderText = "Contacto"
        DataGridView1.Columns(10).DataPropertyName = "contact_name"

        DataGridView1.Columns(11).Name = "contact_phone"
        DataGridView1.Columns(11).HeaderText = "TelefonoContacto"
        DataGridView1.Columns(11).DataPropertyName = "contact_phone"

        DataGridView1.Columns(12).Name = "contact_email"
        DataGridView1.Columns(12).HeaderText = "CorreoContacto"
        DataGridView1.Columns(12).DataPropertyName = "contact_email"

        DataGridView1.Columns(13).Name = "active"
        DataGridView1.Columns(13).HeaderText = "Activo"
        DataGridView1.Columns(13).DataPropertyName = "active"

        DataGridView1.DataSource = supplierListDs.Tables(0)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim search As String = SearchTxt.Text

        ' Terms shorter than three characters are rejected, so "ab" only shows the prompt.
        If Len(search) < 3 Then
            MsgBox("Ingrese su termino de busqueda", MsgBoxStyle.Critical, "Buscar")
            SearchTxt.Select()
            Return
        End If

        Dim i As Integer
        ' Compares the whole cell text without regard to case, not a substring. The earliest
        ' matching row wins, and within a row the name is checked before the fiscal name. Setting
        ' CurrentCell selects the cell and scrolls to it.
        For i = 0 To DataGridView1.Rows.Count - 1
            If UCase(DataGridView1.Rows(i).Cells("supplier_name").Value) = UCase(search) Then
                DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells("supplier_name")
                SearchTxt.Select()
                Return
            End If

            If UCase(DataGridView1.Rows.Item(i).Cells("fiscalname").Value) = UCase(search) Then
                DataGridView1.CurrentCell = DataGridView1.Rows.Item(i).Cells("fiscalname")
                SearchTxt.Select()
                Return
            End If
        Next
        ' Reached only when no row matched on either column.
        MsgBox("No se encontraron resultados", MsgBoxStyle.Critical, "Buscar")
        SearchTxt.Select()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim command As New MySqlCommand
        ' With nothing selected, action is Nothing, and Len of Nothing is 0, so the check below
        ' rejects it.
        Dim action As String = If(ActionCB.SelectedItem Is Nothing, Nothing, ActionCB.SelectedItem.ToString)
        If IsNothing(action) Or Len(action) <= 3 Then
            MsgBox("Seleccione una acción", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        For i = 0 To DataGridView1.Rows.Count - 1
            ' A checkbox cell that was never ticked holds Nothing, which converts to False, so
            ' only rows the user ticked are processed.
            If DataGridView1.Rows(i).Cells("chk").Value Then
                Dim supplierID As String = DataGridView1.Rows(i).Cells("supplier_id").Value
                Dim name As String = DataGridView1.Rows(i).Cells("supplier_name").Value
                Dim fiscalname As String = DataGridView1.Rows(i).Cells("fiscalname").Value

                ' An action text that matches no Case leaves the row untouched.
                Select Case action
                    Case "Actualizar"
                        ' Writes back whatever the row's name and fiscal name cells hold now, so
                        ' values edited in the grid are what get saved.
                        command.CommandText = "UPDATE supplier SET supplier_name = @supplier_name,fiscalname = @fiscalname WHERE supplier_id = @supplier_id"
                        command.Parameters.AddWithValue("@supplier_id", supplierID)
                        command.Parameters.AddWithValue("@supplier_name", name)
                        command.Parameters.AddWithValue("@fiscalname", fiscalname)
                        Call ModelMain._InsertUpdateData(command)
                        ' The command is reused for every checked row, so its parameters are
                        ' cleared after each run to keep them from piling up under the same names.
                        command.Parameters.Clear()

                    Case "Activar"
                        command.CommandText = "UPDATE supplier SET active = 1 WHERE supplier_id = @supplier_id"
                        command.Parameters.AddWithValue("@supplier_id", supplierID)
                        Call ModelMain._InsertUpdateData(command)
                        command.Parameters.Clear()


                    Case "Desactivar"
                        command.CommandText = "UPDATE supplier SET active = 0 WHERE supplier_id = @supplier_id"
                        command.Parameters.AddWithValue("@supplier_id", supplierID)
                        Call ModelMain._InsertUpdateData(command)
                        command.Parameters.Clear()

                End Select

            End If

        Next
        If Me.RadioButton3.Checked Then
            LoadDataGridViewSupplierList("Todos")
        Else
            Me.RadioButton3.Checked = True
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The dialog is modal, and the list is not reloaded after it closes.
        SupplierForm.ShowDialog()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' CheckedChanged fires for both the button being checked and the one being unchecked.
        ' Testing Checked keeps it to one load per switch.
        If Me.RadioButton1.Checked Then
            LoadDataGridViewSupplierList("Activos")
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If Me.RadioButton2.Checked Then
            LoadDataGridViewSupplierList("Inactivos")
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If Me.RadioButton3.Checked Then
            LoadDataGridViewSupplierList("Todos")
        End If
    End Sub

End Class
