<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseAssignContainer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseAssignContainer))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.totalCBMtxt = New System.Windows.Forms.TextBox()
        Me.containerCbx = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.saveAssingContainerBtn = New System.Windows.Forms.Button()
        Me.closeBtn = New System.Windows.Forms.Button()
        Me.btnAddContainer = New System.Windows.Forms.Button()
        Me.containerIdLBL = New System.Windows.Forms.ListBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(65, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Total CBM : "
        '
        'totalCBMtxt
        '
        Me.totalCBMtxt.Location = New System.Drawing.Point(137, 12)
        Me.totalCBMtxt.Name = "totalCBMtxt"
        Me.totalCBMtxt.ReadOnly = True
        Me.totalCBMtxt.Size = New System.Drawing.Size(170, 20)
        Me.totalCBMtxt.TabIndex = 3
        '
        'containerCbx
        '
        Me.containerCbx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.containerCbx.FormattingEnabled = True
        Me.containerCbx.Location = New System.Drawing.Point(137, 38)
        Me.containerCbx.Name = "containerCbx"
        Me.containerCbx.Size = New System.Drawing.Size(201, 21)
        Me.containerCbx.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Asignar contenedor : "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.saveAssingContainerBtn)
        Me.GroupBox1.Controls.Add(Me.closeBtn)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 133)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(350, 53)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'saveAssingContainerBtn
        '
        Me.saveAssingContainerBtn.Location = New System.Drawing.Point(219, 19)
        Me.saveAssingContainerBtn.Name = "saveAssingContainerBtn"
        Me.saveAssingContainerBtn.Size = New System.Drawing.Size(125, 23)
        Me.saveAssingContainerBtn.TabIndex = 1
        Me.saveAssingContainerBtn.Text = "Guardar"
        Me.saveAssingContainerBtn.UseVisualStyleBackColor = True
        '
        'closeBtn
        '
        Me.closeBtn.Location = New System.Drawing.Point(6, 19)
        Me.closeBtn.Name = "closeBtn"
        Me.closeBtn.Size = New System.Drawing.Size(125, 23)
        Me.closeBtn.TabIndex = 0
        Me.closeBtn.Text = "Cancelar"
        Me.closeBtn.UseVisualStyleBackColor = True
        '
        'btnAddContainer
        '
        Me.btnAddContainer.Image = CType(resources.GetObject("btnAddContainer.Image"), System.Drawing.Image)
        Me.btnAddContainer.Location = New System.Drawing.Point(313, 10)
        Me.btnAddContainer.Name = "btnAddContainer"
        Me.btnAddContainer.Size = New System.Drawing.Size(25, 22)
        Me.btnAddContainer.TabIndex = 11
        Me.btnAddContainer.UseVisualStyleBackColor = True
        '
        'containerIdLBL
        '
        Me.containerIdLBL.FormattingEnabled = True
        Me.containerIdLBL.Location = New System.Drawing.Point(137, 38)
        Me.containerIdLBL.Name = "containerIdLBL"
        Me.containerIdLBL.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.containerIdLBL.Size = New System.Drawing.Size(201, 95)
        Me.containerIdLBL.TabIndex = 29
        '
        'PurchaseAssignContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 186)
        Me.Controls.Add(Me.containerIdLBL)
        Me.Controls.Add(Me.btnAddContainer)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.containerCbx)
        Me.Controls.Add(Me.totalCBMtxt)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PurchaseAssignContainer"
        Me.Text = "Asignar Contenedor"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents totalCBMtxt As System.Windows.Forms.TextBox
    Friend WithEvents containerCbx As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents saveAssingContainerBtn As System.Windows.Forms.Button
    Friend WithEvents closeBtn As System.Windows.Forms.Button
    Friend WithEvents btnAddContainer As System.Windows.Forms.Button
    Friend WithEvents containerIdLBL As System.Windows.Forms.ListBox
End Class
