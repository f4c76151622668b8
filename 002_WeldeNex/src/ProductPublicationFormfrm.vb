' Links a product, whose ID is read from a label, to a channel with one or two reference strings
' by inserting a product_to_publication row. On load, channels fill the combo box. On save, the
' first reference is validated, the row is inserted with the current user and time, the product
' form's publication list is refreshed, and the form closes.
Imports MySql.Data.MySqlClient

Public Class ProductPublicationFormfrm
    Private Sub ProductPublicationFormfrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sqlconditionsCmd As New MySqlCommand
        sqlconditionsCmd.CommandText = "SELECT channel_id, channel_name FROM channel ORDER BY 2"
        ' Channels are sorted by name (column 2) and bound so that SelectedValue returns
        ' channel_id.
        Dim channelSet As DataSet = _GetDataSet(sqlconditionsCmd, "ds_channel_list")
        With CBChannel_id
            .DataSource = channelSet.Tables(0)
            .DisplayMember = "channel_name"
            .ValueMember = "channel_id"
            .SelectedIndex = 0
        End With

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sqlCmd As New MySqlCommand
        Dim productID As Integer
        Dim channelID As Integer
        Dim reference1 As String
        Dim reference2 As String

        ' Both assignments convert strings to integers implicitly, so non-numeric text throws an
        ' exception here.
        productID = ProductIDLBL.Text
        channelID = CBChannel_id.SelectedValue.ToString
        reference1 = Reference1Txt.Text
        reference2 = Reference2Txt.Text
        ' References of two characters or fewer are rejected: "AB" fails and "ABC" passes.
        ' Reference2 is never checked.
        If Len(reference1) <= 2 Or IsNothing(reference1) = True Then
            MsgBox("Debe ingresar la referencia para esta publicacion", MsgBoxStyle.Critical, "Error")
            Reference1Txt.Focus()
        Else
            sqlCmd.CommandText = "INSERT INTO `product_to_publication` (`product_id`, `reference1`, `reference2`, `channel_id`, `date_created`, user_id) VALUES (@product_id, @reference1, @reference2, @channel_id, NOW(), @user_id);"
            sqlCmd.Parameters.AddWithValue("@product_id", productID)
            sqlCmd.Parameters.AddWithValue("@reference1", reference1)
            sqlCmd.Parameters.AddWithValue("@reference2", reference2)
            sqlCmd.Parameters.AddWithValue("@channel_id", channelID)
            sqlCmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
            _InsertUpdateData(sqlCmd)
            ' Reloads the product form's publication list so the new row appears there once this
            ' form closes.
            ProductFormfrm._loadPublicationInfo()
            MsgBox("Se agrego publicacion correctamente")
            Me.Close()
            Me.Dispose()
        End If


    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
