<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MOProductivityForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MOProductivityForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtMOID = New System.Windows.Forms.TextBox()
        Me.TxtSellerSKU = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtWorkCenter = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtpFechaCaptura = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtProducedQuantity = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxtOperatorsCount = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtHoursInvested = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(46, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 25)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "MOiD:"
        '
        'TxtMOID
        '
        Me.TxtMOID.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMOID.Location = New System.Drawing.Point(121, 39)
        Me.TxtMOID.Name = "TxtMOID"
        Me.TxtMOID.ReadOnly = True
        Me.TxtMOID.Size = New System.Drawing.Size(138, 30)
        Me.TxtMOID.TabIndex = 6
        '
        'TxtSellerSKU
        '
        Me.TxtSellerSKU.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSellerSKU.Location = New System.Drawing.Point(121, 75)
        Me.TxtSellerSKU.Name = "TxtSellerSKU"
        Me.TxtSellerSKU.ReadOnly = True
        Me.TxtSellerSKU.Size = New System.Drawing.Size(197, 30)
        Me.TxtSellerSKU.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 25)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "SellerSku:"
        '
        'TxtWorkCenter
        '
        Me.TxtWorkCenter.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtWorkCenter.Location = New System.Drawing.Point(454, 39)
        Me.TxtWorkCenter.Name = "TxtWorkCenter"
        Me.TxtWorkCenter.ReadOnly = True
        Me.TxtWorkCenter.Size = New System.Drawing.Size(146, 30)
        Me.TxtWorkCenter.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(304, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 25)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "CentroTrabajo:"
        '
        'DtpFechaCaptura
        '
        Me.DtpFechaCaptura.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFechaCaptura.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFechaCaptura.Location = New System.Drawing.Point(454, 78)
        Me.DtpFechaCaptura.Name = "DtpFechaCaptura"
        Me.DtpFechaCaptura.Size = New System.Drawing.Size(146, 30)
        Me.DtpFechaCaptura.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(375, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 25)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Fecha:"
        '
        'TxtProducedQuantity
        '
        Me.TxtProducedQuantity.BackColor = System.Drawing.Color.Black
        Me.TxtProducedQuantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProducedQuantity.ForeColor = System.Drawing.Color.White
        Me.TxtProducedQuantity.Location = New System.Drawing.Point(126, 170)
        Me.TxtProducedQuantity.Name = "TxtProducedQuantity"
        Me.TxtProducedQuantity.Size = New System.Drawing.Size(109, 45)
        Me.TxtProducedQuantity.TabIndex = 0
        Me.TxtProducedQuantity.Text = "0"
        Me.TxtProducedQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(135, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 25)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Cantidad"
        '
        'Button1
        '
        Me.Button1.Image = Global.WeldeNex.My.Resources.Resources.disk
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(268, 244)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 24)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Guardar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TxtOperatorsCount
        '
        Me.TxtOperatorsCount.BackColor = System.Drawing.Color.Black
        Me.TxtOperatorsCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOperatorsCount.ForeColor = System.Drawing.Color.White
        Me.TxtOperatorsCount.Location = New System.Drawing.Point(253, 170)
        Me.TxtOperatorsCount.Name = "TxtOperatorsCount"
        Me.TxtOperatorsCount.Size = New System.Drawing.Size(109, 45)
        Me.TxtOperatorsCount.TabIndex = 1
        Me.TxtOperatorsCount.Text = "0"
        Me.TxtOperatorsCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(249, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 25)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Operadores"
        '
        'TxtHoursInvested
        '
        Me.TxtHoursInvested.BackColor = System.Drawing.Color.Black
        Me.TxtHoursInvested.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHoursInvested.ForeColor = System.Drawing.Color.White
        Me.TxtHoursInvested.Location = New System.Drawing.Point(380, 170)
        Me.TxtHoursInvested.Name = "TxtHoursInvested"
        Me.TxtHoursInvested.Size = New System.Drawing.Size(109, 45)
        Me.TxtHoursInvested.TabIndex = 2
        Me.TxtHoursInvested.Text = "0"
        Me.TxtHoursInvested.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(403, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 25)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Horas"
        '
        'MOProductivityForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 292)
        Me.Controls.Add(Me.TxtHoursInvested)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtOperatorsCount)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TxtProducedQuantity)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DtpFechaCaptura)
        Me.Controls.Add(Me.TxtWorkCenter)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtSellerSKU)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtMOID)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MOProductivityForm"
        Me.Text = "Productividad Diaria"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TxtMOID As TextBox
    Friend WithEvents TxtSellerSKU As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtWorkCenter As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents DtpFechaCaptura As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtProducedQuantity As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents TxtOperatorsCount As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtHoursInvested As TextBox
    Friend WithEvents Label7 As Label
End Class
