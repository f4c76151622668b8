<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WarehousePickingProductSelection
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WarehousePickingProductSelection))
        Me.LblLoadComplete = New System.Windows.Forms.Label()
        Me.TxtSearchSellerSku = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtSearchProductName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CBSupplier_id = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LblLoadComplete
        '
        Me.LblLoadComplete.AutoSize = True
        Me.LblLoadComplete.Location = New System.Drawing.Point(18, 30)
        Me.LblLoadComplete.Name = "LblLoadComplete"
        Me.LblLoadComplete.Size = New System.Drawing.Size(13, 13)
        Me.LblLoadComplete.TabIndex = 25
        Me.LblLoadComplete.Text = "0"
        '
        'TxtSearchSellerSku
        '
        Me.TxtSearchSellerSku.Location = New System.Drawing.Point(83, 46)
        Me.TxtSearchSellerSku.Name = "TxtSearchSellerSku"
        Me.TxtSearchSellerSku.Size = New System.Drawing.Size(227, 20)
        Me.TxtSearchSellerSku.TabIndex = 24
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(22, 49)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 13)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "SellerSku:"
        '
        'TxtSearchProductName
        '
        Me.TxtSearchProductName.Location = New System.Drawing.Point(83, 72)
        Me.TxtSearchProductName.Name = "TxtSearchProductName"
        Me.TxtSearchProductName.Size = New System.Drawing.Size(227, 20)
        Me.TxtSearchProductName.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(24, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Producto:"
        '
        'CBSupplier_id
        '
        Me.CBSupplier_id.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBSupplier_id.FormattingEnabled = True
        Me.CBSupplier_id.Location = New System.Drawing.Point(83, 14)
        Me.CBSupplier_id.Name = "CBSupplier_id"
        Me.CBSupplier_id.Size = New System.Drawing.Size(227, 21)
        Me.CBSupplier_id.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Proveedor:"
        '
        'WarehousePickingProductSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(329, 107)
        Me.Controls.Add(Me.LblLoadComplete)
        Me.Controls.Add(Me.TxtSearchSellerSku)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TxtSearchProductName)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CBSupplier_id)
        Me.Controls.Add(Me.Label12)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "WarehousePickingProductSelection"
        Me.Text = "Surtido - Selector Producto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblLoadComplete As Label
    Friend WithEvents TxtSearchSellerSku As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TxtSearchProductName As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents CBSupplier_id As ComboBox
    Friend WithEvents Label12 As Label
End Class
