<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AccountingPaymentNoteForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountingPaymentNoteForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SupplierCBx = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.bankTypeCbx = New System.Windows.Forms.ComboBox()
        Me.commentaryTxt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.paymentTypeCBX = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.attachmentTxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.amountMxnTtx = New System.Windows.Forms.TextBox()
        Me.exchangeTypeTxt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.amountUsdTxt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.SourceLbl = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.savePaymentNoteBtn = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.SupplierCBx)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.bankTypeCbx)
        Me.GroupBox1.Controls.Add(Me.commentaryTxt)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.paymentTypeCBX)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.attachmentTxt)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.amountMxnTtx)
        Me.GroupBox1.Controls.Add(Me.exchangeTypeTxt)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.amountUsdTxt)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 309)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 100
        Me.Label8.Text = "Proveedor:"
        '
        'SupplierCBx
        '
        Me.SupplierCBx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SupplierCBx.FormattingEnabled = True
        Me.SupplierCBx.Location = New System.Drawing.Point(93, 38)
        Me.SupplierCBx.Name = "SupplierCBx"
        Me.SupplierCBx.Size = New System.Drawing.Size(275, 21)
        Me.SupplierCBx.TabIndex = 99
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(39, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 98
        Me.Label7.Text = "Banco :"
        '
        'bankTypeCbx
        '
        Me.bankTypeCbx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.bankTypeCbx.FormattingEnabled = True
        Me.bankTypeCbx.Location = New System.Drawing.Point(93, 92)
        Me.bankTypeCbx.Name = "bankTypeCbx"
        Me.bankTypeCbx.Size = New System.Drawing.Size(173, 21)
        Me.bankTypeCbx.TabIndex = 97
        '
        'commentaryTxt
        '
        Me.commentaryTxt.Location = New System.Drawing.Point(93, 197)
        Me.commentaryTxt.Multiline = True
        Me.commentaryTxt.Name = "commentaryTxt"
        Me.commentaryTxt.Size = New System.Drawing.Size(173, 72)
        Me.commentaryTxt.TabIndex = 96
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 200)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 95
        Me.Label6.Text = "Comentario :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 94
        Me.Label5.Text = "Tipo pago : "
        '
        'paymentTypeCBX
        '
        Me.paymentTypeCBX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.paymentTypeCBX.FormattingEnabled = True
        Me.paymentTypeCBX.Location = New System.Drawing.Point(93, 65)
        Me.paymentTypeCBX.Name = "paymentTypeCBX"
        Me.paymentTypeCBX.Size = New System.Drawing.Size(173, 21)
        Me.paymentTypeCBX.TabIndex = 93
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(8, 273)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Examinar..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'attachmentTxt
        '
        Me.attachmentTxt.Location = New System.Drawing.Point(93, 275)
        Me.attachmentTxt.Name = "attachmentTxt"
        Me.attachmentTxt.ReadOnly = True
        Me.attachmentTxt.Size = New System.Drawing.Size(173, 20)
        Me.attachmentTxt.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 174)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Monto (MXN) :"
        '
        'amountMxnTtx
        '
        Me.amountMxnTtx.Location = New System.Drawing.Point(93, 171)
        Me.amountMxnTtx.Name = "amountMxnTtx"
        Me.amountMxnTtx.ReadOnly = True
        Me.amountMxnTtx.Size = New System.Drawing.Size(173, 20)
        Me.amountMxnTtx.TabIndex = 6
        Me.amountMxnTtx.Text = "0.00"
        '
        'exchangeTypeTxt
        '
        Me.exchangeTypeTxt.Location = New System.Drawing.Point(93, 145)
        Me.exchangeTypeTxt.Name = "exchangeTypeTxt"
        Me.exchangeTypeTxt.Size = New System.Drawing.Size(173, 20)
        Me.exchangeTypeTxt.TabIndex = 5
        Me.exchangeTypeTxt.Text = "0.00"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tipo Cambio :"
        '
        'amountUsdTxt
        '
        Me.amountUsdTxt.Location = New System.Drawing.Point(93, 119)
        Me.amountUsdTxt.Name = "amountUsdTxt"
        Me.amountUsdTxt.Size = New System.Drawing.Size(173, 20)
        Me.amountUsdTxt.TabIndex = 3
        Me.amountUsdTxt.Text = "0.00"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Monto (USD) :"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(93, 12)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(101, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fecha Pago :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.SourceLbl)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.savePaymentNoteBtn)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(0, 309)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(380, 46)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'SourceLbl
        '
        Me.SourceLbl.AutoSize = True
        Me.SourceLbl.Location = New System.Drawing.Point(122, 20)
        Me.SourceLbl.Name = "SourceLbl"
        Me.SourceLbl.Size = New System.Drawing.Size(13, 13)
        Me.SourceLbl.TabIndex = 2
        Me.SourceLbl.Text = "0"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 17)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'savePaymentNoteBtn
        '
        Me.savePaymentNoteBtn.Location = New System.Drawing.Point(293, 17)
        Me.savePaymentNoteBtn.Name = "savePaymentNoteBtn"
        Me.savePaymentNoteBtn.Size = New System.Drawing.Size(75, 23)
        Me.savePaymentNoteBtn.TabIndex = 0
        Me.savePaymentNoteBtn.Text = "Guardar"
        Me.savePaymentNoteBtn.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'AccountingPaymentNoteForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 355)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccountingPaymentNoteForm"
        Me.Text = "Nota de Pago"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Button2 As Button
    Friend WithEvents savePaymentNoteBtn As Button
    Friend WithEvents exchangeTypeTxt As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents amountUsdTxt As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents amountMxnTtx As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents attachmentTxt As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents paymentTypeCBX As ComboBox
    Friend WithEvents commentaryTxt As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Label7 As Label
    Friend WithEvents bankTypeCbx As ComboBox
    Friend WithEvents SourceLbl As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents SupplierCBx As ComboBox
End Class
