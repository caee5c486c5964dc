<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class scrNota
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(scrNota))
        Me.tbNota = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnGuardar = New System.Windows.Forms.ToolStripButton()
        Me.lblIdEmp = New System.Windows.Forms.Label()
        Me.lblMes = New System.Windows.Forms.Label()
        Me.lblAnio = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbNota
        '
        Me.tbNota.Location = New System.Drawing.Point(12, 41)
        Me.tbNota.Multiline = True
        Me.tbNota.Name = "tbNota"
        Me.tbNota.Size = New System.Drawing.Size(254, 106)
        Me.tbNota.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnGuardar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(278, 25)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnGuardar
        '
        Me.tsbtnGuardar.Image = CType(resources.GetObject("tsbtnGuardar.Image"), System.Drawing.Image)
        Me.tsbtnGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnGuardar.Name = "tsbtnGuardar"
        Me.tsbtnGuardar.Size = New System.Drawing.Size(69, 22)
        Me.tsbtnGuardar.Text = "Guardar"
        '
        'lblIdEmp
        '
        Me.lblIdEmp.AutoSize = True
        Me.lblIdEmp.Location = New System.Drawing.Point(12, 25)
        Me.lblIdEmp.Name = "lblIdEmp"
        Me.lblIdEmp.Size = New System.Drawing.Size(10, 13)
        Me.lblIdEmp.TabIndex = 9
        Me.lblIdEmp.Text = "-"
        Me.lblIdEmp.Visible = False
        '
        'lblMes
        '
        Me.lblMes.AutoSize = True
        Me.lblMes.Location = New System.Drawing.Point(37, 25)
        Me.lblMes.Name = "lblMes"
        Me.lblMes.Size = New System.Drawing.Size(10, 13)
        Me.lblMes.TabIndex = 10
        Me.lblMes.Text = "-"
        Me.lblMes.Visible = False
        '
        'lblAnio
        '
        Me.lblAnio.AutoSize = True
        Me.lblAnio.Location = New System.Drawing.Point(64, 25)
        Me.lblAnio.Name = "lblAnio"
        Me.lblAnio.Size = New System.Drawing.Size(10, 13)
        Me.lblAnio.TabIndex = 11
        Me.lblAnio.Text = "-"
        Me.lblAnio.Visible = False
        '
        'scrNota
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(278, 164)
        Me.Controls.Add(Me.lblAnio)
        Me.Controls.Add(Me.lblMes)
        Me.Controls.Add(Me.lblIdEmp)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.tbNota)
        Me.Name = "scrNota"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "scrNota"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbNota As TextBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsbtnGuardar As ToolStripButton
    Friend WithEvents lblIdEmp As Label
    Friend WithEvents lblMes As Label
    Friend WithEvents lblAnio As Label
End Class
