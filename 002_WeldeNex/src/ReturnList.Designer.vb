<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReturnList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReturnList))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ActionMerchantCB = New System.Windows.Forms.ComboBox()
        Me.LinkUnselectAll = New System.Windows.Forms.LinkLabel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LinkSelectAll = New System.Windows.Forms.LinkLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LBMerchandiseStatus = New System.Windows.Forms.ListBox()
        Me.chb_FilterByDate = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.LBReason = New System.Windows.Forms.ListBox()
        Me.LBReturnStatusId = New System.Windows.Forms.ListBox()
        Me.LBCustomerId = New System.Windows.Forms.ListBox()
        Me.LBSupplierId = New System.Windows.Forms.ListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LoadFlagLbl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SearchTxt = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 142)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1214, 280)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1208, 261)
        Me.DataGridView1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1214, 142)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.Button5)
        Me.GroupBox5.Controls.Add(Me.ActionMerchantCB)
        Me.GroupBox5.Controls.Add(Me.LinkUnselectAll)
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Controls.Add(Me.LinkSelectAll)
        Me.GroupBox5.Location = New System.Drawing.Point(980, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(222, 124)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Acciones Merchant"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(135, 73)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "Nuevo"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(9, 72)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(87, 23)
        Me.Button5.TabIndex = 17
        Me.Button5.Text = "Exportar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ActionMerchantCB
        '
        Me.ActionMerchantCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ActionMerchantCB.FormattingEnabled = True
        Me.ActionMerchantCB.Items.AddRange(New Object() {"IngresarInventario", "Eliminar"})
        Me.ActionMerchantCB.Location = New System.Drawing.Point(6, 17)
        Me.ActionMerchantCB.Name = "ActionMerchantCB"
        Me.ActionMerchantCB.Size = New System.Drawing.Size(147, 21)
        Me.ActionMerchantCB.TabIndex = 4
        '
        'LinkUnselectAll
        '
        Me.LinkUnselectAll.AutoSize = True
        Me.LinkUnselectAll.Location = New System.Drawing.Point(49, 47)
        Me.LinkUnselectAll.Name = "LinkUnselectAll"
        Me.LinkUnselectAll.Size = New System.Drawing.Size(47, 13)
        Me.LinkUnselectAll.TabIndex = 14
        Me.LinkUnselectAll.TabStop = True
        Me.LinkUnselectAll.Text = "Ninguno"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(159, 15)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(51, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Aplicar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'LinkSelectAll
        '
        Me.LinkSelectAll.AutoSize = True
        Me.LinkSelectAll.Location = New System.Drawing.Point(6, 47)
        Me.LinkSelectAll.Name = "LinkSelectAll"
        Me.LinkSelectAll.Size = New System.Drawing.Size(37, 13)
        Me.LinkSelectAll.TabIndex = 13
        Me.LinkSelectAll.TabStop = True
        Me.LinkSelectAll.Text = "Todos"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.LBMerchandiseStatus)
        Me.GroupBox3.Controls.Add(Me.chb_FilterByDate)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox3.Controls.Add(Me.LBReason)
        Me.GroupBox3.Controls.Add(Me.LBReturnStatusId)
        Me.GroupBox3.Controls.Add(Me.LBCustomerId)
        Me.GroupBox3.Controls.Add(Me.LBSupplierId)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.LoadFlagLbl)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.SearchTxt)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(930, 124)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Busqueda"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(700, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "EstadoMercancia"
        '
        'LBMerchandiseStatus
        '
        Me.LBMerchandiseStatus.FormattingEnabled = True
        Me.LBMerchandiseStatus.Location = New System.Drawing.Point(703, 24)
        Me.LBMerchandiseStatus.Name = "LBMerchandiseStatus"
        Me.LBMerchandiseStatus.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.LBMerchandiseStatus.Size = New System.Drawing.Size(120, 95)
        Me.LBMerchandiseStatus.TabIndex = 30
        '
        'chb_FilterByDate
        '
        Me.chb_FilterByDate.AutoSize = True
        Me.chb_FilterByDate.Location = New System.Drawing.Point(15, 52)
        Me.chb_FilterByDate.Name = "chb_FilterByDate"
        Me.chb_FilterByDate.Size = New System.Drawing.Size(15, 14)
        Me.chb_FilterByDate.TabIndex = 29
        Me.chb_FilterByDate.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(83, 76)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(97, 20)
        Me.DateTimePicker2.TabIndex = 28
        Me.DateTimePicker2.Value = New Date(2018, 2, 12, 13, 58, 14, 0)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(39, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Hasta:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(36, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Desde:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(83, 50)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(97, 20)
        Me.DateTimePicker1.TabIndex = 25
        Me.DateTimePicker1.Value = New Date(2018, 2, 12, 0, 0, 0, 0)
        '
        'LBReason
        '
        Me.LBReason.FormattingEnabled = True
        Me.LBReason.Location = New System.Drawing.Point(577, 24)
        Me.LBReason.Name = "LBReason"
        Me.LBReason.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.LBReason.Size = New System.Drawing.Size(120, 95)
        Me.LBReason.TabIndex = 20
        '
        'LBReturnStatusId
        '
        Me.LBReturnStatusId.FormattingEnabled = True
        Me.LBReturnStatusId.Location = New System.Drawing.Point(451, 24)
        Me.LBReturnStatusId.Name = "LBReturnStatusId"
        Me.LBReturnStatusId.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.LBReturnStatusId.Size = New System.Drawing.Size(120, 95)
        Me.LBReturnStatusId.TabIndex = 19
        '
        'LBCustomerId
        '
        Me.LBCustomerId.FormattingEnabled = True
        Me.LBCustomerId.Location = New System.Drawing.Point(325, 24)
        Me.LBCustomerId.Name = "LBCustomerId"
        Me.LBCustomerId.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.LBCustomerId.Size = New System.Drawing.Size(120, 95)
        Me.LBCustomerId.TabIndex = 18
        '
        'LBSupplierId
        '
        Me.LBSupplierId.FormattingEnabled = True
        Me.LBSupplierId.Location = New System.Drawing.Point(199, 24)
        Me.LBSupplierId.Name = "LBSupplierId"
        Me.LBSupplierId.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.LBSupplierId.Size = New System.Drawing.Size(120, 95)
        Me.LBSupplierId.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(574, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Motivo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(448, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Estatus"
        '
        'LoadFlagLbl
        '
        Me.LoadFlagLbl.AutoSize = True
        Me.LoadFlagLbl.Location = New System.Drawing.Point(6, 106)
        Me.LoadFlagLbl.Name = "LoadFlagLbl"
        Me.LoadFlagLbl.Size = New System.Drawing.Size(13, 13)
        Me.LoadFlagLbl.TabIndex = 10
        Me.LoadFlagLbl.Text = "0"
        Me.LoadFlagLbl.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Buscar:"
        '
        'SearchTxt
        '
        Me.SearchTxt.Location = New System.Drawing.Point(59, 24)
        Me.SearchTxt.Name = "SearchTxt"
        Me.SearchTxt.Size = New System.Drawing.Size(121, 20)
        Me.SearchTxt.TabIndex = 4
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(829, 27)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 21)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Buscar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(196, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Proveedor"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(322, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Cliente"
        '
        'ReturnList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1214, 422)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ReturnList"
        Me.Text = "Devoluciones"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Button5 As Button
    Friend WithEvents ActionMerchantCB As ComboBox
    Friend WithEvents LinkUnselectAll As LinkLabel
    Friend WithEvents Button2 As Button
    Friend WithEvents LinkSelectAll As LinkLabel
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents LoadFlagLbl As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents SearchTxt As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents LBReturnStatusId As ListBox
    Friend WithEvents LBCustomerId As ListBox
    Friend WithEvents LBSupplierId As ListBox
    Friend WithEvents LBReason As ListBox
    Friend WithEvents chb_FilterByDate As CheckBox
    Friend WithEvents DateTimePicker2 As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents LBMerchandiseStatus As ListBox
    Friend WithEvents Label5 As Label
End Class
