' Sends item status, stock, price and shipment tracking updates to a remote marketplace REST API,
' and fetches new OAuth tokens from it. Each update function reads a stored access token from
' m_configuration, builds a small JSON body by string concatenation, and sends it as a PUT with
' HttpWebRequest to a URL built from the MeliApiUrl app setting. Each one returns either the
' response body or an exception message. The three item functions also record the change through
' _ProductChangeLog. _Meli_getAccessData writes the token rows the others read, so it must have
' succeeded for the matching account suffix before their calls can authenticate.
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json

Module ModelMeli

    ''' <summary>
    ''' Holds the token endpoint's reply; Newtonsoft matches these public fields to the JSON keys by
    ''' name, so renaming a field leaves it unset after deserializing.
    ''' </summary>
    Private Class JSON_result
        Public access_token As String
        Public expires_in As String
        Public refresh_token As String
    End Class

    ''' <summary>
    ''' Sends stock and status together for an active item, stock alone for a variation, or status
    ''' alone for any other status, then logs the change under the current user.
    ''' </summary>
    Public Function _Meli_ItemStatusChange(itemID As String, NewStatus As String, NewStock As Integer, product_id As Integer, ByVal variation_id As String) As String
        'Chamar registro de acesso ao CSC -> meli_clientid | meli_secretid | access_data

        '1) get access_token & clientID
        Dim access_token As String
        Dim cmd = New MySqlCommand
        ' Reads the token row with the TOML suffix, which is the row _Meli_getAccessData updates
        ' when called with account_string "TOML".
        cmd.CommandText = "SELECT value FROM m_configuration WHERE name = 'MLM_ACCESS_TOKEN_TOML';"
        access_token = _execScalar(cmd)

        Dim sku_request As HttpWebRequest 'Transport
        Dim sku_response As HttpWebResponse 'Transporte
        Dim sku_msg As String

        Dim restring = ""
        ' itemID and the token are appended unencoded, the token as a query parameter rather than
        ' a header.
        sku_request = DirectCast(WebRequest.Create(System.Configuration.ConfigurationManager.AppSettings("MeliApiUrl") + "/items/" + itemID + "?access_token=" + access_token), HttpWebRequest)

        ' With NewStock 5 and variation "0" the body is {"available_quantity":"5",
        ' "status":"active"}; with variation "12" it is {"id":"12","available_quantity":"5" };
        ' with status "paused" it is {"status":"paused"}.
        If NewStatus = "active" Then
            If variation_id <> "0" Then
                restring = "{""id"":""" + variation_id + """,""available_quantity"":""" + CStr(NewStock) + """ }"
            Else
                restring = "{""available_quantity"":""" + CStr(NewStock) + """, " + """status"":""" + NewStatus + """}"
            End If
        Else
            restring = "{""status"":""" + NewStatus + """}"
        End If

        'start
        Try
            sku_request.Method = "PUT"
            sku_request.ContentType = "application/json"
            ' ContentLength is set to the UTF-8 byte count, not the character count, and must
            ' equal the bytes written below or the request stream rejects the write or the close.
            sku_request.ContentLength = System.Text.Encoding.UTF8.GetByteCount(restring)

            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(restring)
            Using reqStream As Stream = sku_request.GetRequestStream()
                reqStream.Write(byteArray, 0, System.Text.Encoding.UTF8.GetByteCount(restring))
            End Using

            ' HttpWebRequest throws a WebException on an error HTTP status, so a rejected update
            ' goes to the Catch and the change log below is skipped.
            sku_response = DirectCast(sku_request.GetResponse(), HttpWebResponse)
            Using sr As New StreamReader(sku_response.GetResponseStream())
                sku_msg = sr.ReadToEnd()
            End Using
            ' Only a successful response reaches the log call that follows, which stores the sent
            ' body, the reply and the user ID read from the MDI parent's label.
            sku_response.Close()

            'Log de registro
            _ProductChangeLog(product_id, restring, sku_msg, 1, MDIParent1.UserID_lbl.Text)

        Catch ex As Exception
            ' Callers get the same string type for success and failure, so they must inspect the
            ' text to tell an API reply from an exception message.
            sku_msg = ex.Message
        End Try

        Return sku_msg
        'end
    End Function

    ''' <summary>
    ''' The price string is sent exactly as given and quoted, so "199.90" becomes
    ''' {"price":"199.90"}; no number formatting or validation happens here.
    ''' </summary>
    Public Function _Meli_ItemPriceChange(itemID As String, NewPrice As String, product_id As Integer) As String

        'Chamar registro de acesso ao CSC -> meli_clientid | meli_secretid | access_data
        '1) get access_token & clientID
        Dim access_token As String
        Dim cmd = New MySqlCommand
        cmd.CommandText = "SELECT value FROM m_configuration WHERE name = 'MLM_ACCESS_TOKEN_TOML';"
        access_token = _execScalar(cmd)

        Dim sku_request As HttpWebRequest 'Transport
        Dim sku_response As HttpWebResponse 'Transporte
        Dim sku_msg As String

        sku_request = DirectCast(WebRequest.Create(System.Configuration.ConfigurationManager.AppSettings("MeliApiUrl") + "/items/" + itemID + "?access_token=" + access_token), HttpWebRequest)
        Dim restring As String
        restring = "{""price"":""" + NewPrice + """}"

        'start
        Try
            sku_request.Method = "PUT"
            sku_request.ContentType = "application/json"
            sku_request.ContentLength = System.Text.Encoding.UTF8.GetByteCount(restring)

            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(restring)
            Using reqStream As Stream = sku_request.GetRequestStream()
                ' A fresh GetBytes call gives the same length as byteArray, so the write covers
                ' the whole buffer.
                reqStream.Write(byteArray, 0, System.Text.Encoding.UTF8.GetBytes(restring).Count)
            End Using

            sku_response = DirectCast(sku_request.GetResponse(), HttpWebResponse)
            Using sr As New StreamReader(sku_response.GetResponseStream())
                sku_msg = sr.ReadToEnd()
            End Using
            sku_response.Close()

            'Log de registro
            _ProductChangeLog(product_id, restring, sku_msg, 1, MDIParent1.UserID_lbl.Text)

        Catch ex As Exception
            sku_msg = ex.Message
        End Try

        Return sku_msg
        'end
    End Function

    ''' <summary>
    ''' Unlike _Meli_ItemStatusChange, this sends only available_quantity and never touches status
    ''' or variations; 7 becomes {"available_quantity":"7"}.
    ''' </summary>
    Public Function _Meli_ItemStockChange(itemID As String, NewStock As Integer, product_id As Integer) As String

        'Chamar registro de acesso ao CSC -> meli_clientid | meli_secretid | access_data
        '1) get access_token & clientID
        Dim access_token As String
        Dim cmd = New MySqlCommand
        cmd.CommandText = "SELECT value FROM m_configuration WHERE name = 'MLM_ACCESS_TOKEN_TOML';"
        access_token = _execScalar(cmd)


        Dim sku_request As HttpWebRequest 'Transport
        Dim sku_response As HttpWebResponse 'Transporte
        Dim sku_msg As String


        sku_request = DirectCast(WebRequest.Create(System.Configuration.ConfigurationManager.AppSettings("MeliApiUrl") + "/items/" + itemID + "?access_token=" + access_token), HttpWebRequest)
        Dim restring As String
        restring = "{""available_quantity"":""" + CStr(NewStock) + """}"

        'start
        Try
            sku_request.Method = "PUT"
            sku_request.ContentType = "application/json"
            sku_request.ContentLength = System.Text.Encoding.UTF8.GetByteCount(restring)

            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(restring)
            Using reqStream As Stream = sku_request.GetRequestStream()
                reqStream.Write(byteArray, 0, System.Text.Encoding.UTF8.GetBytes(restring).Count)
            End Using

            sku_response = DirectCast(sku_request.GetResponse(), HttpWebResponse)
            Using sr As New StreamReader(sku_response.GetResponseStream())
                sku_msg = sr.ReadToEnd()
            End Using
            sku_response.Close()

            'Log de registro
            _ProductChangeLog(product_id, restring, sku_msg, 1, MDIParent1.UserID_lbl.Text)

        Catch ex As Exception
            sku_msg = ex.Message
        End Try

        Return sku_msg
        'end
    End Function

    ''' <summary>
    ''' Marks a shipment as shipped, looking up the buyer by the reference order number and PUTting
    ''' to the shipments path keyed by shipping_id_number.
    ''' </summary>
    Public Function _Meli_updOrderTracking(sale_order_id As Integer, reference_order_number As String, shipping_id_number As String, tracking_number As String, carrier As String) As String

        'Chamar registro de acesso ao CSC -> meli_clientid | meli_secretid | access_data

        '1) get access_token & clientID
        Dim access_token As String
        Dim cmd = New MySqlCommand
        cmd.CommandText = "SELECT value FROM m_configuration WHERE name = 'MLM_ACCESS_TOKEN_TOML';"
        access_token = _execScalar(cmd)

        '2)get buyerID 
        Dim meli_buyer_id As String
        cmd.CommandText = "SELECT buyer_id FROM m_meliorder WHERE meli_oid = @meli_oid"
        ' The same command is reused, so this parameter is added only after the token query has
        ' already run without it.
        cmd.Parameters.AddWithValue("@meli_oid", reference_order_number)
        ' meli_buyer_id comes from m_meliorder, keyed on the reference order number, and is
        ' inserted into the body as receiver_id.
        meli_buyer_id = _execScalar(cmd)

        Dim sku_request As HttpWebRequest 'Transport
        Dim sku_response As HttpWebResponse 'Transporte
        Dim sku_msg As String

        sku_request = DirectCast(WebRequest.Create(System.Configuration.ConfigurationManager.AppSettings("MeliApiUrl") + "/shipments/" + shipping_id_number + "?access_token=" + access_token), HttpWebRequest)
        Dim restring As String
        ' Carrier and tracking number are joined with no separator, so carrier "ABC" and tracking
        ' "123" send "tracking_number":"ABC123", with speed fixed at "240".
        restring = "{""speed"":""240"", " + """receiver_id"":""" + meli_buyer_id + """, " + """tracking_number"":""" + carrier + tracking_number + """, " + """status"":""" + "shipped" + """}"

        'start
        Try
            sku_request.Method = "PUT"
            sku_request.ContentType = "application/json"
            sku_request.ContentLength = System.Text.Encoding.UTF8.GetByteCount(restring)

            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(restring)
            Using reqStream As Stream = sku_request.GetRequestStream()
                reqStream.Write(byteArray, 0, System.Text.Encoding.UTF8.GetBytes(restring).Count)
            End Using

            sku_response = DirectCast(sku_request.GetResponse(), HttpWebResponse)
            Using sr As New StreamReader(sku_response.GetResponseStream())
                sku_msg = sr.ReadToEnd()
            End Using
            ' Unlike the item functions, no change log is written for a tracking update.
            sku_response.Close()

        Catch ex As Exception
            sku_msg = ex.Message
        End Try

        Return sku_msg
        'end

    End Function

    ''' <summary>
    ''' The parameters and the return value have no declared type, so they are Object; the result is
    ''' the raw token reply or an exception message.
    ''' </summary>
    Public Function _Meli_getAccessData(ByVal client_id, ByVal client_secret, ByVal account_string)

        Dim command As New MySqlCommand
        Dim command2 As New MySqlCommand
        Dim command3 As New MySqlCommand

        Dim sku_request As HttpWebRequest 'Transport
        Dim sku_response As HttpWebResponse 'Transporte
        Dim sku_msg As String

        sku_request = DirectCast(WebRequest.Create(System.Configuration.ConfigurationManager.AppSettings("MeliApiUrl") + "/oauth/token"), HttpWebRequest)
        Dim restring As String
        ' With client_id "1" and client_secret "s" the body is {"grant_type":"client_credentials",
        ' "client_id":"1", "client_secret":"s"}, concatenated with no JSON escaping.
        restring = "{""grant_type"":""client_credentials"", """ + "client_id"":""" & client_id & """, """ + "client_secret"":""" & client_secret & """}"

        'START
        Try
            sku_request.Method = "POST"
            sku_request.ContentType = "application/json"
            sku_request.ContentLength = System.Text.Encoding.UTF8.GetByteCount(restring)

            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(restring)
            Using reqStream As Stream = sku_request.GetRequestStream()
                reqStream.Write(byteArray, 0, System.Text.Encoding.UTF8.GetBytes(restring).Count)
            End Using

            sku_response = DirectCast(sku_request.GetResponse(), HttpWebResponse)
            Dim temp_json As JSON_result
            Using sr As New StreamReader(sku_response.GetResponseStream())
                sku_msg = sr.ReadToEnd()
            End Using
            sku_response.Close()

            ' A reply that is not valid JSON throws here, before any row is updated, and its
            ' message is returned.
            temp_json = JsonConvert.DeserializeObject(Of JSON_result)(sku_msg)

            'Salvar access_token no m_configuration
            command.CommandText = "UPDATE m_configuration SET `value` = @value, date_upd = NOW() WHERE  `name` = @name;"
            command.Parameters.AddWithValue("@value", temp_json.access_token)
            ' account_string forms the row name, so "TOML" targets MLM_ACCESS_TOKEN_TOML; only
            ' existing rows are updated, never inserted.
            command.Parameters.AddWithValue("@name", "MLM_ACCESS_TOKEN_" & account_string)
            _InsertUpdateData(command)

            'Salvar expires_in no m_configuration
            command2.CommandText = "UPDATE m_configuration SET `value` = @value, date_upd = NOW() WHERE  `name` = @name;"
            command2.Parameters.AddWithValue("@value", temp_json.expires_in)
            command2.Parameters.AddWithValue("@name", "MLM_EXPIRES_IN_" & account_string)
            ' The three updates run separately in order, so if one throws, the later rows keep
            ' their old values while earlier ones are already changed.
            _InsertUpdateData(command2)

            'Salvar refresh_token no m_configuration
            command3.CommandText = "UPDATE m_configuration SET `value` = @value, date_upd = NOW() WHERE  `name` = @name;"
            command3.Parameters.AddWithValue("@value", temp_json.refresh_token)
            ' The refresh token row name is spelled MLM_REFRSH_TOKEN_ and must match the name
            ' stored in m_configuration for this update to hit a row.
            command3.Parameters.AddWithValue("@name", "MLM_REFRSH_TOKEN_" & account_string)
            _InsertUpdateData(command3)

        Catch ex As Exception
            ' On failure the exception message replaces any reply already read, so the caller
            ' never sees a partial token response.
            sku_msg = ex.Message
        End Try

        Return sku_msg

    End Function

End Module
