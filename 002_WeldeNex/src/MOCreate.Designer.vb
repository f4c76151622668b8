<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MOCreate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MOCreate))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LstSkuFixed = New System.Windows.Forms.ListBox()
        Me.TxtSkuFixed = New System.Windows.Forms.TextBox()
        Me.LoadFlagLbl = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.WorkCenterIDCB = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.QuantityManTxt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SellerSkuManCB = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LstSkuFixed_1 = New System.Windows.Forms.ListBox()
        Me.TxtSkuFixed_1 = New System.Windows.Forms.TextBox()
        Me.LbLProductId = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 121)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(969, 433)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Resultados: 0"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(963, 414)
        Me.DataGridView1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LbLProductId)
        Me.GroupBox1.Controls.Add(Me.LstSkuFixed_1)
        Me.GroupBox1.Controls.Add(Me.TxtSkuFixed_1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.LstSkuFixed)
        Me.GroupBox1.Controls.Add(Me.TxtSkuFixed)
        Me.GroupBox1.Controls.Add(Me.LoadFlagLbl)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.WorkCenterIDCB)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.QuantityManTxt)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.SellerSkuManCB)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(969, 121)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(719, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LstSkuFixed
        '
        Me.LstSkuFixed.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstSkuFixed.FormattingEnabled = True
        Me.LstSkuFixed.ItemHeight = 16
        Me.LstSkuFixed.Location = New System.Drawing.Point(528, 38)
        Me.LstSkuFixed.Name = "LstSkuFixed"
        Me.LstSkuFixed.Size = New System.Drawing.Size(146, 52)
        Me.LstSkuFixed.TabIndex = 14
        Me.LstSkuFixed.Visible = False
        '
        'TxtSkuFixed
        '
        Me.TxtSkuFixed.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSkuFixed.Location = New System.Drawing.Point(528, 12)
        Me.TxtSkuFixed.Name = "TxtSkuFixed"
        Me.TxtSkuFixed.Size = New System.Drawing.Size(146, 23)
        Me.TxtSkuFixed.TabIndex = 13
        Me.TxtSkuFixed.Visible = False
        '
        'LoadFlagLbl
        '
        Me.LoadFlagLbl.AutoSize = True
        Me.LoadFlagLbl.Location = New System.Drawing.Point(6, 16)
        Me.LoadFlagLbl.Name = "LoadFlagLbl"
        Me.LoadFlagLbl.Size = New System.Drawing.Size(13, 13)
        Me.LoadFlagLbl.TabIndex = 12
        Me.LoadFlagLbl.Text = "0"
        Me.LoadFlagLbl.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(399, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Fecha Planeada Fin"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(402, 36)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(108, 20)
        Me.DateTimePicker2.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(280, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Fecha Planeada Inicio"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(283, 36)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(108, 20)
        Me.DateTimePicker1.TabIndex = 8
        '
        'WorkCenterIDCB
        '
        Me.WorkCenterIDCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WorkCenterIDCB.FormattingEnabled = True
        Me.WorkCenterIDCB.Location = New System.Drawing.Point(95, 66)
        Me.WorkCenterIDCB.Name = "WorkCenterIDCB"
        Me.WorkCenterIDCB.Size = New System.Drawing.Size(121, 21)
        Me.WorkCenterIDCB.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "CentroTrabajo:"
        '
        'QuantityManTxt
        '
        Me.QuantityManTxt.Location = New System.Drawing.Point(95, 40)
        Me.QuantityManTxt.Name = "QuantityManTxt"
        Me.QuantityManTxt.Size = New System.Drawing.Size(100, 20)
        Me.QuantityManTxt.TabIndex = 5
        Me.QuantityManTxt.Text = "100"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Cantidad:"
        '
        'SellerSkuManCB
        '
        Me.SellerSkuManCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SellerSkuManCB.FormattingEnabled = True
        Me.SellerSkuManCB.Location = New System.Drawing.Point(256, 80)
        Me.SellerSkuManCB.Name = "SellerSkuManCB"
        Me.SellerSkuManCB.Size = New System.Drawing.Size(121, 21)
        Me.SellerSkuManCB.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "SellerSku:"
        '
        'LstSkuFixed_1
        '
        Me.LstSkuFixed_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstSkuFixed_1.FormattingEnabled = True
        Me.LstSkuFixed_1.ItemHeight = 16
        Me.LstSkuFixed_1.Location = New System.Drawing.Point(95, 38)
        Me.LstSkuFixed_1.Name = "LstSkuFixed_1"
        Me.LstSkuFixed_1.Size = New System.Drawing.Size(146, 52)
        Me.LstSkuFixed_1.TabIndex = 23
        Me.LstSkuFixed_1.Visible = False
        '
        'TxtSkuFixed_1
        '
        Me.TxtSkuFixed_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSkuFixed_1.Location = New System.Drawing.Point(95, 12)
        Me.TxtSkuFixed_1.Name = "TxtSkuFixed_1"
        Me.TxtSkuFixed_1.Size = New System.Drawing.Size(146, 23)
        Me.TxtSkuFixed_1.TabIndex = 22
        '
        'LbLProductId
        '
        Me.LbLProductId.AutoSize = True
        Me.LbLProductId.Location = New System.Drawing.Point(92, 93)
        Me.LbLProductId.Name = "LbLProductId"
        Me.LbLProductId.Size = New System.Drawing.Size(13, 13)
        Me.LbLProductId.TabIndex = 33
        Me.LbLProductId.Text = "0"
        '
        'MOCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(969, 554)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MOCreate"
        Me.Text = "Orden de Manufactura"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SellerSkuManCB As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents QuantityManTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents WorkCenterIDCB As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LoadFlagLbl As Label
    Friend WithEvents LstSkuFixed As ListBox
    Friend WithEvents TxtSkuFixed As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents LstSkuFixed_1 As ListBox
    Friend WithEvents TxtSkuFixed_1 As TextBox
    Friend WithEvents LbLProductId As Label
End Class
