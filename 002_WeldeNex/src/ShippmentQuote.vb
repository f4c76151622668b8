' Quotes parcel shipping costs from a chosen warehouse to a destination postal code and lists
' every returned rate in a grid. Loading the form fills the warehouse combo, pressing Enter in the
' postal code box fills the destination city, state and state code, and the quote button checks
' the inputs, reads the warehouse address and calls two rate services in turn. Each service sits
' in its own Try block, so a failure in one still lets the other add its rows. The destination
' state sent is StateCodeLBL, which only the postal code lookup fills, so that lookup has to run
' before quoting.
Imports MerchantBLLOBJ.Model
Imports MerchantBLL
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports MySql.Data.MySqlClient

Public Class ShippmentQuote
    Private Sub ShippmentQuote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim _warehouseCMD As New MySqlCommand
        ' The combo offers only these two warehouse ids, with the reference as text and the id as
        ' value.
        _warehouseCMD.CommandText = "select warehouse_id,reference from warehouse where warehouse_id in (11,28)"
        Dim warehouseDt As DataSet = ModelMain._GetDataSet(_warehouseCMD, "ds_warehouse_list")
        With ShipmentFormCB
            .DataSource = warehouseDt.Tables(0)
            .DisplayMember = "reference" 'Set text you want to show on Combobox
            .ValueMember = "warehouse_id"   'Find a column name of data and set value
            ' Selecting the first row sets SelectedValue, which the quote handler reads without
            ' checking it.
            .SelectedIndex = 0
        End With
    End Sub


    Private Sub BtnShippmentQuote_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnShippmentQuote.Click
        ' Clearing first means each quote shows only its own rates, not rows left from an earlier
        ' click.
        ShippmentQuoteDataGridView.Rows.Clear()

        'VALIDAR PESO
        Dim weight As String = ""
        ' IsNumeric only gates the input, and the original text is what goes into both payloads,
        ' so "2.5" is sent as "2.5" and never as a parsed number.
        If IsNumeric(WeightTXT.Text) = True Then
            weight = WeightTXT.Text.ToString()
        Else
            MsgBox("Escriba las dimensiones del producto")
            Exit Sub
        End If

        'VALIDAR DIMENSIONES
        Dim lenght As String = ""
        Dim width As String = ""
        Dim height As String = ""
        If IsNumeric(LenghtTXT.Text) = True Then
            lenght = LenghtTXT.Text.ToString()
        Else
            MsgBox("Escriba las dimensiones del producto")
            Exit Sub
        End If
        If IsNumeric(WidthTXT.Text) = True Then
            width = WidthTXT.Text.ToString()
        Else
            MsgBox("Escriba las dimensiones del producto")
            Exit Sub
        End If
        If IsNumeric(HeightTXT.Text) = True Then
            height = HeightTXT.Text.ToString()
        Else
            MsgBox("Escriba las dimensiones del producto")
            Exit Sub
        End If

        'VALIDAR DATOS DEL REMITENTE
        Dim toPhoneNumber As String = ""
        ' These length checks need at least 3 characters for the city, 2 for the state code and 5
        ' for the postal code, so a 4-character postal code such as "0100" stops the quote here.
        If Len(TxtShippingCity.Text) <= 2 Then
            MsgBox("Escriba la ciudad del Remitente")
            Exit Sub
        End If
        Dim toCity As String = TxtShippingCity.Text
        If Len(StateCodeLBL.Text) <= 1 Then
            MsgBox("Escriba el estado del Remitente")
            Exit Sub
        End If
        Dim toStateorprovincecode As String = StateCodeLBL.Text
        If Len(TxtShippingPostalcode.Text) <= 4 Then
            MsgBox("Escriba el codigo postal del Remitente")
            Exit Sub
        End If
        Dim toPostalcode As String = TxtShippingPostalcode.Text
        Dim toStreetlines As String = ""

        'GET WAREHOUSE DATA Y LA GUARDAMOS EN VARIABLES
        Dim fromPhoneNumber As String
        Dim fromCity As String
        ' The origin state code is fixed and is not read from the warehouse row, unlike the other
        ' origin fields.
        Dim fromStateorprovincecode As String = "DF"
        Dim fromPostalcode As String
        Dim fromStreetlines As String

        Dim warehouseCMD As New MySqlCommand
        warehouseCMD.CommandText = "select * from warehouse where warehouse_id = @warehouse_id;"
        ' SelectedValue holds the warehouse_id, because of the ValueMember set on load.
        warehouseCMD.Parameters.AddWithValue("@warehouse_id", ShipmentFormCB.SelectedValue.ToString())
        Dim warehouseDt As DataSet = ModelMain._GetDataSet(warehouseCMD, "info_from")

        ' Only the first returned row is read, and address_1 and address_2 are joined with a space
        ' to form the origin street lines.
        fromPhoneNumber = warehouseDt.Tables(0).Rows("0").Item("contact_phone")
        fromCity = warehouseDt.Tables(0).Rows("0").Item("city")
        fromPostalcode = warehouseDt.Tables(0).Rows("0").Item("zipcode")
        fromStreetlines = warehouseDt.Tables(0).Rows("0").Item("address_1") & " " & warehouseDt.Tables(0).Rows("0").Item("address_2")

        ' The JSON is built by string concatenation. Only the two cities and the origin street
        ' lines go through SaleOrderDetailForm.JsonText, and every other value is inserted exactly
        ' as typed or stored.
        Dim payloadFedex As String = "{""weight"":""" & weight & """, 
                    ""length"":""" & lenght & """, 
                    ""width"":""" & width & """, 
                    ""height"":""" & height & """, 
                    ""to_personname"":"" "", 
                    ""to_phoneNumber"":""" & toPhoneNumber & """, 
                    ""to_streetlines"":""" & toStreetlines & """, 
                    ""to_city"":""" & SaleOrderDetailForm.JsonText(toCity) & """, 
                    ""to_stateorprovincecode"":""" & toStateorprovincecode & """,
                    ""to_postalcode"":""" & toPostalcode & """,
                    ""from_personname"":"" "", 
                    ""from_phoneNumber"":""" & fromPhoneNumber & """, 
                    ""from_streetlines"":""" & SaleOrderDetailForm.JsonText(fromStreetlines) & """, 
                    ""from_city"":""" & SaleOrderDetailForm.JsonText(fromCity) & """, 
                    ""from_stateorprovincecode"":""" & fromStateorprovincecode & """,
                    ""from_postalcode"":""" & fromPostalcode & """,
                    ""service_type"": ""FEDEX_EXPRESS_SAVER""}"

        Try
            Dim resultFedex = ModelFedex._getFedexRate(payloadFedex)
            Dim jsonResultFedex As JObject = JObject.Parse(resultFedex)
            ' An "error" value of "1" marks a failed quote. The code then shows the returned
            ' notification and repeats the request with FEDEX_2_DAY_FREIGHT, keeping every other
            ' field the same.
            If jsonResultFedex.SelectToken("error") = "1" Then
                MsgBox("No se pudo cotizar Lormelix-Fedex: " & jsonResultFedex.SelectToken("msg.Notifications.Message").ToString(), vbCritical, "Error")
                payloadFedex = "{""weight"":""" & weight & """, 
                    ""length"":""" & lenght & """, 
                    ""width"":""" & width & """, 
                    ""height"":""" & height & """, 
                    ""to_personname"":"" "", 
                    ""to_phoneNumber"":""" & toPhoneNumber & """, 
                    ""to_streetlines"":""" & toStreetlines & """, 
                    ""to_city"":""" & SaleOrderDetailForm.JsonText(toCity) & """, 
                    ""to_stateorprovincecode"":""" & toStateorprovincecode & """,
                    ""to_postalcode"":""" & toPostalcode & """,
                    ""from_personname"":"" "", 
                    ""from_phoneNumber"":""" & fromPhoneNumber & """, 
                    ""from_streetlines"":""" & SaleOrderDetailForm.JsonText(fromStreetlines) & """, 
                    ""from_city"":""" & SaleOrderDetailForm.JsonText(fromCity) & """, 
                    ""from_stateorprovincecode"":""" & fromStateorprovincecode & """,
                    ""from_postalcode"":""" & fromPostalcode & """,
                    ""service_type"": ""FEDEX_2_DAY_FREIGHT""}"
                ' This nested Try lets a failed retry report its own service name, and control
                ' never reaches the outer catch.
                Try
                    Dim resultFedexTwoDay = ModelFedex._getFedexRate(payloadFedex)
                    Dim jsonResultFedexTwoDay As JObject = JObject.Parse(resultFedexTwoDay)
                    If jsonResultFedexTwoDay.SelectToken("error") = "1" Then
                        MsgBox("No se pudo cotizar Lormelix-Fedex: " & jsonResultFedexTwoDay.SelectToken("msg.Notifications.Message").ToString(), vbCritical, "Error")
                    Else
                        ' The fourth column, which holds days in the second service's rows, is
                        ' fixed to "5" for both of these services.
                        Dim row0 As String() = {"Lormelix", "Fedex", "FEDEX_2_DAY_FREIGHT", "5", jsonResultFedexTwoDay.SelectToken("amount")}
                        ShippmentQuoteDataGridView.Rows.Add(row0)
                    End If
                Catch ex As Exception
                    MsgBox("No se pudo cotizar Lormelix-Fedex (FEDEX_2_DAY_FREIGHT): " & ex.Message, vbCritical, "Error")
                End Try
            Else
                Dim row0 As String() = {"Lormelix", "Fedex", "FEDEX_EXPRESS_SAVER", "5", jsonResultFedex.SelectToken("amount")}
                ShippmentQuoteDataGridView.Rows.Add(row0)
            End If

        Catch ex As Exception
            ' This catches failures of the first request, such as a bad response body or a missing
            ' error notification token.
            MsgBox("No se pudo cotizar Lormelix-Fedex (FEDEX_EXPRESS_SAVER): " & ex.Message, vbCritical, "Error")
        End Try

        ' The second service needs only the two postal codes and a nested parcel object, with the
        ' dimensions again sent as strings.
        Dim payloadSrEnvios As String = "{
                    ""zip_from"":""" & fromPostalcode & """,
                    ""zip_to"":""" & toPostalcode & """,
                    ""parcel"": {
                        ""weight"":""" & weight & """, 
                        ""height"":""" & height & """, 
                        ""width"":""" & width & """, 
                        ""length"":""" & lenght & """
                        }
                    }"

        Try
            Dim resultSrEnviosStr As String = ModelSrEnvios._getSrEnviosQuote(payloadSrEnvios)
            ' The response has to be a JSON array. Each element becomes one grid row, and an empty
            ' array adds no rows and shows no message.
            Dim resultSrEnvios As JArray = JArray.Parse(resultSrEnviosStr)
            For i As Integer = 0 To resultSrEnvios.Count - 1
                ' Columns are filled in order: source label, provider, service level, days and
                ' total price.
                Dim row0 As String() = {"SrEnvios", resultSrEnvios(i).SelectToken("provider"), resultSrEnvios(i).SelectToken("service_level_name"), resultSrEnvios(i).SelectToken("days"), resultSrEnvios(i).SelectToken("total_pricing")}
                ShippmentQuoteDataGridView.Rows.Add(row0)
            Next
        Catch ex As Exception
            MsgBox("Ocurrio un error al consultar API SrEnvios: " & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub TxtShippingPostalcode_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtShippingPostalcode.KeyPress
        ' The lookup runs only on Enter, so typing a postal code without pressing Enter leaves the
        ' city, state and state code as they were.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            Try
                Dim _postalCodeCMD As New MySqlCommand
                Dim postalCodeInfo As String = ModelFedex._getPostalCodeinfo(TxtShippingPostalcode.Text)
                ' A reply of "0" means the postal code was not found, and in that case no fields
                ' are changed.
                If postalCodeInfo = "0" Then
                    'No hay resultados
                    Exit Sub
                End If
                Dim PostalCodeInfoJSON = JObject.Parse(postalCodeInfo)
                TxtShippingCity.Text = PostalCodeInfoJSON.SelectToken("municipio")
                TxtShippingState.Text = PostalCodeInfoJSON.SelectToken("estado")
                ' The state name returned by the lookup is mapped to its state_2 value, which
                ' becomes StateCodeLBL, the value the quote checks and sends.
                _postalCodeCMD.CommandText = "SELECT state_2 FROM m_statecode WHERE state_name = @state_name limit 1"
                _postalCodeCMD.Parameters.AddWithValue("@state_name", TxtShippingState.Text)
                Dim _postalCodeVal As String = ModelMain._execScalar(_postalCodeCMD)
                If IsDBNull(_postalCodeVal) Then
                    StateCodeLBL.Text = ""
                Else
                    StateCodeLBL.Text = _postalCodeVal
                End If
            Catch ex As Exception
                ' If this step fails after the city and state are set, those boxes keep their new
                ' values while StateCodeLBL keeps its old one.
                MsgBox("Ocurrio un error: " & ex.Message, vbCritical, "Error")
                Exit Sub
            End Try
        End If
    End Sub
End Class
