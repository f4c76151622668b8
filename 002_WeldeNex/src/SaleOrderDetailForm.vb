<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SaleOrderDetailForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A plain public field rather than a designer control, so any code holding the form can read
    ''' or overwrite it at any time. As an Integer it reads as 0 until something assigns it, so a 0
    ''' cannot be told apart from never having been set.
    ''' </summary>
    Public asignar_warehouse_id As Integer
End Class
