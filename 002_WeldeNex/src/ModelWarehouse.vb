Imports IDAutomation.Windows.Forms
Imports IDAutomation.Windows.Forms.LinearBarCode
Imports System.IO

Module ModelWarehouse
    ''' <summary>
    ''' Sums every quantity row for the product at one location and compares the total with the
    ''' request. For example, rows of 3 and 4 give stock 7: a request of 7 returns True and a
    ''' request of 8 returns False. The Integer results 0 and 1 convert to False and True.
    ''' </summary>
    Public Function _inStock(product_id, location_id, qty_requested) As Boolean
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        command.CommandText = "SELECT sum(quantity) AS stock FROM product_location WHERE product_id = @product_id AND location_id = @location_id;"
        command.Parameters.AddWithValue("@product_id", product_id)
        command.Parameters.AddWithValue("@location_id", location_id)
        Dim stock As Integer = _execScalar(command)
        If stock < qty_requested Then
            Return 0
        Else
            Return 1
        End If
    End Function
    ''' <summary>
    ''' Counts the order's detail lines whose sale_order_status_id is 1. It returns True when at
    ''' least one such line exists and False when there are none.
    ''' </summary>
    Public Function _CanPrint(sale_order_id) As Boolean
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        command.CommandText = "SELECT count(*) FROM sale_order_detail" &
            " WHERE sale_order_id = @sale_order_id" &
            " AND sale_order_status_id = 1 "
        command.Parameters.AddWithValue("@sale_order_id", sale_order_id)
        Dim stock As Integer = _execScalar(command)
        If stock <= 0 Then
            Return 0
        Else
            Return 1
        End If
    End Function
    ''' <summary>
    ''' Lists a kit's component products. Each product_kit row for the main product is joined to
    ''' mu_v_productinfo on the component id, which adds its SKU, name, available-quantity columns
    ''' and supplier name.
    ''' </summary>
    Public Function _getKitItems(main_product_id) As DataSet
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        command.CommandText = "SELECT a.kit_id, a.product_id, a.kit_product_id, a.quantity, a.date_created, a.user_id, b.seller_sku, b.product_name, b.qty_available, b.qty_available_mkz, b.qty_available_almex, b.supplier_name FROM product_kit AS a " &
            " INNER JOIN mu_v_productinfo AS b ON a.kit_product_id = b.product_id " &
            " WHERE a.product_id = @main_product_id"
        command.Parameters.AddWithValue("@main_product_id", main_product_id)
        Dim ds_kit As DataSet = _GetDataSet(command, "ds_kit")
        Return ds_kit
    End Function
    ''' <summary>
    ''' Finds one location of type 1 or 6 in the warehouse that alone holds at least the requested
    ''' quantity of the product. Candidates are ordered by y, then pasillo, then x, and the first is
    ''' returned. An empty table means no single location can cover the request, even if several
    ''' locations together could.
    ''' </summary>
    Public Function _getLocation(warehouse_id, product_id, quantity_requested) As DataSet
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        command.CommandText = "SELECT a.location_id, a.product_id, a.quantity, a.warehouse_name, a.reference, a.location_name, a.barcode" &
            " FROM mu_v_product_to_location AS a" &
            " WHERE a.warehouse_id = @warehouse_id AND " &
            "a.location_type_id in (1,6) AND " &
            "a.quantity >= @quantity_requested AND " &
            "a.product_id = @product_id ORDER BY a.y, a.pasillo,a.x ASC LIMIT 1"
        command.Parameters.AddWithValue("@warehouse_id", warehouse_id)
        command.Parameters.AddWithValue("@quantity_requested", quantity_requested)
        command.Parameters.AddWithValue("@product_id", product_id)
        Dim ds_locationinfo As DataSet = _GetDataSet(command, "location_info")
        Return ds_locationinfo
    End Function
    ''' <summary>
    ''' Returns at most one location_id row for the exact location name. An empty table means that
    ''' name does not exist.
    ''' </summary>
    Public Function _getLocationIdbyName(ByVal location_name, Optional ByVal qty_required = 0) As DataSet
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        command.CommandText = "SELECT location_id FROM mu_v_locationinfo WHERE location_name = @location_name LIMIT 1;"
        command.Parameters.AddWithValue("@location_name", location_name)
        Dim ds_locationinfo As DataSet = _GetDataSet(command, "location_info")
        Return ds_locationinfo
    End Function
    ''' <summary>
    ''' Inserts a location of type 1 with fixed defaults: not scrap, not return, pasillo 'A', x, y
    ''' and z set to 1, barcode '0' and active 1. The SELECT LAST_INSERT_ID() in the same command
    ''' returns the new location's id as the scalar result.
    ''' </summary>
    Public Function _addLocation(location_name, warehouse_id) As Integer
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        command.CommandText = "INSERT INTO `location` (`location_type_id`, `warehouse_id`, `location_name`, `is_scrap`, `is_return`, `pasillo`, `x`, `y`, `z`, `barcode`, `active`) VALUES ('1', @warehouse_id, " &
            "@location_name, " &
            "'0', " &
            "'0', " &
            "'A', " &
            "'1', " &
            "'1', " &
            "'1', " &
            "'0', " &
            "'1'" &
            ");SELECT LAST_INSERT_ID();"
        command.Parameters.AddWithValue("@warehouse_id", warehouse_id)
        command.Parameters.AddWithValue("@location_name", location_name)
        Dim location_id As Integer = _execScalar(command)
        Return location_id
    End Function
    ''' <summary>
    ''' Returns the location of type 3 in the warehouse with the lowest y. The return type is
    ''' Object, but the value is the DataSet.
    ''' </summary>
    Public Function _getDropshippingLocation(warehouse_id) As Object
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        command.CommandText = "SELECT a.location_id, a.warehouse_name, a.reference, a.location_name FROM mu_v_locationinfo AS a WHERE a.warehouse_id = @warehouse_id AND " &
            "a.location_type_id in (3) " &
            " ORDER BY a.y ASC LIMIT 1"
        command.Parameters.AddWithValue("@warehouse_id", warehouse_id)
        Dim ds_locationinfo As DataSet = _GetDataSet(command, "location_info")
        Return ds_locationinfo
    End Function
    ''' <summary>
    ''' Returns one location of type 6 in the warehouse. The query has no ORDER BY, so when several
    ''' exist, the server decides which one comes back.
    ''' </summary>
    Public Function _getRecLocation(warehouse_id, product_id, quantity_requested) As DataSet
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        command.CommandText = "SELECT a.location_id, a.warehouse_name, a.reference, a.location_name, a.barcode FROM mu_v_locationinfo AS a WHERE a.warehouse_id = @warehouse_id AND " &
            "a.location_type_id in (6) " &
            "LIMIT 1;"
        command.Parameters.AddWithValue("@warehouse_id", warehouse_id)
        Dim ds_locationinfo As DataSet = _GetDataSet(command, "location_info")
        Return ds_locationinfo
    End Function
    ''' <summary>
    ''' Records one shipped order line with its tracking number and carrier, timestamped by the
    ''' server's NOW().
    ''' </summary>
    Public Sub _InsertOrderShipped(sale_order_id As String, sale_order_detail_id As String, product_id As String, tracking_number As String, carrier_name As String)
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        command.CommandText = "INSERT INTO m_order_shipping(sale_order_id,sale_order_detail_id,product_id,date_created,tracking_number, carrier_name) VALUES(@sale_order_id, @sale_order_detail_id, @product_id, NOW(), @tracking_number, @carrier_name)"
        command.Parameters.AddWithValue("@sale_order_id", sale_order_id)
        command.Parameters.AddWithValue("@sale_order_detail_id", sale_order_detail_id)
        command.Parameters.AddWithValue("@product_id", product_id)
        command.Parameters.AddWithValue("@tracking_number", tracking_number)
        command.Parameters.AddWithValue("@carrier_name", carrier_name)
        _InsertUpdateData(command)
    End Sub
    ''' <summary>
    ''' Logs a received return package with reception_status 1. The user id is taken from
    ''' MDIParent1.UserID_lbl, so it depends on _login having filled that label.
    ''' </summary>
    Public Sub _InsertPackageReception(tracking_number, carrier_name)
        Dim command As New MySql.Data.MySqlClient.MySqlCommand
        command.CommandText = "INSERT INTO return_package_reception
                            (tracking_number,carrier_name,reception_status,user_id,date_created) 
                            VALUES(@tracking_number,@carrier_name,1,@user_id,NOW());"
        command.Parameters.AddWithValue("@tracking_number", tracking_number)
        command.Parameters.AddWithValue("@carrier_name", carrier_name)
        command.Parameters.AddWithValue("@user_id", MDIParent1.UserID_lbl.Text)
        _InsertUpdateData(command)
    End Sub
    'create and save image to disk
    Public Sub _generateBarCode(BarCodeString)
        ' The leading backslash makes this path relative to the root of the current drive, not to
        ' the application folder.
        Dim path As String = "\MerchantExportRALVENOR\barcodes"
        ' The file name comes only from the encoded value, so generating the same value again
        ' reuses the same file.
        Dim nameForBarCodeImageFile As String = "bc_" & BarCodeString & ".jpg"

        'create the directory if it does not exist.
        If Not Directory.Exists(path) Then
            ' CreateDirectory also creates any missing parent folder in the path.
            Directory.CreateDirectory(path)
        End If

        Dim oLinear As New IDAutomation.Windows.Forms.LinearBarCode.Barcode
        oLinear.DataToEncode = BarCodeString
        'Choose Code 128
        oLinear.SymbologyID = IDAutomation.Windows.Forms.LinearBarCode.Symbologies.Code128
        ' Auto lets the library choose the Code 128 character set that fits the data.
        oLinear.Code128Set = IDAutomation.Windows.Forms.LinearBarCode.Code128CharacterSets.Auto
        oLinear.RotationAngle = IDAutomation.Windows.Forms.LinearBarCode.RotationAngles.None
        oLinear.Height = 1
        ' Sets the narrow bar width to 14 mils, that is, thousandths of an inch.
        oLinear.XDimensionMILS = 14
        oLinear.RefreshImage()
        oLinear.Resolution = IDAutomation.Windows.Forms.LinearBarCode.Resolutions.Custom
        oLinear.ResolutionCustomDPI = 300
        ' The image is refreshed again after switching to the custom 300 DPI, so the saved file
        ' reflects that resolution.
        oLinear.RefreshImage()
        'save Image
        oLinear.SaveImageAs(path & "\" & nameForBarCodeImageFile, System.Drawing.Imaging.ImageFormat.Jpeg)
    End Sub
    ''' <summary>
    ''' Copies the string into unmanaged memory as ANSI bytes and passes that buffer, with its
    ''' length, to RawPrinterHelper.SendBytesToPrinter for the named printer.
    ''' </summary>
    Public Sub SendZPLToPrinter(ByVal szPrinterName As String, ByVal szString As String)
        Dim pBytes As IntPtr = New IntPtr(0)
        ' The length is the character count, which equals the byte count for a single-byte ANSI
        ' code page. A Nothing string is sent as zero bytes.
        Dim NumBytes As Integer = If(szString IsNot Nothing, szString.Length(), 0)
        pBytes = Runtime.InteropServices.Marshal.StringToCoTaskMemAnsi(If(szString, String.Empty))
        Try
            RawPrinterHelper.SendBytesToPrinter(szPrinterName, pBytes, NumBytes)
        Finally
            ' Freeing the buffer in Finally releases the unmanaged copy even when sending throws.
            If (pBytes <> IntPtr.Zero) Then Runtime.InteropServices.Marshal.FreeCoTaskMem(pBytes)
        End Try
    End Sub


End Module
