' Drives a barcode-scanning pick screen: the operator scans a source location, then a product, and
' each scan is looked up in MySQL through ModelMain._GetDataSet and checked against the expected
' pick. Two modes share the same controls, chosen by is_kitLbl. Single picking compares scans with
' the ids held in LocationIdLbl and ProductIdLbl, while kit picking matches them against unchecked
' rows of DataGridView1 and ticks each row it picks. The product box stays read-only until a valid
' location is scanned, which keeps the location-then-product order. A failed scan plays an alarm,
' shows a red message in ErrorLbl and clears the field for a rescan.
Imports MySql.Data.MySqlClient
Public Class WarehousePickingForm

    Private Sub WarehousePickingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starting in the location box, with no grid row highlighted, sets up the location-first
        ' scan order.
        SourceLocationBarCodeTxt.Focus()
        Call _ClearDatagridViewSelection()
    End Sub
    ''' <summary>
    ''' Resolves a scanned location barcode to a location_id and checks it for the current mode; on
    ''' success it stores the id in ScannedLocationIdLbl, shows reference/name and unlocks the
    ''' product box.
    ''' </summary>
    Private Sub SourceLocationBarCodeTxt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SourceLocationBarCodeTxt.KeyPress
        Dim SourceLocationCodebar As String
        Dim Ds As DataSet
        Dim location_id As Int32
        Dim _notfound As Boolean

        ' Only Enter (char 13), which ends a scan, triggers the lookup; other keys are typed
        ' normally.
        If e.KeyChar = Convert.ToChar(13) Then
            SourceLocationCodebar = SourceLocationBarCodeTxt.Text
            ' Apostrophes are turned into hyphens before the lookup, so a scan containing ' only
            ' matches a stored barcode with - in that place.
            SourceLocationCodebar = SourceLocationCodebar.Replace("'", "-")
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand
            cmd.CommandText = "SELECT * FROM mu_v_locationinfo WHERE barcode = @barcode;"
            cmd.Parameters.AddWithValue("@barcode", SourceLocationCodebar)
            Ds = ModelMain._GetDataSet(cmd, "location_info")
            Dim rowCount = Ds.Tables(0).Rows.Count
            ' Locking the product box on any rejected location stops a product from being checked
            ' against a stale or invalid location.
            If rowCount <= 0 Then
                My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                ErrorLbl.ForeColor = Color.Red
                ErrorLbl.Text = "Ubicacion Invalida"
                SourceLocationBarCodeTxt.Text = ""
                SourceLocationBarCodeTxt.Focus
                ProductCodeBarTxt.ReadOnly = True
            Else 'si encuentra el codigo de barras
                ErrorLbl.Text = ""
                ' Only the first returned row is used if several share the barcode.
                location_id = Ds.Tables(0).Rows(0).Item("location_id")
                ' The label text is compared with 0 through VB's implicit conversion; 0 means
                ' single-item picking, any other value means kit picking.
                If is_kitLbl.Text = 0 Then 'warehouse picking
                    If location_id <> LocationIdLbl.Text Then
                        My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                        ErrorLbl.ForeColor = Color.Red
                        ErrorLbl.Text = "Ubicacion Invalida"
                        SourceLocationBarCodeTxt.Text = ""
                        SourceLocationBarCodeTxt.Focus
                        ProductCodeBarTxt.ReadOnly = True
                    Else
                        ScannedLocationIdLbl.Text = location_id
                        SourceLocationNameTxt.Text = Ds.Tables(0).Rows(0).Item("reference") & "/" & Ds.Tables(0).Rows(0).Item("location_name")
                        ProductCodeBarTxt.ReadOnly = False
                        ProductCodeBarTxt.Focus
                    End If
                Else 'warehoue picking kit
                    ' Clearing first leaves only the row matched below highlighted.
                    Call _ClearDatagridViewSelection()
                    ' Checked rows are skipped, so a location whose rows are all picked is
                    ' rejected. _notfound ends True only when an unchecked row has this location,
                    ' because the loop exits right after setting it; with no unchecked rows it
                    ' keeps its False default.
                    For i As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
                        If DataGridView1.Rows(i).Cells("chk").Value = False Then
                            If DataGridView1.Rows(i).Cells("location_id").Value = location_id Then
                                DataGridView1.Rows(i).Selected = True
                                _notfound = True
                                Exit For
                            Else
                                _notfound = False
                            End If
                        End If
                    Next
                    If _notfound = True Then
                        ScannedLocationIdLbl.Text = location_id
                        SourceLocationNameTxt.Text = Ds.Tables(0).Rows(0).Item("reference") & "/" & Ds.Tables(0).Rows(0).Item("location_name")
                        ProductCodeBarTxt.ReadOnly = False
                        ProductCodeBarTxt.Focus
                    Else
                        My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                        ErrorLbl.ForeColor = Color.Red
                        ErrorLbl.Text = "Ubicacion Invalida"
                        SourceLocationBarCodeTxt.Text = ""
                        SourceLocationBarCodeTxt.Focus
                        ProductCodeBarTxt.ReadOnly = True
                    End If
                End If
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Looks up the scanned product by codebar, shows its name and passes its id to
    ''' _productSelected, which does the mode-specific check; unlike the location scan, the text is
    ''' used without apostrophe replacement.
    ''' </summary>
    Private Sub ProductCodeBarTxt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ProductCodeBarTxt.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            Dim ProductCodebarString As String
            Dim Ds As DataSet
            Dim product_id As Integer
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand

            ProductCodebarString = ProductCodeBarTxt.Text
            cmd.CommandText = "SELECT * FROM product WHERE codebar = @codebar;"
            cmd.Parameters.AddWithValue("@codebar", ProductCodebarString)
            Ds = ModelMain._GetDataSet(cmd, "location_info")
            Dim rowCount = Ds.Tables(0).Rows.Count
            If rowCount <= 0 Then
                My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                ErrorLbl.ForeColor = Color.Red
                ErrorLbl.Text = "Producto Invalido"
                ProductCodeBarTxt.Text = ""
                ProductCodeBarTxt.Focus
            Else
                ErrorLbl.Text = ""
                product_id = Ds.Tables(0).Rows(0).Item("product_id")
                ProductNameTxt.Text = Ds.Tables(0).Rows(0).Item("product_name")
                _productSelected(product_id)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Validates a product id for the current mode; it assumes ScannedLocationIdLbl already holds
    ''' the location accepted by the location scan.
    ''' </summary>
    Public Sub _productSelected(ByVal product_id)
        Call _ClearDatagridViewSelection()
        If is_kitLbl.Text = 0 Then 'warehousepicking
            ' In single mode only ScannedProductIdLbl is set on a match; no fields are reset here.
            If product_id <> ProductIdLbl.Text Then
                My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                ErrorLbl.ForeColor = Color.Red
                ErrorLbl.Text = "Producto Invalido"
                ProductCodeBarTxt.Text = ""
                ProductCodeBarTxt.Focus
            Else
                ScannedProductIdLbl.Text = product_id
            End If
        Else 'kitting
            Dim _notfound As Boolean
            For i As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
                If DataGridView1.Rows(i).Cells("chk").Value = False Then
                    ' A row must match both the product and the scanned location, so the same
                    ' product stored elsewhere needs that location scanned first. Ticking chk
                    ' keeps the row from being matched again.
                    If DataGridView1.Rows(i).Cells("product_id").Value = product_id And DataGridView1.Rows(i).Cells("location_id").Value = ScannedLocationIdLbl.Text Then
                        DataGridView1.Rows(i).Cells("chk").Value = True
                        DataGridView1.Rows(i).Selected = True
                        _notfound = True
                        Exit For
                    Else
                        _notfound = False
                    End If
                End If
            Next
            If _notfound = True Then
                Dim _validate As Integer = 0
                ' Counts ticked rows to detect a finished kit; with 3 rows, the second pick gives
                ' 2 ≠ 3 and the third gives 3 = 3.
                For x As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
                    If DataGridView1.Rows(x).Cells("chk").Value = True Then _validate = _validate + 1
                Next
                ' The finishing pick shows the message and resets fields without decrementing
                ' QuantityLeftTxt.
                If _validate = DataGridView1.Rows.Count Then
                    MsgBox("Se han surtido todos los items del kit")
                    LocationIdLbl.Text = 0
                    SourceLocationBarCodeTxt.Text = ""
                    SourceLocationNameTxt.Text = ""
                    ScannedLocationIdLbl.Text = 0
                    ProductIdLbl.Text = 0
                    ProductCodeBarTxt.Text = ""
                    ProductNameTxt.Text = ""
                    ProductCodeBarTxt.ReadOnly = True
                    ScannedProductIdLbl.Text = 0
                Else
                    ' The text is decremented through implicit conversion, e.g. "5" becomes 4.
                    ' Both branches clear the scan state and lock the product box, so the next
                    ' pick starts from a location scan.
                    QuantityLeftTxt.Text = QuantityLeftTxt.Text - 1
                    LocationIdLbl.Text = 0
                    SourceLocationBarCodeTxt.Text = ""
                    SourceLocationNameTxt.Text = ""
                    ScannedLocationIdLbl.Text = 0
                    ProductIdLbl.Text = 0
                    ProductCodeBarTxt.Text = ""
                    ProductNameTxt.Text = ""
                    ProductCodeBarTxt.ReadOnly = True
                    ScannedProductIdLbl.Text = 0
                    SourceLocationBarCodeTxt.Focus()
                End If
            Else
                ' The scanned location is kept, so the operator can rescan only the product at the
                ' same location.
                My.Computer.Audio.Play(My.Resources.IndustrialAlarm, AudioPlayMode.Background)
                ErrorLbl.ForeColor = Color.Red
                ErrorLbl.Text = "Producto Erroneo"
                ProductCodeBarTxt.Text = ""
                ProductIdLbl.Text = 0
                ProductCodeBarTxt.Focus
            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Opens the selection dialog modally; this form waits until it closes.
        WarehousePickingProductSelection.ShowDialog
    End Sub

    Private Sub WarehousePickingForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Disposes the form as it closes, releasing its controls.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Deselects every grid row; used on load and before each kit match so that at most the matched
    ''' row stays highlighted.
    ''' </summary>
    Private Sub _ClearDatagridViewSelection()
        For j As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
            DataGridView1.Rows(j).Selected = False
        Next
    End Sub
End Class
