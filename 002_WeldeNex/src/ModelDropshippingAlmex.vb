Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
''' <summary>
''' Builds a SOAP envelope that describes an outbound warehouse shipment for one sale order, posts
''' it over HTTP to a fixed web service endpoint and reports the outcome as a Boolean. _sendAlmex
''' assembles the XML, passing each caller-supplied value through XmlText, then sends it and reads
''' the reply. The raw reply from a completed exchange, or the text of a WebException, is logged
''' through _addRequestTrack, which inserts a row into pcg_request via _InsertUpdateData. A reply
''' counts as success only when its first return element holds exactly OK.
''' </summary>
Module ModelDropshippingAlmex

    ''' <summary>
    ''' The parameters are untyped, so they are late-bound: quantity must multiply with a kit row's
    ''' quantity, zpl_code must compare with the string "0", and KitItems must expose Tables(0).Rows
    ''' when is_kit is true. A non-OK reply or a WebException shows a message box and returns False,
    ''' while any other exception propagates after the Finally block runs.
    ''' </summary>
    Public Function _sendAlmex(ByVal sale_order_id, ByVal seller_sku, ByVal quantity, ByVal tracking_number, ByVal base64_tracking_number, ByVal carrier_name, ByVal is_kit, ByVal KitItems, ByVal zpl_code) As Boolean
        Dim request As WebRequest
        Dim response As WebResponse = Nothing
        Dim dataStream As Stream = Nothing
        Dim reader As StreamReader = Nothing
        Dim xmlReply As New XmlDocument()
        Dim dataArray As Byte()
        Dim _status As Boolean
        Dim _str, _request_date As String
        _status = True

        _str = "<soapenv:Envelope xmlns:soapenv=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:ws=""http://ws.engine.ck.com/"">"
        _str += "<soapenv:Header>"
        _str += "<Usuario>YOUR_USER</Usuario>"
        _str += "<Password>YOUR_PASSWORD</Password>"
        _str += "</soapenv:Header>"
        _str += "<soapenv:Body>"
        _str += "<ws:requestOutputBean>"
        _str += "<output>"

        _str += "<direccion>"
        _str += "<calle>Calle Ejemplo</calle>"
        _str += "<colonia>Colonia Centro</colonia>"
        _str += "<cp>01000</cp>"
        _str += "<del_mun>Municipio Ejemplo</del_mun>"
        _str += "<entreCalles>Calle Uno y Calle Dos</entreCalles>"
        _str += "<estado>Ciudad de Mexico</estado>"
        _str += "<nombreRecibe>Lormelix</nombreRecibe>"
        _str += "<numeroExt>100</numeroExt>"
        _str += "<numeroInt>A</numeroInt>"
        _str += "<referencias>Porton Negro</referencias>"
        _str += "<telefonoContacto1>55555555</telefonoContacto1>"
        _str += "<telefonoContacto2>555555555</telefonoContacto2>"
        _str += "</direccion>"

        _str += "<idPedido>" & XmlText(sale_order_id) & "</idPedido>"

        ' Each kit component row becomes its own line item, with idPartida counted from 1. For
        ' example, ordering 2 kits whose component row has quantity 3 gives a cantidad of 6. A kit
        ' table with no rows emits no partidaList at all.
        If is_kit Then
            For i As Integer = 0 To KitItems.Tables(0).Rows.Count - 1
                _str += "<partidaList>"
                _str += "<cantidad>" & XmlText(KitItems.Tables(0).Rows(i)("quantity") * quantity) & "</cantidad>"
                _str += "<idPartida>" & i + 1 & "</idPartida>"
                ' SKUs are lowercased with LCase in both branches before they are escaped.
                _str += "<skuId>" & XmlText(LCase(KitItems.Tables(0).Rows(i)("seller_sku"))) & "</skuId>"
                _str += "</partidaList>"
            Next
        Else
            _str += "<partidaList>"
            _str += "<cantidad>" & XmlText(quantity) & "</cantidad>"
            _str += "<idPartida>1</idPartida>"
            _str += "<skuId>" & XmlText(LCase(seller_sku)) & "</skuId>"
            _str += "</partidaList>"
        End If

        _str += "<idTipoSalida>5</idTipoSalida>"
        ' The delivery date is the local machine's current date in yyyy-MM-dd form.
        _str += "<fechaEntrega>" & Date.Now.ToString("yyyy-MM-dd") & "</fechaEntrega>"
        _str += "<cuenta>2638</cuenta>"
        ' Any zpl_code other than "0" is sent as atributo1 with guiaPdf left empty. A zpl_code of
        ' "0" sends the base64 tracking document in guiaPdf instead.
        If zpl_code <> "0" Then
            _str += "<atributo1>" & XmlText(zpl_code) & "</atributo1>"
            _str += "<guiaPdf></guiaPdf>"
        Else
            _str += "<atributo1></atributo1>"
            _str += "<guiaPdf>" & XmlText(base64_tracking_number) & "</guiaPdf>"
        End If

        _str += "<guia>" & XmlText(tracking_number) & "</guia>"
        _str += "<claveTransporte>" & XmlText(carrier_name) & "</claveTransporte>"
        _str += "<referenciaSalidaCliente></referenciaSalidaCliente>"
        _str += "<salidaPrioridad>1</salidaPrioridad>"

        _str += "</output>"
        _str += "</ws:requestOutputBean>"
        _str += "</soapenv:Body>"
        _str += "</soapenv:Envelope>"

        Try
            'Create the byte array from the XMLData string.
            dataArray = System.Text.Encoding.UTF8.GetBytes(_str)
            ' This assignment is process-wide on ServicePointManager, so it also governs later
            ' HTTPS connections made anywhere in the process.
            ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate)
            request = WebRequest.Create("http://wms.dilogin.com.mx:8085/CkIntegracionGeneral/CkWService")
            'Adding header for SOAP 1.1
            request.Headers.Add("SOAPAction", "")
            request.ContentType = "text/xml; charset=utf-8"
            ' ContentLength uses the UTF-8 byte count rather than the string length, so accented
            ' characters in the body are fully counted.
            request.ContentLength = dataArray.Length
            request.Method = "POST"
            dataStream = request.GetRequestStream()
            'Write the data to the request stream.
            dataStream.Write(dataArray, 0, dataArray.Length)
            dataStream.Close()
            response = request.GetResponse
            dataStream = response.GetResponseStream
            reader = New StreamReader(dataStream)
            _request_date = reader.ReadToEnd()
            ' The raw reply is logged before it is parsed, so a reply that makes LoadXml throw is
            ' still recorded. The purchase order id is always logged as "0".
            _addRequestTrack(_str, _request_date, "0", sale_order_id, "Almex")
            xmlReply.LoadXml(_request_date)
            ' Only the first element whose qualified name is return is read. Its inner XML must
            ' equal OK exactly, case included.
            Dim _result As String = xmlReply.GetElementsByTagName("return").Item(0).InnerXml
            If _result <> "OK" Then
                MsgBox("Ocurrio un error al enviar WS Almex: " & _result)
                _status = False
            Else
                _status = True
            End If

            dataStream.Close()
            reader.Close()
            response.Close()

            Return _status
        Catch webExc As WebException
            ' On a transport failure or an HTTP error status, the exception text is logged in
            ' place of a reply.
            _addRequestTrack(_str, webExc.ToString(), "0", sale_order_id, "Almex")
            MsgBox("Ocurrio un error al enviar WS Almex: " & webExc.ToString())
            If webExc.Response IsNot Nothing Then webExc.Response.Close()
            _status = False
            Return _status
        Finally
            ' Runs after either Return and closes whatever was opened, including when an exception
            ' that is not a WebException skips the closes above.
            If reader IsNot Nothing Then reader.Close()
            If dataStream IsNot Nothing Then dataStream.Close()
            If response IsNot Nothing Then response.Close()
        End Try
    End Function
    Private Function ValidateServerCertificate(
    ByVal sender As Object,
    ByVal certification As X509Certificate,
    ByVal chain As X509Chain,
    ByVal policyErrors As SslPolicyErrors) As Boolean

        ' Accepts the server certificate only when validation reported no policy errors.
        Return policyErrors = SslPolicyErrors.None

    End Function
    ''' <summary>
    ''' Nothing and DBNull become an empty string. Anything else is converted with CStr, and
    ''' SecurityElement.Escape replaces &lt;, &gt;, &amp;, quotes and apostrophes with entities, so
    ''' "A&amp;B" becomes "A&amp;amp;B".
    ''' </summary>
    Private Function XmlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then
            Return ""
        End If
        Return SecurityElement.Escape(CStr(value))
    End Function
    ''' <summary>
    ''' Stores one request/response pair stamped with the database server's NOW(). The values are
    ''' bound as parameters, so quotes inside the XML cannot break the statement.
    ''' </summary>
    Public Sub _addRequestTrack(request_str, response_str, purchase_order_id, sale_order_id, source)
        Dim _command As New MySql.Data.MySqlClient.MySqlCommand
        _command.CommandText = "INSERT INTO `pcg_request` (`request_str`, `response_str` , `purchase_order_id`, `sale_order_id`, `date_created`, `source`) VALUES ( @request_str, @response_str, @purchase_order_id, @sale_order_id, NOW(), @source);"
        _command.Parameters.AddWithValue("@request_str", request_str)
        _command.Parameters.AddWithValue("@response_str", response_str)
        _command.Parameters.AddWithValue("@purchase_order_id", purchase_order_id)
        _command.Parameters.AddWithValue("@sale_order_id", sale_order_id)
        _command.Parameters.AddWithValue("@source", source)
        _InsertUpdateData(_command)
    End Sub
End Module
