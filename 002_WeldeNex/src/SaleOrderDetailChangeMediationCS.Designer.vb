<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaleOrderDetailChangeMediationCS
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusCSCB = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RealReasonTxt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AreaCB = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SaleOrderIdLbl = New System.Windows.Forms.Label()
        Me.ReferenceOrderNumberLbl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(51, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Estatus:"
        '
        'StatusCSCB
        '
        Me.StatusCSCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusCSCB.FormattingEnabled = True
        Me.StatusCSCB.Items.AddRange(New Object() {"No afecta", "Pendiente", "Afecta", "Ya no afecta"})
        Me.StatusCSCB.Location = New System.Drawing.Point(13, 25)
        Me.StatusCSCB.Name = "StatusCSCB"
        Me.StatusCSCB.Size = New System.Drawing.Size(121, 21)
        Me.StatusCSCB.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Motivo Real:"
        '
        'RealReasonTxt
        '
        Me.RealReasonTxt.Location = New System.Drawing.Point(13, 74)
        Me.RealReasonTxt.Name = "RealReasonTxt"
        Me.RealReasonTxt.Size = New System.Drawing.Size(121, 20)
        Me.RealReasonTxt.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(57, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Area:"
        '
        'AreaCB
        '
        Me.AreaCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AreaCB.FormattingEnabled = True
        Me.AreaCB.Items.AddRange(New Object() {"Full", "Operaciones", "Defecto de fábrica", "Otro", "Paquetería", "Proveedores", "Catálogo", "Atención a clientes"})
        Me.AreaCB.Location = New System.Drawing.Point(13, 118)
        Me.AreaCB.Name = "AreaCB"
        Me.AreaCB.Size = New System.Drawing.Size(121, 21)
        Me.AreaCB.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(36, 156)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SaleOrderIdLbl
        '
        Me.SaleOrderIdLbl.AutoSize = True
        Me.SaleOrderIdLbl.Location = New System.Drawing.Point(13, 146)
        Me.SaleOrderIdLbl.Name = "SaleOrderIdLbl"
        Me.SaleOrderIdLbl.Size = New System.Drawing.Size(13, 13)
        Me.SaleOrderIdLbl.TabIndex = 7
        Me.SaleOrderIdLbl.Text = "0"
        Me.SaleOrderIdLbl.Visible = False
        '
        'ReferenceOrderNumberLbl
        '
        Me.ReferenceOrderNumberLbl.AutoSize = True
        Me.ReferenceOrderNumberLbl.Location = New System.Drawing.Point(13, 161)
        Me.ReferenceOrderNumberLbl.Name = "ReferenceOrderNumberLbl"
        Me.ReferenceOrderNumberLbl.Size = New System.Drawing.Size(13, 13)
        Me.ReferenceOrderNumberLbl.TabIndex = 8
        Me.ReferenceOrderNumberLbl.Text = "0"
        Me.ReferenceOrderNumberLbl.Visible = False
        '
        'SaleOrderDetailChangeMediationCS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(149, 191)
        Me.Controls.Add(Me.ReferenceOrderNumberLbl)
        Me.Controls.Add(Me.SaleOrderIdLbl)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.AreaCB)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RealReasonTxt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusCSCB)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SaleOrderDetailChangeMediationCS"
        Me.Text = "Cambiar Informacion"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents StatusCSCB As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents RealReasonTxt As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents AreaCB As ComboBox
    Friend WithEvents Button1 As Button
    Friend WithEvents SaleOrderIdLbl As Label
    Friend WithEvents ReferenceOrderNumberLbl As Label
End Class
