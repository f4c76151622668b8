Imports Newtonsoft.Json.Linq
Imports WeldeNex.FedexRateWebReference

''' <summary>
''' FedEx rating through the Rate v24 web service proxy (FedexRateWebReference) and the postal-code
''' look-up used to fill city and state. The addresses and FedEx credentials are App.config
''' appSettings: FedexRateUrl, FedexKey, FedexPassword, FedexAccountNumber, FedexMeterNumber and
''' PostalCodeApiUrl.
''' </summary>
Module ModelFedex

    ''' <summary>
    ''' Rates one package. jsonPayload carries weight (kg), length, width, height (cm), the to_* and
    ''' from_* contact and address fields and service_type (a FedEx ServiceType name). Returns JSON:
    ''' {"error":"0","amount":"...","currency":"...","msg":{...}} or, when FedEx answers ERROR or
    ''' FAILURE, {"error":"1","msg":{"HighestSeverity":"...","Notifications":{"Message":"..."}}}.
    ''' A SOAP fault or a network failure is thrown to the caller.
    ''' </summary>
    Public Function _getFedexRate(jsonPayload As String) As String
        Dim p As JObject = JObject.Parse(jsonPayload)
        Dim settings = System.Configuration.ConfigurationManager.AppSettings
        Dim inv = System.Globalization.CultureInfo.InvariantCulture

        Dim request As New RateRequest()
        request.WebAuthenticationDetail = New WebAuthenticationDetail()
        request.WebAuthenticationDetail.UserCredential = New WebAuthenticationCredential()
        request.WebAuthenticationDetail.UserCredential.Key = settings("FedexKey")
        request.WebAuthenticationDetail.UserCredential.Password = settings("FedexPassword")
        request.ClientDetail = New ClientDetail()
        request.ClientDetail.AccountNumber = settings("FedexAccountNumber")
        request.ClientDetail.MeterNumber = settings("FedexMeterNumber")
        request.TransactionDetail = New TransactionDetail()
        request.TransactionDetail.CustomerTransactionId = "WeldeNex ShippmentQuote"
        request.Version = New VersionId()
        request.Version.ServiceId = "crs"
        request.Version.Major = 24
        request.Version.Intermediate = 0
        request.Version.Minor = 0

        Dim shipment As New RequestedShipment()
        request.RequestedShipment = shipment
        shipment.ShipTimestamp = DateTime.Now
        shipment.ShipTimestampSpecified = True
        shipment.DropoffType = DropoffType.REGULAR_PICKUP
        shipment.DropoffTypeSpecified = True
        shipment.ServiceType = [Enum].Parse(GetType(ServiceType), p.Value(Of String)("service_type"))
        shipment.ServiceTypeSpecified = True
        shipment.PackagingType = PackagingType.YOUR_PACKAGING
        shipment.PackagingTypeSpecified = True
        shipment.Shipper = _fedexParty(p, "from_")
        shipment.Recipient = _fedexParty(p, "to_")
        shipment.Recipient.Address.Residential = True
        shipment.Recipient.Address.ResidentialSpecified = True
        shipment.ShippingChargesPayment = New Payment()
        shipment.ShippingChargesPayment.PaymentType = PaymentType.SENDER
        shipment.ShippingChargesPayment.PaymentTypeSpecified = True
        shipment.RateRequestTypes = New RateRequestType() {RateRequestType.LIST}
        shipment.PackageCount = "1"

        Dim item As New RequestedPackageLineItem()
        item.SequenceNumber = "1"
        item.GroupPackageCount = "1"
        item.Weight = New Weight()
        item.Weight.Units = WeightUnits.KG
        item.Weight.UnitsSpecified = True
        item.Weight.Value = Decimal.Parse(p.Value(Of String)("weight"), inv)
        item.Weight.ValueSpecified = True
        item.Dimensions = New Dimensions()
        item.Dimensions.Length = Double.Parse(p.Value(Of String)("length"), inv).ToString("F0", inv)
        item.Dimensions.Width = Double.Parse(p.Value(Of String)("width"), inv).ToString("F0", inv)
        item.Dimensions.Height = Double.Parse(p.Value(Of String)("height"), inv).ToString("F0", inv)
        item.Dimensions.Units = LinearUnits.CM
        item.Dimensions.UnitsSpecified = True
        shipment.RequestedPackageLineItems = New RequestedPackageLineItem() {item}

        Dim url As String = settings("FedexRateUrl")
        If String.IsNullOrEmpty(url) Then url = "https://ws.fedex.com:443/web-services/rate"
        Dim binding As New System.ServiceModel.BasicHttpBinding(If(url.StartsWith("https", StringComparison.OrdinalIgnoreCase), System.ServiceModel.BasicHttpSecurityMode.Transport, System.ServiceModel.BasicHttpSecurityMode.None))
        binding.MaxReceivedMessageSize = 10485760
        binding.SendTimeout = TimeSpan.FromMinutes(2)
        Dim client As New RatePortTypeClient(binding, New System.ServiceModel.EndpointAddress(url))
        client.Endpoint.Behaviors.Add(New FedexBodyNamespace())
        Dim reply As RateReply
        Try
            ' Mono's WCF finishes the call through the caller's synchronization context, which a
            ' screen's thread holds while it waits here; off that thread the call cannot lock up.
            reply = System.Threading.Tasks.Task.Run(Function() client.getRates(request)).GetAwaiter().GetResult()
            client.Close()
        Catch
            client.Abort()
            Throw
        End Try

        Dim msg As New JObject()
        msg("HighestSeverity") = reply.HighestSeverity.ToString()
        If reply.Notifications IsNot Nothing AndAlso reply.Notifications.Length > 0 Then
            Dim n As Notification = reply.Notifications(0)
            msg("Notifications") = New JObject(New JProperty("Severity", n.Severity.ToString()), New JProperty("Source", n.Source), New JProperty("Code", n.Code), New JProperty("Message", n.Message))
        End If
        Dim result As New JObject()
        If reply.HighestSeverity = NotificationSeverityType.ERROR OrElse reply.HighestSeverity = NotificationSeverityType.FAILURE Then
            result("error") = "1"
            result("msg") = msg
            Return result.ToString(Newtonsoft.Json.Formatting.None)
        End If
        Dim charge As Money = Nothing
        If reply.RateReplyDetails IsNot Nothing AndAlso reply.RateReplyDetails.Length > 0 AndAlso reply.RateReplyDetails(0).RatedShipmentDetails IsNot Nothing AndAlso reply.RateReplyDetails(0).RatedShipmentDetails.Length > 0 Then
            charge = reply.RateReplyDetails(0).RatedShipmentDetails(0).ShipmentRateDetail.TotalNetCharge
        End If
        If charge Is Nothing Then
            msg("Notifications") = New JObject(New JProperty("Message", "La respuesta de FedEx no trae tarifa"))
            result("error") = "1"
            result("msg") = msg
            Return result.ToString(Newtonsoft.Json.Formatting.None)
        End If
        result("error") = "0"
        result("amount") = charge.Amount.ToString(inv)
        result("currency") = charge.Currency
        result("msg") = msg
        Return result.ToString(Newtonsoft.Json.Formatting.None)
    End Function

    ''' <summary>
    ''' Builds a FedEx Party from the payload fields that start with prefix ("from_" or "to_").
    ''' </summary>
    Private Function _fedexParty(p As JObject, prefix As String) As Party
        Dim party As New Party()
        party.Contact = New Contact()
        party.Contact.PersonName = p.Value(Of String)(prefix & "personname")
        party.Contact.PhoneNumber = p.Value(Of String)(prefix & "phoneNumber")
        party.Address = New Address()
        party.Address.StreetLines = New String() {p.Value(Of String)(prefix & "streetlines")}
        party.Address.City = p.Value(Of String)(prefix & "city")
        party.Address.StateOrProvinceCode = p.Value(Of String)(prefix & "stateorprovincecode")
        party.Address.PostalCode = p.Value(Of String)(prefix & "postalcode")
        party.Address.CountryCode = "MX"
        Return party
    End Function

    ''' <summary>
    ''' Looks up a Mexican postal code. Returns "0" when the service knows no place for it,
    ''' otherwise the service's JSON, which carries municipio and estado. A network or HTTP error
    ''' is thrown to the caller.
    ''' </summary>
    Public Function _getPostalCodeinfo(cp As String) As String
        Dim url As String = System.Configuration.ConfigurationManager.AppSettings("PostalCodeApiUrl")
        If String.IsNullOrEmpty(url) Then url = "https://api-codigos-postales.herokuapp.com/v2/codigo_postal/"
        Dim client As New System.Net.WebClient()
        client.Encoding = System.Text.Encoding.UTF8
        Dim result As String = client.DownloadString(url & Uri.EscapeDataString(cp.Trim()))
        Dim json As JObject = JObject.Parse(result)
        If String.IsNullOrEmpty(json.Value(Of String)("municipio")) Then
            Return "0"
        End If
        Return result
    End Function

    ''' <summary>
    ''' Mono's WCF writes the RateRequest body element without the namespace that its
    ''' MessageBodyMember asks for (its content is in the right namespace), and reads the reply's
    ''' RateReply only without it, so the service would reject the request and the reply would come
    ''' back Nothing. This puts the request's body element into the v24 namespace when it was sent
    ''' without one, and then takes the namespace off the reply's body element. On .NET, which
    ''' writes the namespace, it changes nothing.
    ''' </summary>
    Private Class FedexBodyNamespace
        Implements System.ServiceModel.Description.IEndpointBehavior, System.ServiceModel.Dispatcher.IClientMessageInspector

        Private Const V24 As String = "http://fedex.com/ws/rate/v24"

        Private Shared Function _withBodyNamespace(ByRef message As System.ServiceModel.Channels.Message, ns As String) As Boolean
            Dim buffer = message.CreateBufferedCopy(Integer.MaxValue)
            Dim original = buffer.CreateMessage()
            message = buffer.CreateMessage()
            If original.IsEmpty Then Return False
            Dim doc As New System.Xml.XmlDocument()
            Dim reader As System.Xml.XmlReader = original.GetReaderAtBodyContents()
            reader.MoveToContent()
            Dim body As System.Xml.XmlElement = doc.ReadNode(reader)
            If body.NamespaceURI = ns Then Return False
            Dim moved As System.Xml.XmlElement = doc.CreateElement(body.LocalName, ns)
            While body.HasChildNodes
                moved.AppendChild(body.FirstChild)
            End While
            Dim rewritten = System.ServiceModel.Channels.Message.CreateMessage(original.Version, original.Headers.Action, New System.Xml.XmlNodeReader(moved))
            For i As Integer = 0 To original.Headers.Count - 1
                If rewritten.Headers.FindHeader(original.Headers(i).Name, original.Headers(i).Namespace) < 0 Then rewritten.Headers.CopyHeaderFrom(original, i)
            Next
            rewritten.Properties.CopyProperties(original.Properties)
            message = rewritten
            Return True
        End Function

        Public Function BeforeSendRequest(ByRef request As System.ServiceModel.Channels.Message, channel As System.ServiceModel.IClientChannel) As Object Implements System.ServiceModel.Dispatcher.IClientMessageInspector.BeforeSendRequest
            Return _withBodyNamespace(request, V24)
        End Function

        Public Sub AfterReceiveReply(ByRef reply As System.ServiceModel.Channels.Message, correlationState As Object) Implements System.ServiceModel.Dispatcher.IClientMessageInspector.AfterReceiveReply
            If CBool(correlationState) AndAlso Not reply.IsFault Then _withBodyNamespace(reply, "")
        End Sub

        Public Sub ApplyClientBehavior(endpoint As System.ServiceModel.Description.ServiceEndpoint, clientRuntime As System.ServiceModel.Dispatcher.ClientRuntime) Implements System.ServiceModel.Description.IEndpointBehavior.ApplyClientBehavior
            clientRuntime.MessageInspectors.Add(Me)
        End Sub

        Public Sub AddBindingParameters(endpoint As System.ServiceModel.Description.ServiceEndpoint, bindingParameters As System.ServiceModel.Channels.BindingParameterCollection) Implements System.ServiceModel.Description.IEndpointBehavior.AddBindingParameters
        End Sub

        Public Sub ApplyDispatchBehavior(endpoint As System.ServiceModel.Description.ServiceEndpoint, endpointDispatcher As System.ServiceModel.Dispatcher.EndpointDispatcher) Implements System.ServiceModel.Description.IEndpointBehavior.ApplyDispatchBehavior
        End Sub

        Public Sub Validate(endpoint As System.ServiceModel.Description.ServiceEndpoint) Implements System.ServiceModel.Description.IEndpointBehavior.Validate
        End Sub
    End Class

End Module
