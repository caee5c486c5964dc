<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class scrAgregaEmp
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
        Me.cbEmp = New System.Windows.Forms.ComboBox()
        Me.lblNom = New System.Windows.Forms.Label()
        Me.lblUs = New System.Windows.Forms.Label()
        Me.lblEmp = New System.Windows.Forms.Label()
        Me.btnAgre = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbEmp
        '
        Me.cbEmp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbEmp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbEmp.FormattingEnabled = True
        Me.cbEmp.Location = New System.Drawing.Point(110, 38)
        Me.cbEmp.Name = "cbEmp"
        Me.cbEmp.Size = New System.Drawing.Size(451, 21)
        Me.cbEmp.Sorted = True
        Me.cbEmp.TabIndex = 0
        '
        'lblNom
        '
        Me.lblNom.AutoSize = True
        Me.lblNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNom.Location = New System.Drawing.Point(12, 36)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Size = New System.Drawing.Size(86, 22)
        Me.lblNom.TabIndex = 6
        Me.lblNom.Text = "Empresa:"
        '
        'lblUs
        '
        Me.lblUs.AutoSize = True
        Me.lblUs.Location = New System.Drawing.Point(490, 9)
        Me.lblUs.Name = "lblUs"
        Me.lblUs.Size = New System.Drawing.Size(13, 13)
        Me.lblUs.TabIndex = 7
        Me.lblUs.Text = "0"
        Me.lblUs.Visible = False
        '
        'lblEmp
        '
        Me.lblEmp.AutoSize = True
        Me.lblEmp.Location = New System.Drawing.Point(490, 22)
        Me.lblEmp.Name = "lblEmp"
        Me.lblEmp.Size = New System.Drawing.Size(13, 13)
        Me.lblEmp.TabIndex = 8
        Me.lblEmp.Text = "0"
        Me.lblEmp.Visible = False
        '
        'btnAgre
        '
        Me.btnAgre.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgre.Location = New System.Drawing.Point(241, 75)
        Me.btnAgre.Name = "btnAgre"
        Me.btnAgre.Size = New System.Drawing.Size(115, 35)
        Me.btnAgre.TabIndex = 13
        Me.btnAgre.Text = "Asignar"
        Me.btnAgre.UseVisualStyleBackColor = True
        '
        'scrAgregaEmp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(573, 122)
        Me.Controls.Add(Me.btnAgre)
        Me.Controls.Add(Me.lblUs)
        Me.Controls.Add(Me.lblNom)
        Me.Controls.Add(Me.cbEmp)
        Me.Controls.Add(Me.lblEmp)
        Me.Name = "scrAgregaEmp"
        Me.Text = "scrAgregaEmp"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbEmp As ComboBox
    Friend WithEvents lblNom As Label
    Friend WithEvents lblUs As Label
    Friend WithEvents lblEmp As Label
    Friend WithEvents btnAgre As Button
End Class
