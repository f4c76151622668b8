<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SupplierForm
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
        Me.SupplierNameTxt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SupplierTypeCB = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FiscalNameTxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Address1Txt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Address2Txt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Address3Txt = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ZipcodeTxt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PhoneTxt = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ContactNameTxt = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ContactPhoneTxt = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ContactEmailTxt = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.Text = "Nombre:"
        '
        'SupplierNameTxt
        '
        Me.SupplierNameTxt.Location = New System.Drawing.Point(130, 12)
        Me.SupplierNameTxt.Name = "SupplierNameTxt"
        Me.SupplierNameTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.Text = "Tipo:"
        '
        'SupplierTypeCB
        '
        Me.SupplierTypeCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SupplierTypeCB.FormattingEnabled = True
        Me.SupplierTypeCB.Location = New System.Drawing.Point(130, 38)
        Me.SupplierTypeCB.Name = "SupplierTypeCB"
        Me.SupplierTypeCB.Size = New System.Drawing.Size(190, 21)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.Text = "Nombre Fiscal:"
        '
        'FiscalNameTxt
        '
        Me.FiscalNameTxt.Location = New System.Drawing.Point(130, 64)
        Me.FiscalNameTxt.Name = "FiscalNameTxt"
        Me.FiscalNameTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.Text = "Direccion 1:"
        '
        'Address1Txt
        '
        Me.Address1Txt.Location = New System.Drawing.Point(130, 90)
        Me.Address1Txt.Name = "Address1Txt"
        Me.Address1Txt.Size = New System.Drawing.Size(190, 20)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.Text = "Direccion 2:"
        '
        'Address2Txt
        '
        Me.Address2Txt.Location = New System.Drawing.Point(130, 116)
        Me.Address2Txt.Name = "Address2Txt"
        Me.Address2Txt.Size = New System.Drawing.Size(190, 20)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.Text = "Direccion 3:"
        '
        'Address3Txt
        '
        Me.Address3Txt.Location = New System.Drawing.Point(130, 142)
        Me.Address3Txt.Name = "Address3Txt"
        Me.Address3Txt.Size = New System.Drawing.Size(190, 20)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 13)
        Me.Label7.Text = "Codigo Postal:"
        '
        'ZipcodeTxt
        '
        Me.ZipcodeTxt.Location = New System.Drawing.Point(130, 168)
        Me.ZipcodeTxt.Name = "ZipcodeTxt"
        Me.ZipcodeTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 197)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 13)
        Me.Label8.Text = "Telefono:"
        '
        'PhoneTxt
        '
        Me.PhoneTxt.Location = New System.Drawing.Point(130, 194)
        Me.PhoneTxt.Name = "PhoneTxt"
        Me.PhoneTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 223)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 13)
        Me.Label9.Text = "Contacto:"
        '
        'ContactNameTxt
        '
        Me.ContactNameTxt.Location = New System.Drawing.Point(130, 220)
        Me.ContactNameTxt.Name = "ContactNameTxt"
        Me.ContactNameTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 249)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 13)
        Me.Label10.Text = "Telefono Contacto:"
        '
        'ContactPhoneTxt
        '
        Me.ContactPhoneTxt.Location = New System.Drawing.Point(130, 246)
        Me.ContactPhoneTxt.Name = "ContactPhoneTxt"
        Me.ContactPhoneTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 275)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 13)
        Me.Label11.Text = "Correo Contacto:"
        '
        'ContactEmailTxt
        '
        Me.ContactEmailTxt.Location = New System.Drawing.Point(130, 272)
        Me.ContactEmailTxt.Name = "ContactEmailTxt"
        Me.ContactEmailTxt.Size = New System.Drawing.Size(190, 20)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(166, 301)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(247, 301)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'SupplierForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 336)
        Me.Controls.Add(Me.SupplierNameTxt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SupplierTypeCB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.FiscalNameTxt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Address1Txt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Address2Txt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Address3Txt)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ZipcodeTxt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PhoneTxt)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ContactNameTxt)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ContactPhoneTxt)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ContactEmailTxt)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SupplierForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nuevo Proveedor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents SupplierNameTxt As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents SupplierTypeCB As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents FiscalNameTxt As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Address1Txt As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Address2Txt As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Address3Txt As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ZipcodeTxt As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents PhoneTxt As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ContactNameTxt As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ContactPhoneTxt As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents ContactEmailTxt As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
