''' <summary>
''' The warranty (shipment_type 3) labels of the order in SaleOrderIdLbl: ShippmentList's list and layout. The caller
''' sets SaleOrderIdLbl and ProductIdLbl on the default instance before ShowDialog.
''' </summary>
Public Class ShipmentWarranty
    Inherits ShippmentList

    Public Sub New()
        MyBase.New()
        ShipmentType = 3
        Me.Name = "ShipmentWarranty"
        Me.Text = "Guias de Garantia"
    End Sub

End Class
