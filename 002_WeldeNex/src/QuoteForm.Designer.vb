<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuoteForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.QuoteIdTxt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SupplierIdCB = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SellerSkuTxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ProductIdTxt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ProductNameTxt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.QuantityTxt = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.UnitCostTxt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SpecialPriceTxt = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.FobCostTxt = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ExchangeTypeTxt = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.StatusNameTxt = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateProductionDtp = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ProductionDaysTxt = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CbmTxt = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.M3Txt = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TotalCbmTxt = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TotalCapacityTxt = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ArancelTxt = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DtaTxt = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.SeafreightTxt = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LandfreightTxt = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.AduanaTxt = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.NomTxt = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.AditionalCostTxt = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SourceLBL = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.Text = "#Cotizacion:"
        '
        'QuoteIdTxt
        '
        Me.QuoteIdTxt.ReadOnly = True
        Me.QuoteIdTxt.Location = New System.Drawing.Point(130, 12)
        Me.QuoteIdTxt.Name = "QuoteIdTxt"
        Me.QuoteIdTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.Text = "Proveedor:"
        '
        'SupplierIdCB
        '
        Me.SupplierIdCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SupplierIdCB.FormattingEnabled = True
        Me.SupplierIdCB.Location = New System.Drawing.Point(130, 38)
        Me.SupplierIdCB.Name = "SupplierIdCB"
        Me.SupplierIdCB.Size = New System.Drawing.Size(190, 21)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.Text = "SellerSku (Enter):"
        '
        'SellerSkuTxt
        '
        Me.SellerSkuTxt.Location = New System.Drawing.Point(130, 64)
        Me.SellerSkuTxt.Name = "SellerSkuTxt"
        Me.SellerSkuTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.Text = "#Producto:"
        '
        'ProductIdTxt
        '
        Me.ProductIdTxt.ReadOnly = True
        Me.ProductIdTxt.Location = New System.Drawing.Point(130, 90)
        Me.ProductIdTxt.Name = "ProductIdTxt"
        Me.ProductIdTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.Text = "Producto:"
        '
        'ProductNameTxt
        '
        Me.ProductNameTxt.ReadOnly = True
        Me.ProductNameTxt.Location = New System.Drawing.Point(130, 116)
        Me.ProductNameTxt.Name = "ProductNameTxt"
        Me.ProductNameTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.Text = "Cantidad:"
        '
        'QuantityTxt
        '
        Me.QuantityTxt.Location = New System.Drawing.Point(130, 142)
        Me.QuantityTxt.Name = "QuantityTxt"
        Me.QuantityTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.Text = "Costo Unitario:"
        '
        'UnitCostTxt
        '
        Me.UnitCostTxt.Location = New System.Drawing.Point(130, 168)
        Me.UnitCostTxt.Name = "UnitCostTxt"
        Me.UnitCostTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 197)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.Text = "Precio Especial:"
        '
        'SpecialPriceTxt
        '
        Me.SpecialPriceTxt.Location = New System.Drawing.Point(130, 194)
        Me.SpecialPriceTxt.Name = "SpecialPriceTxt"
        Me.SpecialPriceTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 223)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.Text = "Costo FOB:"
        '
        'FobCostTxt
        '
        Me.FobCostTxt.Location = New System.Drawing.Point(130, 220)
        Me.FobCostTxt.Name = "FobCostTxt"
        Me.FobCostTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 249)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.Text = "Tipo Cambio:"
        '
        'ExchangeTypeTxt
        '
        Me.ExchangeTypeTxt.Location = New System.Drawing.Point(130, 246)
        Me.ExchangeTypeTxt.Name = "ExchangeTypeTxt"
        Me.ExchangeTypeTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 275)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.Text = "Estatus:"
        '
        'StatusNameTxt
        '
        Me.StatusNameTxt.ReadOnly = True
        Me.StatusNameTxt.Location = New System.Drawing.Point(130, 272)
        Me.StatusNameTxt.Name = "StatusNameTxt"
        Me.StatusNameTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 301)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 13)
        Me.Label12.Text = "Fecha Produccion:"
        '
        'DateProductionDtp
        '
        Me.DateProductionDtp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateProductionDtp.Location = New System.Drawing.Point(130, 298)
        Me.DateProductionDtp.Name = "DateProductionDtp"
        Me.DateProductionDtp.Size = New System.Drawing.Size(190, 20)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 327)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 13)
        Me.Label13.Text = "Dias Produccion:"
        '
        'ProductionDaysTxt
        '
        Me.ProductionDaysTxt.Location = New System.Drawing.Point(130, 324)
        Me.ProductionDaysTxt.Name = "ProductionDaysTxt"
        Me.ProductionDaysTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(340, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 13)
        Me.Label14.Text = "CBM:"
        '
        'CbmTxt
        '
        Me.CbmTxt.Location = New System.Drawing.Point(458, 12)
        Me.CbmTxt.Name = "CbmTxt"
        Me.CbmTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(340, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 13)
        Me.Label15.Text = "M3:"
        '
        'M3Txt
        '
        Me.M3Txt.Location = New System.Drawing.Point(458, 38)
        Me.M3Txt.Name = "M3Txt"
        Me.M3Txt.Size = New System.Drawing.Size(190, 20)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(340, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 13)
        Me.Label16.Text = "CBM Total:"
        '
        'TotalCbmTxt
        '
        Me.TotalCbmTxt.Location = New System.Drawing.Point(458, 64)
        Me.TotalCbmTxt.Name = "TotalCbmTxt"
        Me.TotalCbmTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(340, 93)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 13)
        Me.Label17.Text = "Capacidad Total:"
        '
        'TotalCapacityTxt
        '
        Me.TotalCapacityTxt.Location = New System.Drawing.Point(458, 90)
        Me.TotalCapacityTxt.Name = "TotalCapacityTxt"
        Me.TotalCapacityTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(340, 119)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 13)
        Me.Label18.Text = "Arancel:"
        '
        'ArancelTxt
        '
        Me.ArancelTxt.Location = New System.Drawing.Point(458, 116)
        Me.ArancelTxt.Name = "ArancelTxt"
        Me.ArancelTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(340, 145)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(24, 13)
        Me.Label19.Text = "DTA:"
        '
        'DtaTxt
        '
        Me.DtaTxt.Location = New System.Drawing.Point(458, 142)
        Me.DtaTxt.Name = "DtaTxt"
        Me.DtaTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(340, 171)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 13)
        Me.Label20.Text = "Flete Maritimo:"
        '
        'SeafreightTxt
        '
        Me.SeafreightTxt.Location = New System.Drawing.Point(458, 168)
        Me.SeafreightTxt.Name = "SeafreightTxt"
        Me.SeafreightTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(340, 197)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 13)
        Me.Label21.Text = "Flete Terrestre:"
        '
        'LandfreightTxt
        '
        Me.LandfreightTxt.Location = New System.Drawing.Point(458, 194)
        Me.LandfreightTxt.Name = "LandfreightTxt"
        Me.LandfreightTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(340, 223)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 13)
        Me.Label22.Text = "Aduana:"
        '
        'AduanaTxt
        '
        Me.AduanaTxt.Location = New System.Drawing.Point(458, 220)
        Me.AduanaTxt.Name = "AduanaTxt"
        Me.AduanaTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(340, 249)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 13)
        Me.Label23.Text = "NOM:"
        '
        'NomTxt
        '
        Me.NomTxt.Location = New System.Drawing.Point(458, 246)
        Me.NomTxt.Name = "NomTxt"
        Me.NomTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(340, 275)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(96, 13)
        Me.Label24.Text = "Costo Adicional:"
        '
        'AditionalCostTxt
        '
        Me.AditionalCostTxt.Location = New System.Drawing.Point(458, 272)
        Me.AditionalCostTxt.Name = "AditionalCostTxt"
        Me.AditionalCostTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(502, 375)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(583, 375)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'SourceLBL
        '
        Me.SourceLBL.AutoSize = True
        Me.SourceLBL.Location = New System.Drawing.Point(12, 378)
        Me.SourceLBL.Name = "SourceLBL"
        Me.SourceLBL.Size = New System.Drawing.Size(13, 13)
        Me.SourceLBL.Text = "0"
        Me.SourceLBL.Visible = False
        '
        'QuoteForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(670, 410)
        Me.Controls.Add(Me.QuoteIdTxt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SupplierIdCB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SellerSkuTxt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ProductIdTxt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ProductNameTxt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.QuantityTxt)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.UnitCostTxt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.SpecialPriceTxt)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.FobCostTxt)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ExchangeTypeTxt)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.StatusNameTxt)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.DateProductionDtp)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ProductionDaysTxt)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CbmTxt)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.M3Txt)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TotalCbmTxt)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TotalCapacityTxt)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ArancelTxt)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.DtaTxt)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.SeafreightTxt)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.LandfreightTxt)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.AduanaTxt)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.NomTxt)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.AditionalCostTxt)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.SourceLBL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "QuoteForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cotizacion"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents QuoteIdTxt As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents SupplierIdCB As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents SellerSkuTxt As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ProductIdTxt As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ProductNameTxt As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents QuantityTxt As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents UnitCostTxt As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents SpecialPriceTxt As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents FobCostTxt As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ExchangeTypeTxt As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents StatusNameTxt As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents DateProductionDtp As DateTimePicker
    Friend WithEvents Label13 As Label
    Friend WithEvents ProductionDaysTxt As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents CbmTxt As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents M3Txt As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents TotalCbmTxt As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TotalCapacityTxt As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents ArancelTxt As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents DtaTxt As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents SeafreightTxt As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents LandfreightTxt As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents AduanaTxt As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents NomTxt As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents AditionalCostTxt As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents SourceLBL As Label
End Class
