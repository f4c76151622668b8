Imports System.Reflection
Imports Newtonsoft.Json.Linq
Imports WeldeNex

''' <summary>
''' The jobs that call outside servers, run from their screens against the stand-ins in
''' stubs/servers (started by test.sh), and what each job does when the server answers an error.
''' What the program sent is read back from the stand-ins' request journal.
''' </summary>
Public Class OutsideServersTests
    Implements IDisposable

    ''' <summary>
    ''' Every server writes one JSON object per line to this shared journal. STUB_LOG_DIR chooses
    ''' the directory, with a fixed fallback when it is unset. All tests append to the same file, so
    ''' Sent reads only the part written after journalStart.
    ''' </summary>
    Private Shared ReadOnly JournalFile As String = IO.Path.Combine(If(Environment.GetEnvironmentVariable("STUB_LOG_DIR"), "/tmp/weldenex-stubs"), "requests.jsonl")
    ''' <summary>
    ''' This is the byte length of the journal when this instance was built. xUnit builds a new
    ''' instance for each test, so each test sees only the requests it caused. If the file does not
    ''' exist yet, the value is 0 and reading starts from the beginning.
    ''' </summary>
    Private ReadOnly journalStart As Long

    Public Sub New()
        ' Reading the length here, before any test step runs, means requests from earlier tests in
        ' the same run fall before the offset and are skipped.
        journalStart = If(IO.File.Exists(JournalFile), New IO.FileInfo(JournalFile).Length, 0)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after each test, whether it passed or failed, so CloseProgram runs
        ' once per test after its asserts.
        CloseProgram()
    End Sub

    ''' <summary>Requests the stand-ins received during this test, for one server, in order.</summary>
    Private Function Sent(server As String) As List(Of JObject)
        ' An absent journal gives an empty list. Callers then fail on Single() or a count rather
        ' than on a missing file.
        Dim found As New List(Of JObject)
        If Not IO.File.Exists(JournalFile) Then Return found
        ' The file is shared for reading and writing because the server processes may still hold
        ' it open and append to it while a test reads it.
        Using stream As New IO.FileStream(JournalFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            ' Skipping to the recorded offset means that, for example, a journal of 12000 bytes at
            ' construction yields only the lines written after byte 12000.
            stream.Seek(journalStart, IO.SeekOrigin.Begin)
            Using reader As New IO.StreamReader(stream, Text.Encoding.UTF8)
                Do
                    Dim line = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    ' Blank lines, such as a trailing newline, are skipped. Every other line must
                    ' be valid JSON, or Parse throws and the test fails.
                    If line.Trim() = "" Then Continue Do
                    Dim entry = JObject.Parse(line)
                    ' Entries keep the order in which they were written. Assertions on sequences
                    ' of paths or statuses therefore check the order of the calls as well.
                    If CStr(entry("server")) = server Then found.Add(entry)
                Loop
            End Using
        End Using
        Return found
    End Function

    Private Shared Sub SetConfig(name As String, value As String)
        ' Delete and then insert, so the name ends with exactly one row whether it existed before
        ' or not. The arguments after the SQL fill @p0, @p1 in order, as everywhere in this class.
        Db.Exec("DELETE FROM m_configuration WHERE `name` = @p0", name)
        Db.Exec("INSERT INTO m_configuration (`name`, `value`, date_upd) VALUES (@p0, @p1, NOW())", name, value)
    End Sub

    ''' <summary>Types a key into a control as the keyboard does (raises its KeyPress).</summary>
    Private Shared Sub PressKey(control As Control, key As Char)
        ' OnKeyPress is protected on Control, so it is reached through reflection with NonPublic
        ' and Instance. Invoking it runs the control's KeyPress handlers as a real keystroke
        ' would. The tests pass ChrW(13), the Enter key, to start the postal code look-ups.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New KeyPressEventArgs(key)})
    End Sub

    Private Shared Function Login() As MDIParent1
        ' Every test logs in as the same user. Asserting on the visible menu confirms the login
        ' got through before a test opens any screen from it.
        Db.AddUser("outside@test.local", "outside")
        Dim main = StartProgram("outside@test.local", "outside")
        Assert.True(main.MenuStrip.Visible)
        Return main
    End Function

    Private Shared Function GridRows(grid As DataGridView) As List(Of String())
        ' The placeholder new row is dropped. Null cells become "", so each row is an array of
        ' strings that Assert.Equal can compare whole. For example, a cell holding 5 becomes "5".
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
            Select(Function(r) r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(If(c.Value, ""))).ToArray()).ToList()
    End Function

    ' ---- ShippmentQuote: postal code look-up, FedEx rate (SOAP through the proxy) and SrEnvios quote ----

    Private Function OpenQuote(postalCode As String) As ShippmentQuote
        ' Each call logs in anew. The quote screen is opened from its menu item, and Enter in the
        ' postal code field starts the look-up that fills city, state and state code.
        Dim main = Login()
        Dim quote = DirectCast(OpenMenu(main.ShippmentQuoteMenuItem), ShippmentQuote)
        quote.TxtShippingPostalcode.Text = postalCode
        PressKey(quote.TxtShippingPostalcode, ChrW(13))
        ' Pump runs after the key press so that the fields the look-up fills are read only
        ' afterwards.
        Pump()
        Return quote
    End Function

    Private Shared Sub QuoteParcel(quote As ShippmentQuote, kg As String, length As String, width As String, height As String)
        ' All four values are entered as text exactly as typed. The server request later carries
        ' the entered weight, not a billable one.
        quote.WeightTXT.Text = kg
        quote.LenghtTXT.Text = length
        quote.WidthTXT.Text = width
        quote.HeightTXT.Text = height
        ' One click quotes with both services. The grid gets one row per rate, and any errors go
        ' to Ui.Messages.
        quote.BtnShippmentQuote.PerformClick()
        Pump()
    End Sub

    <Fact>
    Public Sub ShippmentQuoteFillsThePlaceAndListsFedexAndSrEnviosRates()
        Dim quote = OpenQuote("64000")
        Assert.Equal("Monterrey", quote.TxtShippingCity.Text)
        Assert.Equal("Nuevo León", quote.TxtShippingState.Text)
        Assert.Equal("NL", quote.StateCodeLBL.Text)

        QuoteParcel(quote, "2.5", "30", "20", "15")
        Assert.Empty(Ui.Messages)
        Dim rows = GridRows(quote.ShippmentQuoteDataGridView)
        ' FedEx: 3 kg billable (30x20x15 cm / 5000 = 1.8 < 2.5, rounded up), zone 3 (centro -> norte):
        ' (199 + 2 * 15.50) + 8.5 % fuel + 16 % IVA = 289.48.
        Assert.Equal({"Lormelix", "Fedex", "FEDEX_EXPRESS_SAVER", "5", "289.48"}, rows(0))
        ' SrEnvios: the four services that reach the north, cheapest first.
        Assert.Equal({"REDPACK", "ESTAFETA", "FEDEX", "ESTAFETA"}, rows.Skip(1).Select(Function(r) r(1)).ToArray())
        ' Columns are source, carrier, service, the value shown as "4" or "5", and price. The
        ' first SrEnvios row is the cheapest, at 160.00.
        Assert.Equal({"SrEnvios", "REDPACK", "Ecoexpress", "4", "160.00"}, rows(1))

        ' Single() also proves that FedEx was asked only once: the first service was accepted, so
        ' no second attempt was made.
        Dim fedex = Sent("fedex").Single()
        Assert.Contains("<PostalCode>64000</PostalCode>", CStr(fedex("body")))
        Assert.Contains("<ServiceType>FEDEX_EXPRESS_SAVER</ServiceType>", CStr(fedex("body")))
        ' The journal stores header names in lower case. The SOAPAction value keeps its
        ' surrounding double quotes.
        Assert.Equal("""http://fedex.com/ws/rate/v24/getRates""", CStr(fedex("headers")("soapaction")))
        ' The request body is stored as a string inside the journal entry, so it is parsed a
        ' second time to read its fields.
        Dim srenvios = JObject.Parse(CStr(Sent("srenvios").Single()("body")))
        Assert.Equal("64000", CStr(srenvios("zip_to")))
        ' The weight sent is the 2.5 kg entered, not the 3 kg billable weight used for the FedEx
        ' price.
        Assert.Equal("2.5", CStr(srenvios("parcel")("weight")))
    End Sub

    <Fact>
    Public Sub ShippmentQuoteFallsBackToTwoDayFreightWhenFedexRefusesTheService()
        Dim quote = OpenQuote("68000")
        Assert.Equal("Oaxaca de Juárez", quote.TxtShippingCity.Text)
        Assert.Equal("OA", quote.StateCodeLBL.Text)

        QuoteParcel(quote, "2.5", "30", "20", "15")
        ' The refusal of the first service is reported, yet the quote continues with another
        ' service instead of stopping.
        Assert.Equal({"No se pudo cotizar Lormelix-Fedex: There are no valid services available."}, Ui.Messages)
        Dim rows = GridRows(quote.ShippmentQuoteDataGridView)
        ' Zone 2 (centro -> sur) for 3 kg: 352 + 2 * 8.90 = 369.80, + 31.43 fuel, + 64.20 IVA = 465.43.
        Assert.Equal({"Lormelix", "Fedex", "FEDEX_2_DAY_FREIGHT", "5", "465.43"}, rows(0))
        ' Two FedEx requests were made: the refused one and the retry whose rate fills the first
        ' row.
        Assert.Equal(2, Sent("fedex").Count)
        ' Only Estafeta Terrestre and Redpack reach the south.
        Assert.Equal(3, rows.Count)
    End Sub

    <Fact>
    Public Sub ShippmentQuoteShowsTheErrorsOfBothServicesForAnOverweightParcel()
        Dim quote = OpenQuote("64000")
        QuoteParcel(quote, "90", "30", "20", "15")
        ' Each service reports its own failure, FedEx first, so one refusal does not hide the
        ' other.
        Assert.Equal(2, Ui.Messages.Count)
        Assert.Equal("No se pudo cotizar Lormelix-Fedex: Package 1 - Weight exceeds the maximum of 68 kg for this service.", Ui.Messages(0))
        ' SrEnvios refuses with 422, and the message says so.
        Assert.StartsWith("Ocurrio un error al consultar API SrEnvios: ", Ui.Messages(1))
        ' The shown message carries the HTTP status in parentheses, here 422.
        Assert.Contains("(422)", Ui.Messages(1))
        ' The two-day freight service carries up to 1000 kg: 398 + 89 * 10.40 = 1323.60, + 112.51 fuel,
        ' + 229.78 IVA = 1665.89.
        Assert.Equal({"Lormelix", "Fedex", "FEDEX_2_DAY_FREIGHT", "5", "1665.89"}, GridRows(quote.ShippmentQuoteDataGridView).Single())
        ' The journal records the status each server returned, which confirms the 422 came from
        ' the server and was not produced locally.
        Assert.Equal(422, CInt(Sent("srenvios").Single()("status")))
    End Sub

    <Fact>
    Public Sub ShippmentQuotePostalCodeUnknownLeavesThePlaceAndInvalidShowsAnError()
        Dim quote = OpenQuote("99999")
        ' An unknown code leaves the city empty and shows no message. The request is still made,
        ' as the path list below shows.
        Assert.Equal("", quote.TxtShippingCity.Text)
        Assert.Empty(Ui.Messages)
        ' A code with a letter is still sent to the server, which answers 400. That status appears
        ' in the message.
        quote.TxtShippingPostalcode.Text = "12a45"
        PressKey(quote.TxtShippingPostalcode, ChrW(13))
        Pump()
        Assert.Single(Ui.Messages)
        Assert.StartsWith("Ocurrio un error: ", Ui.Messages(0))
        Assert.Contains("400", Ui.Messages(0))
        ' Both codes reach the server unchanged in the path, so the screen does not check the
        ' code's format before calling.
        Assert.Equal({"/v2/codigo_postal/99999", "/v2/codigo_postal/12a45"}, Sent("cp").Select(Function(r) CStr(r("path"))).ToArray())
    End Sub

    ' ---- CatPublicacionesML: mass pause / activate / stock update of Mercado Libre listings ----

    ''' <summary>Listings of the stand-in (data/meli.json) joined to products with stock in location 1.</summary>
    Private Shared Sub SeedListings()
        ' Rows are deleted child-first (locations and change log before products). The OUTSIDE-
        ' prefix and the range 990101–990199 keep these rows apart from other data.
        Db.Exec("DELETE FROM m_meliitems WHERE seller_custom_field LIKE 'OUTSIDE-%'")
        Db.Exec("DELETE FROM product_location WHERE product_id BETWEEN 990101 AND 990199")
        Db.Exec("DELETE FROM product_change_log WHERE product_id BETWEEN 990101 AND 990199")
        Db.Exec("DELETE FROM product WHERE product_id BETWEEN 990101 AND 990199")
        ' Each entry holds product id, SKU (also used as name and listing title), item id and
        ' stock in location 1. 990101 has stock 9. 990104 has none, for the refused activation.
        ' 990199 points at an item the server does not know.
        For Each p In {New Object() {990101, "OUTSIDE-LAV", "MLM100000001", 9}, New Object() {990104, "OUTSIDE-ESP", "MLM100000004", 0},
                       New Object() {990199, "OUTSIDE-NOPE", "MLM199999999", 3}}
            Db.Exec("INSERT INTO product (product_id, product_name, seller_sku, active, is_kit) VALUES (@p0, @p1, @p1, 1, 0)", p(0), p(1))
            Db.Exec("INSERT INTO product_location (product_id, location_id, quantity, date_creation) VALUES (@p0, 1, @p1, NOW())", p(0), p(3))
            Db.Exec("INSERT INTO m_meliitems (item_id, seller_custom_field, title, status, price, sold_quantity, permalink) VALUES (@p0, @p1, @p1, 'active', 100, 0, '')", p(2), p(1))
        Next
        ' The listing actions send this token in the query. Tests that change it put this value
        ' back.
        SetConfig("MLM_ACCESS_TOKEN_TOML", "local-token")
    End Sub

    ''' <summary>Searches the listings of one SKU, checks them all, runs the action and returns the answer list.</summary>
    Private Shared Function RunListingAction(main As MDIParent1, sku As String, action As String) As List(Of String())
        ' The permission flag is set on the already loaded user row, not in the database, and only
        ' for this session.
        ModelUser.ds_userinfo.Tables(0).Rows(0)("product_publication_actions") = 1
        Dim screen = DirectCast(OpenMenu(main.CatPublicacionesMLMenuItem), CatPublicacionesML)
        screen.SearchTxt.Text = sku
        ' Button3 searches by the SKU. Each seeded SKU has one listing, so callers take Single()
        ' of the answers.
        screen.Button3.PerformClick()
        Pump()
        ' Every found row is checked, so the action is applied to all listings the search
        ' returned.
        For Each row As DataGridViewRow In screen.DataGridView1.Rows
            row.Cells("chk").Value = True
        Next
        screen.ActionMerchantCB.SelectedItem = action
        Dim answers As List(Of String()) = Nothing
        ' The handler is queued before the click because the answer list opens as a modal dialog.
        ' The handler reads its grid and closes it so the click can return. If no dialog opens,
        ' answers stays Nothing.
        Ui.Dialogs.Enqueue(Sub(f)
                               answers = GridRows(DirectCast(f, ProductApiResponseList).DataGridView1)
                               f.Close()
                           End Sub)
        ' Button2 runs the action chosen in ActionMerchantCB on the checked rows.
        screen.Button2.PerformClick()
        Pump()
        screen.Close()
        ' The answer list is a default instance shown as a dialog: a new one for the next run.
        Global.WeldeNex.My.MyProject.Forms.ProductApiResponseList.Dispose()
        Return answers
    End Function

    <Fact>
    Public Sub CatPublicacionesMLPausesActivatesAndUpdatesStockOfListings()
        SeedListings()
        Dim main = Login()
        Dim paused = RunListingAction(main, "OUTSIDE-LAV", "Pausar").Single()
        ' Each answer row starts with product id, item id and action. Column 3 holds the API's
        ' answer text or the error.
        Assert.Equal({"990101", "MLM100000001", "Pausar"}, paused.Take(3).ToArray())
        Assert.Equal("paused", CStr(JObject.Parse(paused(3))("status")))
        Dim activated = JObject.Parse(RunListingAction(main, "OUTSIDE-LAV", "Activar").Single()(3))
        Assert.Equal("active", CStr(activated("status")))
        Assert.Equal(9, CInt(activated("available_quantity")))
        Db.Exec("UPDATE product_location SET quantity = 6 WHERE product_id = 990101")
        Dim stock = JObject.Parse(RunListingAction(main, "OUTSIDE-LAV", "StockUpd").Single()(3))
        Assert.Equal(6, CInt(stock("available_quantity")))

        ' Pausing sends only the status. Activating sends the location stock (9, as a string) with
        ' the status. The stock update sends only the quantity. The 6 there shows the stock is
        ' read at the time of each action.
        Assert.Equal({"{""status"":""paused""}", "{""available_quantity"":""9"", ""status"":""active""}", "{""available_quantity"":""6""}"},
                     Sent("meli").Select(Function(r) CStr(r("body"))).ToArray())
        ' All three calls go to the same item path and carry the configured token in the query
        ' string.
        Assert.True(Sent("meli").All(Function(r) CStr(r("path")) = "/items/MLM100000001" AndAlso CStr(r("query")("access_token")) = "local-token"))
        ' Each accepted change is logged with what was sent and what the API answered.
        Dim log = Db.Table("SELECT request_str, response_str FROM product_change_log WHERE product_id = 990101 ORDER BY date_created")
        ' Each of the three accepted changes adds exactly one log row.
        Assert.Equal(3, log.Rows.Count)
        Assert.Equal("{""status"":""paused""}", CStr(log.Rows(0)("request_str")))
        ' The stored response is the same text that the answer list shows.
        Assert.Equal(paused(3), CStr(log.Rows(0)("response_str")))
    End Sub

    <Fact>
    Public Sub CatPublicacionesMLListsTheApiErrorsAndLogsNothing()
        SeedListings()
        Dim main = Login()
        ' An item the marketplace does not know: 404.
        Assert.Contains("(404)", RunListingAction(main, "OUTSIDE-NOPE", "Pausar").Single()(3))
        ' Activating a listing with no stock: 400.
        Assert.Contains("(400)", RunListingAction(main, "OUTSIDE-ESP", "Activar").Single()(3))
        ' A token the marketplace does not accept: 401.
        SetConfig("MLM_ACCESS_TOKEN_TOML", "expired-token")
        Assert.Contains("(401)", RunListingAction(main, "OUTSIDE-LAV", "StockUpd").Single()(3))
        ' The failures arrive in call order: unknown item, no stock, then token refused.
        Assert.Equal({404, 400, 401}, Sent("meli").Select(Function(r) CInt(r("status"))).ToArray())
        ' No change log row exists for any of the seeded products, so refused changes are never
        ' logged.
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM product_change_log WHERE product_id BETWEEN 990101 AND 990199")))
        ' The good token is restored here because the next call in this test needs it.
        SetConfig("MLM_ACCESS_TOKEN_TOML", "local-token")
        ' A product with no stock rows at all has no stock either.
        Db.Exec("DELETE FROM product_location WHERE product_id = 990104")
        ' With the location rows deleted, activation is still refused with 400, the same as with a
        ' quantity of 0.
        Assert.Contains("(400)", RunListingAction(main, "OUTSIDE-ESP", "Activar").Single()(3))
    End Sub

    <Fact>
    Public Sub MeliAccessDataSavesTheNewTokenThatTheNextCallUses()
        SeedListings()
        Dim main = Login()
        ' The arguments are client id, secret and the suffix "TOML". The suffix also appears in
        ' both configuration names checked below.
        Dim answer = JObject.Parse(CStr(ModelMeli._Meli_getAccessData("5512345678901234", "WeldeNexMeliSecret", "TOML")))
        Dim token = CStr(answer("access_token"))
        Assert.StartsWith("APP_USR-5512345678901234-", token)
        ' The new access token replaces the stored one, and the refresh token goes to its own key,
        ' spelled MLM_REFRSH_TOKEN_TOML.
        Assert.Equal(token, CStr(Db.Scalar("SELECT `value` FROM m_configuration WHERE `name` = 'MLM_ACCESS_TOKEN_TOML'")))
        Assert.Equal(CStr(answer("refresh_token")), CStr(Db.Scalar("SELECT `value` FROM m_configuration WHERE `name` = 'MLM_REFRSH_TOKEN_TOML'")))
        RunListingAction(main, "OUTSIDE-LAV", "Pausar")
        ' The next listing call sends the newly saved token, so the token is read from
        ' configuration when each call is made.
        Assert.Equal(token, CStr(Sent("meli").Last()("query")("access_token")))
        Assert.Equal(200, CInt(Sent("meli").Last()("status")))
        ' A wrong secret: the API refuses and the stored token stays.
        Assert.Contains("(401)", CStr(ModelMeli._Meli_getAccessData("5512345678901234", "wrong", "TOML")))
        Assert.Equal(token, CStr(Db.Scalar("SELECT `value` FROM m_configuration WHERE `name` = 'MLM_ACCESS_TOKEN_TOML'")))
        ' The fixed token is restored for the tests that follow.
        SetConfig("MLM_ACCESS_TOKEN_TOML", "local-token")
    End Sub

    ' ---- SaleOrderDetailForm: marketplace sync (Mercado Libre, EK), auto-invoicing, FedEx return label ----

    ''' <summary>
    ''' Opens the sale order screen as the sales logs do (their fields set on the default instance,
    ''' then ShowDialog), runs act on it and closes it.
    ''' </summary>
    Private Shared Sub OnSaleOrder(customerId As Integer, reference As String, act As Action(Of SaleOrderDetailForm),
                                   Optional shippingId As String = "0", Optional tracking As String = "", Optional carrier As String = "")
        Dim user = ModelUser.ds_userinfo.Tables(0).Rows(0)
        ' Three permission flags are set on the loaded user row so that the warehouse, invoicing
        ' and return label functions of the form can be reached.
        user("menu_warehouse") = 1 : user("sales_invoicing") = 1 : user("cs_returnlabels") = 1
        ' My.Forms gives the form's default instance. Fields are set on it before ShowDialog, so
        ' the form starts with this order's values.
        Dim form = Global.WeldeNex.My.MyProject.Forms.SaleOrderDetailForm
        form.SaleOrderDetailIdLBL.Text = "0"
        form.CustomerIdLBL.Text = CStr(customerId)
        form.SaleOrderStatusIdTxt.Text = "1"
        form.SaleOrderStatusNameTxt.Text = "Pendiente"
        form.ShippingIdNumberTxt.Text = shippingId
        form.ProductIdTXT.Text = "990101"
        form.QuantityTxt.Text = "1"
        form.ReferenceOrderTxt.Text = reference
        form.CarrierTxt.Text = carrier
        form.TrackingNumberTxt.Text = tracking
        form.WarrantyStateTxt.TabPages.RemoveByKey("TabPage2")
        form.isKitLBL.Text = "0"
        form.WarrantyStateTxt.TabPages.RemoveByKey("TabPage3")
        form.isCartLBL.Text = "0"
        ' The sale order id 990500 is the key that the generic invoicing call and the return label
        ' rows use.
        form.SaleOrderIdTxt.Text = "990500"
        ' Queued before ShowDialog, which blocks until the handler closes the form. Assertions
        ' inside act therefore run while the form is open.
        Ui.Dialogs.Enqueue(Sub(f)
                               act(DirectCast(f, SaleOrderDetailForm))
                               f.Close()
                           End Sub)
        form.ShowDialog()
        ' Disposing makes the next My.Forms access create a fresh instance, so no values carry
        ' over to the next call.
        form.Dispose()
    End Sub

    ''' <summary>Brings the button's tab page to the front (a hidden button takes no click) and clicks it.</summary>
    Private Shared Sub ClickOnItsTab(button As Button)
        ' Every ancestor is walked, not just the first one found, so a button inside nested tab
        ' pages has each enclosing tab selected.
        Dim parent As Control = button.Parent
        While parent IsNot Nothing
            If TypeOf parent Is TabPage Then DirectCast(parent.Parent, TabControl).SelectedTab = DirectCast(parent, TabPage)
            parent = parent.Parent
        End While
        Pump(50)
        button.PerformClick()
    End Sub

    <Fact>
    Public Sub SaleOrderSyncMarksTheMercadoLibreShipmentShipped()
        ' Two orders are seeded. The first has the buyer id that the shipment expects. The second
        ' has buyer 999, which the server refuses.
        Db.Exec("DELETE FROM m_meliorder WHERE meli_oid IN ('2000000000001', '2000000000002')")
        Db.Exec("INSERT INTO m_meliorder (buyer_id, meli_oid) VALUES (310000001, '2000000000001'), (999, '2000000000002')")
        SetConfig("MLM_ACCESS_TOKEN_TOML", "local-token")
        Login()
        ' The arguments are customer, reference (the marketplace order id), then shipping id,
        ' tracking number and carrier.
        OnSaleOrder(27, "2000000000001", Sub(f) f.SyncBtn.PerformClick(), "40000000001", "794610000123", "FEDEX")
        Assert.Equal({"Sincronizacion con Marketplace completa"}, Ui.Messages)
        Dim ship = Sent("meli").Single()
        Assert.Equal("/shipments/40000000001", CStr(ship("path")))
        Assert.Equal(200, CInt(ship("status")))
        Dim body = JObject.Parse(CStr(ship("body")))
        Assert.Equal("310000001", CStr(body("receiver_id")))
        ' The tracking number sent is the carrier name joined to the tracking number, with no
        ' separator.
        Assert.Equal("FEDEX794610000123", CStr(body("tracking_number")))
        Assert.Equal("shipped", CStr(JObject.Parse(CStr(ship("response")))("status")))

        ' The buyer on file is not the shipment's: the API refuses (400); the job still reports the sync.
        Ui.Messages.Clear()
        OnSaleOrder(27, "2000000000002", Sub(f) f.SyncBtn.PerformClick(), "40000000002", "794610000124", "FEDEX")
        Assert.Equal({"Sincronizacion con Marketplace completa"}, Ui.Messages)
        Assert.Equal(400, CInt(Sent("meli").Last()("status")))
    End Sub

    <Fact>
    Public Sub SaleOrderSyncSendsTheEkPackage()
        SetConfig("EK_USER", "weldenex-ek")
        SetConfig("EK_PASSWORD", "WeldeNexEkPassword")
        Login()
        ' Customer 96 with an EK- reference sends the sync to the EK server. The shipping id is
        ' "0".
        OnSaleOrder(96, "EK-1002-01", Sub(f) f.SyncBtn.PerformClick(), "0", "794610000200", "FEDEX")
        Assert.Equal({"Sincronizacion con Marketplace completa"}, Ui.Messages)
        Dim calls = Sent("ek")
        ' Three calls go out in order: login, then start handling, then invoice.
        Assert.Equal({"/login", "/orders/EK-1002-01/start-handling", "/orders/EK-1002-01/invoice"}, calls.Select(Function(r) CStr(r("path"))).ToArray())
        Assert.Equal("weldenex-ek", CStr(JObject.Parse(CStr(calls(0)("body")))("user")))
        Dim token = CStr(JObject.Parse(CStr(calls(0)("response")))("token"))
        ' The token from the login answer is sent as a Bearer header on the order calls.
        Assert.Equal("Bearer " & token, CStr(calls(2)("headers")("authorization")))
        Assert.Equal("794610000200", CStr(JObject.Parse(CStr(calls(2)("body")))("trackingNumber")))
        Assert.Equal(200, CInt(calls(2)("status")))
        Assert.Equal("invoiced", CStr(JObject.Parse(CStr(calls(2)("response")))("status")))
    End Sub

    <Fact>
    Public Sub SaleOrderSyncWithEkRefusingTheLoginOrTheOrderSendsNothing()
        SetConfig("EK_USER", "weldenex-ek")
        SetConfig("EK_PASSWORD", "wrong")
        Login()
        OnSaleOrder(96, "EK-1003-01", Sub(f) f.SyncBtn.PerformClick(), "0", "794610000300", "FEDEX")
        Assert.Equal({"Sincronizacion con Marketplace completa"}, Ui.Messages)
        ' After a refused login, both order calls are still made, and each is refused with 401. A
        ' failed login does not stop the job, and the message is the same.
        Assert.Equal({401, 401, 401}, Sent("ek").Select(Function(r) CInt(r("status"))).ToArray())
        ' A canceled order: logged in, but both steps are refused.
        SetConfig("EK_PASSWORD", "WeldeNexEkPassword")
        OnSaleOrder(96, "EK-1004-01", Sub(f) f.SyncBtn.PerformClick(), "0", "794610000400", "FEDEX")
        ' The journal keeps this test's earlier entries. The new login succeeds (200), and both
        ' steps for the cancelled order get 409.
        Assert.Equal({401, 401, 401, 200, 409, 409}, Sent("ek").Select(Function(r) CInt(r("status"))).ToArray())
    End Sub

    <Fact>
    Public Sub SaleOrderAutoInvoiceSendsTheOrderOnceAndShowsTheRefusals()
        Login()
        ' The reference includes the current time to the millisecond, so each run sends an order
        ' the invoicing server has not seen yet.
        Dim reference = "20" & DateTime.Now.ToString("MMddHHmmssfff")
        ' The button sits on a tab page, so its tab is brought forward first. A hidden button
        ' ignores PerformClick.
        OnSaleOrder(27, reference, Sub(f) ClickOnItsTab(f.BtnAutofactura))
        Assert.Equal({"El pedido esta listo para ser facturado"}, Ui.Messages)
        Dim call1 = Sent("pilotoautomatico").Single()
        Assert.Equal("/sendOrderML.php", CStr(call1("path")))
        ' For this customer, the order reference is passed in the ref query parameter.
        Assert.Equal(reference, CStr(call1("query")("ref")))

        ' The same order again, an Amazon reference that is no Amazon order, and a generic channel
        ' (keyed by the sale order id).
        Ui.Messages.Clear()
        OnSaleOrder(27, reference, Sub(f) ClickOnItsTab(f.BtnAutofactura))
        ' Customer 53 is treated as an Amazon order, and the server answers that the reference is
        ' not an Amazon order.
        OnSaleOrder(53, "not-an-order", Sub(f) ClickOnItsTab(f.BtnAutofactura))
        ' With an empty reference, customer 5 goes to the generic endpoint, which is keyed by sale
        ' order id 990500 instead.
        OnSaleOrder(5, "", Sub(f) ClickOnItsTab(f.BtnAutofactura))
        ' Only the first two of the three messages are compared. The third belongs to the generic
        ' channel.
        Assert.Equal(3, Ui.Messages.Count)
        Assert.StartsWith("Ocurrio un error al enviar este pedido: El pedido " & reference & " ya fue enviado a facturar", Ui.Messages(0))
        Assert.Equal("Ocurrio un error al enviar este pedido: La referencia not-an-order no es un pedido de Amazon", Ui.Messages(1))
        Dim generic = Sent("pilotoautomatico").Last()
        Assert.Equal("/sendOrderGen.php", CStr(generic("path")))
        Assert.Equal("990500", CStr(generic("query")("ref")))
    End Sub

    <Fact>
    Public Sub SaleOrderReturnLabelIsCreatedForTheShipperFoundByPostalCode()
        ' Earlier rows for 990500 are removed, so the scalar below can only find this run's
        ' tracking number.
        Db.Exec("DELETE FROM return_tracking_number WHERE sale_order_id = 990500")
        Login()
        Dim form As SaleOrderDetailForm = Nothing
        OnSaleOrder(27, "2000000000777", Sub(f)
                                              form = f
                                              ' TabPage5 holds the shipper fields. Enter in its
                                              ' postal code field fills the shipper's city and
                                              ' state code.
                                              f.WarrantyStateTxt.SelectedTab = f.TabPage5
                                              f.ShipperZipCodeTxt.Text = "64000"
                                              PressKey(f.ShipperZipCodeTxt, ChrW(13))
                                              f.ShipperNameTxt.Text = "Juan Perez Lopez"
                                              f.ShipperPhoneTxt.Text = "8112345678"
                                              f.ShipperAddressLine1Txt.Text = "Av. Constitucion"
                                              f.ShipperAddressLine2Txt.Text = "100"
                                              f.ShipperWeightTxt.Text = "2"
                                              f.ShipperLengthTxt.Text = "30"
                                              f.ShipperWidthTxt.Text = "20"
                                              f.ShipperHeightTxt.Text = "10"
                                              ClickOnItsTab(f.BtnShippmentReturnList)
                                              Assert.Equal("Monterrey", f.ShipperCityTxt.Text)
                                              Assert.Equal("NL", f.ShipperStateCodeLBL.Text)
                                          End Sub)
        ' The first label request is checked. The destination postal code 02300 was not typed on
        ' the screen.
        Dim label = Sent("fedexlabel").First()
        Dim body = JObject.Parse(CStr(label("body")))
        Assert.Equal("64000", CStr(body("shipper_zipcode")))
        Assert.Equal("NL", CStr(body("shipper_statecode")))
        Assert.Equal("02300", CStr(body("shipping_zipcode")))
        Dim tracking = CStr(JObject.Parse(CStr(label("response")))("tracking_number"))
        ' The tracking number the server answered with is both shown and saved for the sale order.
        Assert.Equal("Se genero numero de guia : " & tracking, Ui.Messages(0))
        Assert.Equal(tracking, CStr(Db.Scalar("SELECT return_tracking_number FROM return_tracking_number WHERE sale_order_id = 990500")))
    End Sub

    <Fact>
    Public Sub SaleOrderReturnLabelRefusedShowsTheReasonAndSavesNothing()
        Db.Exec("DELETE FROM return_tracking_number WHERE sale_order_id = 990500")
        Login()
        OnSaleOrder(27, "2000000000778", Sub(f)
                                              f.WarrantyStateTxt.SelectedTab = f.TabPage5
                                              f.ShipperZipCodeTxt.Text = "64000"
                                              PressKey(f.ShipperZipCodeTxt, ChrW(13))
                                              f.ShipperNameTxt.Text = "Juan Perez Lopez"
                                              f.ShipperPhoneTxt.Text = "8112345678"
                                              f.ShipperAddressLine1Txt.Text = "Av. Constitucion"
                                              f.ShipperAddressLine2Txt.Text = "100"
                                              f.ShipperWeightTxt.Text = "90"
                                              f.ShipperLengthTxt.Text = "30"
                                              f.ShipperWidthTxt.Text = "20"
                                              f.ShipperHeightTxt.Text = "10"
                                              ClickOnItsTab(f.BtnShippmentReturnList)
                                          End Sub)
        ' A 90 kg parcel is refused with the weight formatted to two decimals. The refusal is
        ' shown and no tracking row is written.
        Assert.Equal("Ocurrio un problema: El peso 90.00 kg excede el maximo de 68 kg", Ui.Messages(0))
        Assert.Equal(0L, CLng(Db.Scalar("SELECT COUNT(*) FROM return_tracking_number WHERE sale_order_id = 990500")))
    End Sub

    <Fact>
    Public Sub SaleOrderShippingPostalCodeFillsThePlaceOrShowsTheServerError()
        Login()
        OnSaleOrder(27, "2000000000779", Sub(f)
                                              f.TxtShippingPostalcode.Text = "44100"
                                              PressKey(f.TxtShippingPostalcode, ChrW(13))
                                              Assert.Equal("Guadalajara", f.TxtShippingCity.Text)
                                              Assert.Equal("Jalisco", f.TxtShippingState.Text)
                                              Assert.Equal("JA", f.StateCodeLBL.Text)
                                              ' A three-digit code makes the server answer 400.
                                              ' The screen shows one fixed message instead of the
                                              ' status.
                                              f.TxtShippingPostalcode.Text = "441"
                                              PressKey(f.TxtShippingPostalcode, ChrW(13))
                                          End Sub)
        Assert.Equal({"Ocurrio un error con el servidor de codigos postales, conserve la calma y no se desespere"}, Ui.Messages)
        ' Two look-ups were made in order: the first was answered with 200, the second with 400.
        Assert.Equal({200, 400}, Sent("cp").Select(Function(r) CInt(r("status"))).ToArray())
    End Sub

    ' ---- BitacoraVentasCS: mass auto-invoicing of the checked orders ----

    <Fact>
    Public Sub BitacoraVentasCSSendsTheCheckedOrdersToInvoicingAndShowsTheRefusals()
        ' The seeded product 990101 is the one each order line uses.
        SeedListings()
        Dim stamp = DateTime.Now.ToString("MMddHHmmssfff")
        ' Each entry holds sale order id, customer and reference. Order 990600 has no reference.
        ' The references built from the time are new on each run.
        Dim orders = {New Object() {990600, 27, Nothing}, New Object() {990601, 27, "21" & stamp}, New Object() {990602, 53, "701-0000000-0000099"},
                      New Object() {990603, 81, "31" & stamp}, New Object() {990604, 96, "EK-9" & stamp}}
        For Each o In orders
            Db.Exec("DELETE FROM sale_order_detail WHERE sale_order_id = @p0", o(0))
            Db.Exec("DELETE FROM sale_order_header WHERE sale_order_id = @p0", o(0))
            Db.Exec("INSERT INTO sale_order_header (sale_order_id, customer_id, reference_order_number, sale_order_type_id, sale_order_status_id, date_add) VALUES (@p0, @p1, @p2, 1, 1, NOW())", o(0), o(1), o(2))
            Db.Exec("INSERT INTO sale_order_detail (sale_order_id, product_id, quantity, sale_order_status_id, unit_price_tax_inc) VALUES (@p0, 990101, 1, 1, 100)", o(0))
        Next
        Dim main = Login()
        Dim screen = DirectCast(OpenMenu(main.BitacoraVentasCSMenuItem), BitacoraVentasCS)
        ' Orders are searched by reference, or by id when the reference is Nothing, so 990600 is
        ' searched as "990600".
        screen.SearchTxt.Text = String.Join(",", orders.Select(Function(o) CStr(If(o(2), o(0)))))
        screen.Button3.PerformClick()
        Pump()
        Assert.Equal(5, screen.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        For Each row As DataGridViewRow In screen.DataGridView1.Rows
            row.Cells("chk").Value = True
        Next
        Ui.Messages.Clear()
        ' Button1 sends the checked orders. The first message recorded is the confirmation prompt
        ' for the mass change.
        screen.Button1.PerformClick()
        Pump()
        ' The order without a reference is refused; Mercado Libre and Walmart are accepted silently; Amazon
        ' reports the order cancelled; the EK order has no endpoint here and stops the run.
        Assert.Equal({"¿Esta a punto de hacer un cambio masivo en MERCHANT, desea continuar?",
                      "Ocurrio un error al enviar este pedido: Falta la referencia del pedido",
                      "Ocurrio un error al enviar este pedido: El pedido 701-0000000-0000099 esta cancelado en Amazon",
                      "Aun no podemos facturar los pedidos de esta plataforma"}, Ui.Messages)
        Dim calls = Sent("pilotoautomatico")
        ' Four calls are made. The order without a reference still calls the endpoint with an
        ' empty ref, and the server refuses it. The EK order makes no call.
        Assert.Equal({"/sendOrderML.php", "/sendOrderML.php", "/sendOrderAZ.php", "/sendOrderWM.php"}, calls.Select(Function(r) CStr(r("path"))).ToArray())
        Assert.Equal({"", CStr(orders(1)(2)), "701-0000000-0000099", CStr(orders(3)(2))}, calls.Select(Function(r) CStr(r("query")("ref"))).ToArray())
        ' The error flags follow the call order: refused, accepted, refused, accepted.
        Assert.Equal({1, 0, 1, 0}, calls.Select(Function(r) CInt(JObject.Parse(CStr(r("response")))("error"))).ToArray())
    End Sub

    ' ---- WarehousePurchaseOrderFormOLD: e-mail through SMTP ----

    Private Shared Function MailDir() As String
        ' WELDENEX_MAIL_DIR picks the directory where the received mails are stored, with a fixed
        ' fallback when it is unset.
        Return If(Environment.GetEnvironmentVariable("WELDENEX_MAIL_DIR"), "/tmp/weldenex-mail")
    End Function

    Private Shared Sub SendMailFromReception()
        Db.Exec("DELETE FROM container WHERE container_id = 990700")
        ' The container is seeded, and its id is set on the form before Show, so the reception
        ' screen loads this container.
        Db.Exec("INSERT INTO container (container_id, container_name, departure_city, CBM) VALUES (990700, 'CONT-OUTSIDE', 'Shanghai', 60)")
        Login()
        Dim form = Global.WeldeNex.My.MyProject.Forms.WarehousePurchaseOrderFormOLD
        form.cont_id = 990700
        form.Show()
        Pump()
        ' The reception screen says it found no lines for the container; only the mail matters here.
        Ui.Messages.Clear()
        ' Button4 sends the mail. Its result message is the only one left after the clear above.
        form.Button4.PerformClick()
        Pump()
    End Sub

    <Fact>
    Public Sub ReceptionSendsTheMailThroughSmtp()
        ' Files already present are recorded first, so Except leaves exactly the mail this test
        ' produced.
        Dim before = If(IO.Directory.Exists(MailDir()), IO.Directory.GetFiles(MailDir(), "*.eml"), New String() {})
        SendMailFromReception()
        Assert.Equal({"mail send"}, Ui.Messages)
        Dim mail = IO.Directory.GetFiles(MailDir(), "*.eml").Except(before).Single()
        Dim text = IO.File.ReadAllText(mail)
        ' The stored mail carries the SMTP envelope sender and recipient as headers, along with
        ' the subject and the body.
        Assert.Contains("X-Envelope-From: sender@company.example", text)
        Assert.Contains("X-Envelope-To: recipient@mail.example", text)
        Assert.Contains("Subject: Test Mail", text)
        Assert.Contains("This is for testing SMTP mail from ZOHO", text)
    End Sub

    ' ---- SaleOrderExtraction: Zoho token refresh and one Creator record per extracted line ----

    Private Shared Sub ExtractOneLine(main As MDIParent1)
        Dim screen = DirectCast(OpenMenu(main.SaleOrderExtractionMenuItem), SaleOrderExtraction)
        ' The customer is chosen first and Pump runs, before the container, pedimento and
        ' warehouse are set.
        screen.CustomerIDCB.SelectedValue = 1
        Pump()
        screen.NoContenedorTxt.Text = "CONT-OUTSIDE"
        screen.PedimentoOrigenTxt.Text = "24 47 3005 4000123"
        screen.CustomerWarehouseIDCB.SelectedValue = 4
        ' The line as the product search adds it: product, SKU, name, stock, requested, c4, c1, c2,
        ' c3, location, pedimento, tc1, ralvenor, zoho quote id, zoho product id.
        screen.DataGridView1.Rows.Add({"990101", "OUTSIDE-LAV", "OUTSIDE-LAV", "9", "2", "0", "100", "86.21", "0.00", "GENERAL", "24 47 3005 4000123", "0.00", "", "4432000000009001", "4432000000007001"})
        ' Button1 creates the extraction from the grid line. The Zoho calls follow from this
        ' click.
        screen.Button1.PerformClick()
        Pump()
    End Sub

    Private Shared Function ZohoRefreshAddress(secret As String) As String
        ' The refresh address takes ZohoCreatorUrl from app settings and fixed refresh token and
        ' client values. Only the secret varies, and it decides whether the refresh is accepted.
        Return System.Configuration.ConfigurationManager.AppSettings("ZohoCreatorUrl") &
            "/oauth/v2/token?refresh_token=1000.weldenex.refresh.token&client_id=1000.WELDENEXZOHOCLIENT&client_secret=" & secret & "&grant_type=refresh_token"
    End Function

    <Fact>
    Public Sub SaleOrderExtractionRefreshesTheZohoTokenAndPostsTheLine()
        SeedListings()
        ' The program reads the refresh address from configuration, so the test controls the
        ' secret through this value.
        SetConfig("ENDPOINT_ZOHO_REFRESHTOKEN", ZohoRefreshAddress("weldenexzohosecret"))
        SetConfig("ZOHO_APITOKEN", "local-token")
        Dim main = Login()
        ExtractOneLine(main)
        Assert.Equal({"Se crearon las extracciones correctamente"}, Ui.Messages)
        Dim calls = Sent("zoho")
        ' Two calls go out in order: the token refresh, then one record post for the single line.
        Assert.Equal({"/oauth/v2/token", "/api/v2/calrolin/order-management/form/extracciones_a4"}, calls.Select(Function(r) CStr(r("path"))).ToArray())
        Dim token = CStr(JObject.Parse(CStr(calls(0)("response")))("access_token"))
        ' The refreshed token replaces ZOHO_APITOKEN and is sent with the Zoho-oauthtoken prefix
        ' on the post.
        Assert.Equal(token, CStr(Db.Scalar("SELECT `value` FROM m_configuration WHERE `name` = 'ZOHO_APITOKEN'")))
        Assert.Equal("Zoho-oauthtoken " & token, CStr(calls(1)("headers")("authorization")))
        Dim record = JObject.Parse(CStr(calls(1)("body")))("data")
        Assert.Equal("MX-Lormelix", CStr(record("customer")))
        ' q is the requested 2 from the line. seller_SKU holds the last column's Zoho product id,
        ' not the SKU text.
        Assert.Equal(2, CInt(record("q")))
        Assert.Equal("4432000000007001", CStr(record("seller_SKU")))
        Assert.Equal("CONT-OUTSIDE", CStr(record("num_contenedor")))
        ' ov is the sale order id the extraction created. It is saved for customer 1, the one
        ' chosen on the screen.
        Dim saleOrderId = CInt(record("ov"))
        Assert.Equal(1L, CLng(Db.Scalar("SELECT COUNT(*) FROM sale_order_header WHERE sale_order_id = @p0 AND customer_id = 1", saleOrderId)))
        Assert.Equal(3000, CInt(JObject.Parse(CStr(calls(1)("response")))("code")))
    End Sub

    <Fact>
    Public Sub SaleOrderExtractionWithZohoRefusingKeepsTheTokenAndTheRecordIsRefused()
        SeedListings()
        SetConfig("ENDPOINT_ZOHO_REFRESHTOKEN", ZohoRefreshAddress("wrong-secret"))
        SetConfig("ZOHO_APITOKEN", "expired-token")
        Dim main = Login()
        ExtractOneLine(main)
        ' The job does not look at Zoho's answers: the sale order is saved and the success message shown.
        Assert.Equal({"Se crearon las extracciones correctamente"}, Ui.Messages)
        Dim calls = Sent("zoho")
        ' A failed refresh leaves the stored token as it was, so the post goes out with the
        ' expired token.
        Assert.Equal("invalid_code", CStr(JObject.Parse(CStr(calls(0)("response")))("error")))
        Assert.Equal("expired-token", CStr(Db.Scalar("SELECT `value` FROM m_configuration WHERE `name` = 'ZOHO_APITOKEN'")))
        Assert.Equal(401, CInt(calls(1)("status")))
        Assert.Equal(1030, CInt(JObject.Parse(CStr(calls(1)("response")))("code")))
        ' The record call returns False when Zoho refuses it, here with the expired token still
        ' stored.
        Assert.False(ModelZoho._AddZohoRecord("order-management", "extracciones_a4", "{""data"":{""ov"":1}}"))
        ' The fixed token is restored for the tests that follow.
        SetConfig("ZOHO_APITOKEN", "local-token")
    End Sub
End Class
