Imports MySql.Data.MySqlClient
''' <summary>
''' New supplier, opened from SupplierListfrm ("Nuevo"). Saves one active supplier row and reloads
''' the list.
''' </summary>
Public Class SupplierForm

    ''' <summary>
    ''' Binds the type combo to every supplier_type row in id order, so SelectedValue later yields
    ''' the supplier_type_id behind the shown name.
    ''' </summary>
    Private Sub SupplierForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        cmd.CommandText = "SELECT supplier_type_id, supplier_type_name FROM supplier_type ORDER BY 1"
        With SupplierTypeCB
            .DataSource = _GetDataSet(cmd, "ds_supplier_type").Tables(0)
            .DisplayMember = "supplier_type_name"
            .ValueMember = "supplier_type_id"
        End With
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cmd As New MySqlCommand

        ' A name is required and must not be taken by another supplier.
        If Trim(SupplierNameTxt.Text) = "" Then
            ' Focus goes back to the name box so the user can correct it right away.
            MsgBox("Ingrese el nombre del proveedor", MsgBoxStyle.Critical, "Aviso")
            SupplierNameTxt.Select()
            Exit Sub
        End If
        ' The match is on the trimmed name, the same value the insert stores, so padding spaces
        ' cannot slip a duplicate past this check.
        cmd.CommandText = "SELECT COUNT(*) FROM supplier WHERE supplier_name = @supplier_name"
        cmd.Parameters.AddWithValue("@supplier_name", Trim(SupplierNameTxt.Text))
        If Convert.ToInt32(_execScalar(cmd)) > 0 Then
            MsgBox("Ya existe un proveedor con ese nombre", MsgBoxStyle.Critical, "Aviso")
            SupplierNameTxt.Select()
            Exit Sub
        End If

        ' The same command is reused, so @supplier_name, added for the count query above, is still
        ' in its parameters and feeds this insert; that parameter must keep being added before
        ' this point. Active is fixed at 1 for every new supplier.
        cmd.CommandText = "INSERT INTO supplier (supplier_name, fiscalname, supplier_address1, supplier_address2, supplier_address3, " &
            "supplier_zipcode, supplier_phone, contact_name, contact_phone, contact_email, supplier_type_id, active) VALUES (@supplier_name, @fiscalname, " &
            "@supplier_address1, @supplier_address2, @supplier_address3, @supplier_zipcode, @supplier_phone, @contact_name, @contact_phone, @contact_email, @supplier_type_id, 1)"
        cmd.Parameters.AddWithValue("@fiscalname", FiscalNameTxt.Text)
        cmd.Parameters.AddWithValue("@supplier_address1", Address1Txt.Text)
        cmd.Parameters.AddWithValue("@supplier_address2", Address2Txt.Text)
        cmd.Parameters.AddWithValue("@supplier_address3", Address3Txt.Text)
        cmd.Parameters.AddWithValue("@supplier_zipcode", ZipcodeTxt.Text)
        cmd.Parameters.AddWithValue("@supplier_phone", PhoneTxt.Text)
        cmd.Parameters.AddWithValue("@contact_name", ContactNameTxt.Text)
        cmd.Parameters.AddWithValue("@contact_phone", ContactPhoneTxt.Text)
        cmd.Parameters.AddWithValue("@contact_email", ContactEmailTxt.Text)
        ' This takes the id of the selected type from the combo bound at load, not its displayed
        ' name.
        cmd.Parameters.AddWithValue("@supplier_type_id", SupplierTypeCB.SelectedValue)
        If _InsertUpdateData(cmd) Then
            MsgBox("Proveedor guardado", MsgBoxStyle.Information, "Aviso")
            SupplierListfrm.LoadDataGridViewSupplierList("Todos")
            Me.Dispose()
        Else
            MsgBox("Algo ocurrio mal, no se pudo guardar el proveedor", MsgBoxStyle.Critical, "Aviso")
        End If
    End Sub

    ''' <summary>
    ''' Cancel closes the form without saving.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub
End Class
