<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseOrderCancelList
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
        Me.CancelationTypeCB = New System.Windows.Forms.ComboBox()
        Me.CancelationReasonTXT = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CancelationTypeCB
        '
        Me.CancelationTypeCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CancelationTypeCB.FormattingEnabled = True
        Me.CancelationTypeCB.Location = New System.Drawing.Point(12, 12)
        Me.CancelationTypeCB.Name = "CancelationTypeCB"
        Me.CancelationTypeCB.Size = New System.Drawing.Size(153, 21)
        Me.CancelationTypeCB.TabIndex = 0
        '
        'CancelationReasonTXT
        '
        Me.CancelationReasonTXT.Location = New System.Drawing.Point(12, 39)
        Me.CancelationReasonTXT.Multiline = True
        Me.CancelationReasonTXT.Name = "CancelationReasonTXT"
        Me.CancelationReasonTXT.Size = New System.Drawing.Size(153, 71)
        Me.CancelationReasonTXT.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(51, 116)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Aceptar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PurchaseOrderCancelList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(177, 149)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CancelationReasonTXT)
        Me.Controls.Add(Me.CancelationTypeCB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "PurchaseOrderCancelList"
        Me.Text = "Motivo Cancelacion"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CancelationTypeCB As ComboBox
    Friend WithEvents CancelationReasonTXT As TextBox
    Friend WithEvents Button1 As Button
End Class
