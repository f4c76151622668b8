<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContainerPayment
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.uploadBtn = New System.Windows.Forms.Button()
        Me.rutaFile = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CalculatorTxt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.exchangeTypeTxt = New System.Windows.Forms.TextBox()
        Me.amountUSDtxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.paymentTypeCBX = New System.Windows.Forms.ComboBox()
        Me.containerConceptCBX = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CloseBTN = New System.Windows.Forms.Button()
        Me.SavePayBTN = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.bankIdCbx = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.commentaryTxt = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.commentaryTxt)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.bankIdCbx)
        Me.GroupBox1.Controls.Add(Me.uploadBtn)
        Me.GroupBox1.Controls.Add(Me.rutaFile)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.CalculatorTxt)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.exchangeTypeTxt)
        Me.GroupBox1.Controls.Add(Me.amountUSDtxt)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.paymentTypeCBX)
        Me.GroupBox1.Controls.Add(Me.containerConceptCBX)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 350)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'uploadBtn
        '
        Me.uploadBtn.Location = New System.Drawing.Point(6, 273)
        Me.uploadBtn.Name = "uploadBtn"
        Me.uploadBtn.Size = New System.Drawing.Size(89, 23)
        Me.uploadBtn.TabIndex = 108
        Me.uploadBtn.Text = "Examinar..."
        Me.uploadBtn.UseVisualStyleBackColor = True
        '
        'rutaFile
        '
        Me.rutaFile.Location = New System.Drawing.Point(107, 275)
        Me.rutaFile.Name = "rutaFile"
        Me.rutaFile.ReadOnly = True
        Me.rutaFile.Size = New System.Drawing.Size(207, 20)
        Me.rutaFile.TabIndex = 107
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 13)
        Me.Label9.TabIndex = 106
        Me.Label9.Text = "Tipo de cambio : "
        '
        'CalculatorTxt
        '
        Me.CalculatorTxt.Location = New System.Drawing.Point(107, 175)
        Me.CalculatorTxt.Name = "CalculatorTxt"
        Me.CalculatorTxt.ReadOnly = True
        Me.CalculatorTxt.Size = New System.Drawing.Size(207, 20)
        Me.CalculatorTxt.TabIndex = 98
        Me.CalculatorTxt.Text = "0.00"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(32, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 97
        Me.Label6.Text = "Pago(MXN) : "
        '
        'exchangeTypeTxt
        '
        Me.exchangeTypeTxt.Location = New System.Drawing.Point(107, 149)
        Me.exchangeTypeTxt.Name = "exchangeTypeTxt"
        Me.exchangeTypeTxt.Size = New System.Drawing.Size(207, 20)
        Me.exchangeTypeTxt.TabIndex = 96
        Me.exchangeTypeTxt.Text = "0.00"
        '
        'amountUSDtxt
        '
        Me.amountUSDtxt.Location = New System.Drawing.Point(107, 123)
        Me.amountUSDtxt.Name = "amountUSDtxt"
        Me.amountUSDtxt.Size = New System.Drawing.Size(207, 20)
        Me.amountUSDtxt.TabIndex = 94
        Me.amountUSDtxt.Text = "0.00"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 93
        Me.Label4.Text = "Pago(USD) : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Tipo pago : "
        '
        'paymentTypeCBX
        '
        Me.paymentTypeCBX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.paymentTypeCBX.FormattingEnabled = True
        Me.paymentTypeCBX.Location = New System.Drawing.Point(107, 69)
        Me.paymentTypeCBX.Name = "paymentTypeCBX"
        Me.paymentTypeCBX.Size = New System.Drawing.Size(207, 21)
        Me.paymentTypeCBX.TabIndex = 91
        '
        'containerConceptCBX
        '
        Me.containerConceptCBX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.containerConceptCBX.FormattingEnabled = True
        Me.containerConceptCBX.Location = New System.Drawing.Point(107, 42)
        Me.containerConceptCBX.Name = "containerConceptCBX"
        Me.containerConceptCBX.Size = New System.Drawing.Size(207, 21)
        Me.containerConceptCBX.TabIndex = 90
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(39, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "Concepto : "
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(107, 16)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(115, 20)
        Me.DateTimePicker1.TabIndex = 87
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 86
        Me.Label1.Text = "Fecha pago : "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CloseBTN)
        Me.GroupBox2.Controls.Add(Me.SavePayBTN)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(3, 299)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(324, 48)
        Me.GroupBox2.TabIndex = 85
        Me.GroupBox2.TabStop = False
        '
        'CloseBTN
        '
        Me.CloseBTN.Location = New System.Drawing.Point(6, 17)
        Me.CloseBTN.Name = "CloseBTN"
        Me.CloseBTN.Size = New System.Drawing.Size(75, 23)
        Me.CloseBTN.TabIndex = 1
        Me.CloseBTN.Text = "Cancelar"
        Me.CloseBTN.UseVisualStyleBackColor = True
        '
        'SavePayBTN
        '
        Me.SavePayBTN.Location = New System.Drawing.Point(223, 19)
        Me.SavePayBTN.Name = "SavePayBTN"
        Me.SavePayBTN.Size = New System.Drawing.Size(75, 23)
        Me.SavePayBTN.TabIndex = 0
        Me.SavePayBTN.Text = "Guardar"
        Me.SavePayBTN.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'bankIdCbx
        '
        Me.bankIdCbx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.bankIdCbx.FormattingEnabled = True
        Me.bankIdCbx.Location = New System.Drawing.Point(107, 96)
        Me.bankIdCbx.Name = "bankIdCbx"
        Me.bankIdCbx.Size = New System.Drawing.Size(207, 21)
        Me.bankIdCbx.TabIndex = 109
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(54, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = "Banco :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(30, 206)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 111
        Me.Label7.Text = "Comentario :"
        '
        'commentaryTxt
        '
        Me.commentaryTxt.Location = New System.Drawing.Point(107, 203)
        Me.commentaryTxt.Multiline = True
        Me.commentaryTxt.Name = "commentaryTxt"
        Me.commentaryTxt.Size = New System.Drawing.Size(207, 66)
        Me.commentaryTxt.TabIndex = 112
        '
        'ContainerPayment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 350)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ContainerPayment"
        Me.Text = "Pagos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents CloseBTN As Button
    Friend WithEvents SavePayBTN As Button
    Friend WithEvents amountUSDtxt As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents paymentTypeCBX As ComboBox
    Friend WithEvents containerConceptCBX As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents exchangeTypeTxt As TextBox
    Friend WithEvents CalculatorTxt As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents uploadBtn As Button
    Friend WithEvents rutaFile As TextBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Label5 As Label
    Friend WithEvents bankIdCbx As ComboBox
    Friend WithEvents commentaryTxt As TextBox
    Friend WithEvents Label7 As Label
End Class
