' Event handlers for the sale order detail window: each reads the order's fields from the form's
' text boxes and labels and passes them to marketplace sync routines, an auto-invoice web
' endpoint, a shipping label service, the MySQL database or another dialog. The value in
' CustomerIdLBL picks the branch in the sync and auto-invoice handlers. Return labels depend on
' two handlers working in order: pressing Enter in the zip box fills the sender's city, state and
' state code, and the return label click then checks those fields, posts JSON escaped with
' JsonText, stores the returned tracking number and opens the label.
Imports System.Net
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Partial Public Class SaleOrderDetailForm
    Inherits System.Windows.Forms.Form

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles SyncBtn.Click
        ' The assignments from Text to Integer rely on implicit conversion, so a blank or
        ' non-numeric order id or customer id throws before any sync starts.
        Dim sale_order_id As Integer = SaleOrderIdTxt.Text
        Dim reference_order As String = ReferenceOrderTxt.Text
        Dim shipping_id As String = ShippingIdNumberTxt.Text
        Dim tracking_number As String = TrackingNumberTxt.Text
        Dim customer_id As Integer = CustomerIdLBL.Text
        Dim carrier As String = CarrierTxt.Text
        Dim username As String
        ' Customer 96 needs three calls in order: _EK_login gives the username that the
        ' start-handling and send-package calls then use. Customer 27 needs one call with the
        ' shipping id and carrier.
        If customer_id = 96 Then
            username = _EK_login()
            _EK_starthandling(reference_order, username)
            _EK_sendPackage(reference_order, tracking_number, username)
        ElseIf customer_id = 27 Then
            _Meli_updOrderTracking(sale_order_id, reference_order, shipping_id, tracking_number, carrier)
        End If

        ' This message appears after either branch and also when the customer matches neither
        ' branch, so it does not mean anything was sent.
        MsgBox("Sincronizacion con Marketplace completa", MsgBoxStyle.Information, "Aviso")


    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles BtnMediaciones.Click
        SaleOrderDetailChangeMediationCS.SaleOrderIdLbl.Text = SaleOrderIdTxt.Text
        SaleOrderDetailChangeMediationCS.ReferenceOrderNumberLbl.Text = ReferenceOrderTxt.Text
        SaleOrderDetailChangeMediationCS.RealReasonTxt.Text = RealReasonSCTxt.Text
        SaleOrderDetailChangeMediationCS.ShowDialog()
    End Sub

    ''' <summary>
    ''' The handler runs every time a cell is painted. The first formatted row whose response_id
    ''' equals 1 disables the auto-invoice button, and nothing here enables it again.
    ''' </summary>
    Private Sub DataGridView3_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView3.CellFormatting
        If e.RowIndex >= 0 Then
            If DataGridView3.Rows(e.RowIndex).Cells("response_id").Value = 1 Then
                BtnAutofactura.Enabled = False
            End If
        End If
    End Sub


    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles BtnAutofactura.Click
        Dim client As New System.Net.WebClient()
        Dim url As String
        Dim reference_order As String = ReferenceOrderTxt.Text
        ' The customer id picks the endpoint script. Every other customer goes to the generic
        ' script, which receives the internal sale order id instead of the marketplace reference.
        If CustomerIdLBL.Text = 27 Then
            url = System.Configuration.ConfigurationManager.AppSettings("AutoInvoiceUrl") + "sendOrderML.php?ref=" + reference_order
        ElseIf CustomerIdLBL.Text = 81 Then
            url = System.Configuration.ConfigurationManager.AppSettings("AutoInvoiceUrl") + "sendOrderWM.php?ref=" + reference_order
        ElseIf CustomerIdLBL.Text = 53 Then
            url = System.Configuration.ConfigurationManager.AppSettings("AutoInvoiceUrl") + "sendOrderAZ.php?ref=" + reference_order
        ElseIf CustomerIdLBL.Text = 96 Then
            url = System.Configuration.ConfigurationManager.AppSettings("AutoInvoiceUrl") + "sendOrderEK.php?ref=" + reference_order
        Else
            url = System.Configuration.ConfigurationManager.AppSettings("AutoInvoiceUrl") + "sendOrderGen.php?ref=" + SaleOrderIdTxt.Text
        End If

        Try
            Dim response As String
            client.Encoding = System.Text.Encoding.UTF8
            ' The endpoint must reply with JSON that has an "error" flag and a "msg" text. Any
            ' network or parse failure goes to the Catch below.
            response = client.DownloadString(url)
            Dim json As JObject = JObject.Parse(response)

            Dim iserror As Integer = json.SelectToken("error")
            Dim msg As String = json.SelectToken("msg")


            If iserror = 1 Then
                MsgBox("Ocurrio un error al enviar este pedido: " & msg, MsgBoxStyle.Information, "Aviso")
            Else
                MsgBox("El pedido esta listo para ser facturado", MsgBoxStyle.Information, "Aviso")
            End If
            ' The invoice grid reloads after either reply, error or success, so it shows whatever
            ' state the server now holds.
            _loadInvoice()

        Catch ex As Exception
            MsgBox("Ocurrio un error con el servidor:" & ex.Message, MsgBoxStyle.Information, "Aviso")
        End Try

    End Sub


    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim product_id As String = ProductIdTXT.Text
        ProductFormfrm.TXTProductID.Text = product_id
        ProductFormfrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' The comment type is read before the length check, so the combo box must have a selection
    ''' even when the text is too short.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim order_comments As String = TxtSaleOrderComments.Text
        Dim comment_type As String = CommentTypeCB.SelectedValue.ToString()

        ' Comments must be longer than three characters: "ok" (2) gets the prompt, "ok!!" (4) is
        ' saved. After saving, the box is cleared and the comment list reloads.
        If (Len(order_comments) > 3) Then
            _addSaleOrderComments(SaleOrderIdTxt.Text, order_comments, comment_type)
            TxtSaleOrderComments.Text = ""
            _loadComments()
        Else
            MsgBox("Por favor escriba sus comentarios", MsgBoxStyle.Information, "Aviso")
        End If
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles BtnShippmentList.Click
        ShippmentList.SaleOrderIdLbl.Text = SaleOrderIdTxt.Text
        ShippmentList.ProductIdLbl.Text = ProductIdTXT.Text
        ShippmentList.ShowDialog()
    End Sub

    Private Sub ShipperZipCodeTxt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ShipperZipCodeTxt.KeyPress
        Dim r, state_code As String
        'Pressing the Enter key...
        If e.KeyChar = Convert.ToChar(13) Then
            Try

                Dim mySqlCmd As New MySqlCommand()

                ' A return value of "0" is treated as no result and leaves the fields untouched.
                ' Any other value is parsed as JSON whose "municipio" and "estado" fill the city
                ' and state.
                r = _getPostalCodeinfo(ShipperZipCodeTxt.Text)
                If r = "0" Then
                    Exit Sub
                End If

                Dim json As JObject = JObject.Parse(r)

                ShipperCityTxt.Text = json.SelectToken("municipio")
                ShipperStateTxt.Text = json.SelectToken("estado")
                ' The state name from the postal service is matched against m_statecode to get the
                ' short state code. The return label check requires that code to have at least two
                ' characters.
                mySqlCmd.CommandText = "SELECT state_2 FROM m_statecode WHERE state_name = @state_name limit 1"
                mySqlCmd.Parameters.AddWithValue("@state_name", ShipperStateTxt.Text)
                state_code = _execScalar(mySqlCmd)
                If IsDBNull(state_code) Then
                    StateCodeLBL.Text = ""
                Else
                    ShipperStateCodeLBL.Text = state_code
                End If
            Catch ex As Exception
                MsgBox("Ocurrio un error: " & ex.Message, MsgBoxStyle.Critical, "Error")
                Exit Sub
            End Try
        End If

    End Sub
    ''' <summary>
    ''' The checks run in a fixed order, and the first one that fails shows its message and exits,
    ''' so only one missing field is reported per click. The four dimensions must pass IsNumeric.
    ''' Name, phone, street, city and zip must be longer than four characters, the exterior number
    ''' must not be empty, and the state code needs at least two characters. For example, zip "0100"
    ''' is rejected and "01000" passes.
    ''' </summary>
    Private Sub BtnReturnLabel_Click(sender As Object, e As EventArgs) Handles BtnShippmentReturnList.Click
        Dim shipper_weight As String
        If IsNumeric(ShipperWeightTxt.Text) = True Then
            shipper_weight = ShipperWeightTxt.Text
        Else
            MsgBox("Escriba las dimensiones del producto")
            Exit Sub
        End If

        Dim shipper_length As String
        If IsNumeric(ShipperLengthTxt.Text) = True Then
            shipper_length = ShipperLengthTxt.Text
        Else
            MsgBox("Escriba las dimensiones del producto")
            Exit Sub
        End If

        Dim shipper_width As String
        If IsNumeric(ShipperWidthTxt.Text) = True Then
            shipper_width = ShipperWidthTxt.Text
        Else
            MsgBox("Escriba las dimensiones del producto")
            Exit Sub
        End If

        Dim shipper_height As String
        If IsNumeric(ShipperHeightTxt.Text) = True Then
            shipper_height = ShipperHeightTxt.Text
        Else
            MsgBox("Escriba las dimensiones del producto")
            Exit Sub
        End If

        Dim shipper_name As String
        If Len(ShipperNameTxt.Text) <= 4 Then
            MsgBox("Escriba el nombre del Remitente")
            Exit Sub
        Else
            shipper_name = ShipperNameTxt.Text
        End If

        Dim shipper_phone As String
        If Len(ShipperPhoneTxt.Text) <= 4 Then
            MsgBox("Escriba el telefono del Remitente")
            Exit Sub
        Else
            shipper_phone = ShipperPhoneTxt.Text
        End If


        If Len(ShipperAddressLine1Txt.Text) <= 4 Then
            MsgBox("Escriba la calle del Remitente")
            Exit Sub
        End If

        If Len(ShipperAddressLine2Txt.Text) <= 0 Then
            MsgBox("Escriba el numero exterior del Remitente")
            Exit Sub
        End If

        Dim shipper_city As String
        If Len(ShipperCityTxt.Text) <= 4 Then
            MsgBox("Escriba la ciudad del Remitente")
            Exit Sub
        Else
            shipper_city = ShipperCityTxt.Text
        End If

        Dim shipper_state_code As String
        If Len(ShipperStateCodeLBL.Text) <= 1 Then
            MsgBox("Escriba el estado del Remitente")
            Exit Sub
        Else
            shipper_state_code = ShipperStateCodeLBL.Text
        End If

        If Len(ShipperZipCodeTxt.Text) <= 4 Then
            MsgBox("Escriba el codigo postal del Remitente")
            Exit Sub
        Else
            Dim shipper_zipcode As String
            Dim shipper_street_lines As String
            shipper_zipcode = ShipperZipCodeTxt.Text
            ' Street and exterior number are joined with one space into the single street-lines
            ' value the label service expects.
            shipper_street_lines = ShipperAddressLine1Txt.Text & " " & ShipperAddressLine2Txt.Text

            Dim mysq As New MySqlCommand
            Dim info_from As DataSet
            Dim _postData As String
            ' The recipient side of the label comes from the first row of warehouse 28. The sender
            ' is the person typed into the form, and the package goes back to that warehouse.
            mysq.CommandText = "select * from warehouse where warehouse_id = 28;"
            info_from = _GetDataSet(mysq, "info_from")

            ' Free-text values pass through JsonText so that quotes and backslashes cannot break
            ' the hand-built JSON. The dimensions are inserted as typed after the IsNumeric
            ' checks.
            _postData = "{""weight"":""" & shipper_weight & """, 
                    ""length"":""" & shipper_length & """, 
                    ""width"":""" & shipper_width & """, 
                    ""height"":""" & shipper_height & """, 
                    ""shipper_name"":""" & JsonText(shipper_name) & """, 
                    ""shipper_phone"":""" & JsonText(shipper_phone) & """, 
                    ""shipper_streetlines"":""" & JsonText(shipper_street_lines) & """, 
                    ""shipper_city"":""" & JsonText(shipper_city) & """, 
                    ""shipper_statecode"":""" & JsonText(shipper_state_code) & """,
                    ""shipper_zipcode"":""" & JsonText(shipper_zipcode) & """,
                    ""shipping_recipient"":""" & JsonText(info_from.Tables(0).Rows(0).Item("contact_name")) & """,
                    ""shipping_company"":""" & JsonText(info_from.Tables(0).Rows(0).Item("company")) & """,
                    ""shipping_phone"":""" & JsonText(info_from.Tables(0).Rows(0).Item("contact_phone")) & """,
                    ""shipping_address1"":""" & JsonText(info_from.Tables(0).Rows(0).Item("address_1")) & """,
                    ""shipping_address2"":"" "",
                    ""comments"":""" & JsonText(info_from.Tables(0).Rows(0).Item("address_2")) & """,
                    ""shipping_city"":""" & JsonText(info_from.Tables(0).Rows(0).Item("city")) & """,
                    ""shippinig_statecode"":""DF"",
                    ""shipping_zipcode"":""" & JsonText(info_from.Tables(0).Rows(0).Item("zipcode")) & """,
                    ""reference_order_number"":""" & JsonText(ReferenceOrderTxt.Text) & """,
                    ""sale_order_id"":""" & SaleOrderIdTxt.Text & """,
                    ""user_id"":""" & MDIParent1.UserID_lbl.Text & """                  
                    }"
            Try
                Dim req As HttpWebRequest = HttpWebRequest.Create(System.Configuration.ConfigurationManager.AppSettings("FedexLabelUrl") & "createTrackingLabel.php")
                req.Method = "POST"
                req.ContentType = "application/json"

                Using reqStream As System.IO.Stream = req.GetRequestStream()
                    ' The byte count comes from the UTF-8 bytes, not the string length. For
                    ' example, "Peña" is 4 characters but 5 bytes, and writing only 4 would cut
                    ' off the body.
                    reqStream.Write(System.Text.Encoding.UTF8.GetBytes(_postData), 0, Enumerable.Count(System.Text.Encoding.UTF8.GetBytes(_postData)))
                End Using
                Dim result As String

                Using response As HttpWebResponse = req.GetResponse()
                    Using sr As System.IO.StreamReader = New System.IO.StreamReader(response.GetResponseStream())
                        result = sr.ReadToEnd()
                    End Using
                End Using
                Dim responseString As String = result
                Dim json As JObject = JObject.Parse(responseString)
                Dim iserror As String = json.SelectToken("error")

                ' The service reports failure as "error" = "1" with a "msg". On success it returns
                ' "tracking_number" and a relative "url" for the label file.
                If iserror = "1" Then
                    MsgBox("Ocurrio un problema: " & json.SelectToken("msg").ToString(), MsgBoxStyle.Critical, "Error")
                    Return
                End If
                Dim mySqlCmd As New MySqlCommand()
                MsgBox("Se genero numero de guia : " & json.SelectToken("tracking_number").ToString(), MsgBoxStyle.Information, "Aviso")
                ' The tracking number is stored before the label opens, so it is kept even if
                ' opening the browser fails, although that failure is still reported by the Catch.
                mySqlCmd.CommandText = "INSERT INTO return_tracking_number (sale_order_id,return_tracking_number,user_id,date_created) VALUES(@sale_order_id, @return_tracking_number, @user_id, NOW());"
                mySqlCmd.Parameters.AddWithValue("@sale_order_id", SaleOrderIdTxt.Text)
                mySqlCmd.Parameters.AddWithValue("@return_tracking_number", json.SelectToken("tracking_number").ToString())
                mySqlCmd.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
                _execScalar(mySqlCmd)
                ' On Unix the label URL opens through xdg-open. On other systems Process.Start
                ' hands the URL to the shell's default handler.
                If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", System.Configuration.ConfigurationManager.AppSettings("FedexLabelUrl") & json.SelectToken("url").ToString()) Else Process.Start(System.Configuration.ConfigurationManager.AppSettings("FedexLabelUrl") & json.SelectToken("url").ToString())
                _loadReturnLabels()

            Catch ex As Exception
                MsgBox("Ocurrio un problema: " & ex.Message, MsgBoxStyle.Critical, "Error")
                Exit Sub
            End Try

        End If

    End Sub


    ''' <summary>
    ''' JsonConvert.ToString returns a quoted and escaped JSON string literal, and Substring then
    ''' strips the outer quotes so the caller can add its own. Example: a"b becomes "a\"b" (6
    ''' characters), and Substring(1, 4) returns a\"b. Nothing and DBNull pass through
    ''' Convert.ToString first, which gives a plain string.
    ''' </summary>
    Friend Shared Function JsonText(value As Object) As String
        Dim quoted As String = JsonConvert.ToString(Convert.ToString(value))
        Return quoted.Substring(1, quoted.Length - 2)
    End Function

    ''' <summary>
    ''' This handler is attached to the same click as BtnReturnLabel_Click, so that button also
    ''' opens the ShippmentReturnList dialog.
    ''' </summary>
    Private Sub BtnFedexRate_Click(sender As Object, e As EventArgs) Handles BtnShippmentReturnList.Click
        ShippmentReturnList.ShowDialog()
    End Sub

    Private Sub DataGridViewReturns_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewReturns.CellDoubleClick

        ' Only a double-click in the first column opens the return. Disposing the form's default
        ' instance first makes the next ReturnsForm reference create a fresh form, so no state
        ' carries over from the last return shown.
        If e.ColumnIndex = 0 Then
            ReturnsForm.Dispose()
            Dim returnId As Integer
            returnId = CInt(DataGridViewReturns.CurrentRow.Cells("id_return").Value)
            ReturnsForm.SourceLBL.Text = 0
            ReturnsForm.ReturnIdTXT.Text = returnId
            ReturnsForm.Show()
        End If

    End Sub

    Private Sub BtnCrearDev_Click(sender As Object, e As EventArgs) Handles BtnCrearDev.Click
        If MessageBox.Show("¿Desea crear una devolucion de este pedido?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim product_id As String
            Dim seller_sku As String
            Dim reference_order_number As String
            Dim tracking_number_rec As String
            Dim real_reason As String = ""
            ' Carrier, condition, invoice, reason type and response are passed as these fixed
            ' values. Only product, SKU, order reference, tracking number and quantity come from
            ' the form.
            Dim carrier_id As Integer = 1
            Dim product_condition_id As Integer = 1
            Dim qty As Integer
            Dim invoice_id As Integer = 1
            Dim return_reason_type As Integer = 1
            Dim response_id As Integer = 7
            Dim return_id As Integer

            product_id = ProductIdTXT.Text
            seller_sku = SellerSkuTxt.Text
            reference_order_number = ReferenceOrderTxt.Text
            tracking_number_rec = TrackingNumberTxt.Text
            ' The quantity is converted implicitly from text, so a non-numeric value throws before
            ' _addReturn is called.
            qty = QuantityTxt.Text

            ' _addReturn returns the new return id, which is shown to the user and then loaded
            ' into a fresh ReturnsForm in the same way as the grid double-click.
            return_id = _addReturn(product_id, seller_sku, reference_order_number, carrier_id, tracking_number_rec, invoice_id, return_reason_type, product_condition_id, response_id, qty, real_reason)
            MsgBox("Se creo correctamente la devolucion: " & return_id, MsgBoxStyle.Information, "Aviso")

            ReturnsForm.Dispose()
            ReturnsForm.SourceLBL.Text = 0
            ReturnsForm.ReturnIdTXT.Text = return_id
            ReturnsForm.Show()

        End If

    End Sub

    Private Sub BtnShippmentWarranty_Click(sender As Object, e As EventArgs) Handles BtnShippmentWarranty.Click
        ShipmentWarranty.SaleOrderIdLbl.Text = SaleOrderIdTxt.Text
        ShipmentWarranty.ProductIdLbl.Text = ProductIdTXT.Text
        ShipmentWarranty.ShowDialog()
    End Sub

    Private Sub BtnChangeTrackingNumber_Click(sender As Object, e As EventArgs) Handles BtnChangeTrackingNumber.Click
        Dim new_tracking_number As String = "0"

        ' A tracking number already in the box that is longer than six characters is saved without
        ' asking. A shorter one leads to the prompt.
        If (Len(TrackingNumberTxt.Text) > 6) Then
            new_tracking_number = TrackingNumberTxt.Text
        Else
            ' InputBox returns an empty string on Cancel, not Nothing, so this loop ends after one
            ' prompt, and Cancel then meets the empty-answer exit below.
            Do
                new_tracking_number = InputBox("Ingresar el numero de seguimiento (sin espacio ni guiones)", "Numero de Seguimiento")
            Loop While IsNothing(new_tracking_number)
        End If

        ' An answer of exactly "0" or an empty answer stops the save. Any other answer is written
        ' to sale_order_header.
        If new_tracking_number = "0" OrElse new_tracking_number = "" Then
            Exit Sub
        Else
            ' The text box is updated before the database write, so the form shows the new number
            ' even if _InsertUpdateData fails.
            TrackingNumberTxt.Text = new_tracking_number
            Dim mysq As New MySqlCommand
            mysq.CommandText = "UPDATE sale_order_header SET tracking_number = @tracking_number WHERE sale_order_id = @sale_order_id"
            mysq.Parameters.AddWithValue("@tracking_number", new_tracking_number)
            mysq.Parameters.AddWithValue("@sale_order_id", SaleOrderIdTxt.Text)
            _InsertUpdateData(mysq)
        End If

    End Sub

End Class
