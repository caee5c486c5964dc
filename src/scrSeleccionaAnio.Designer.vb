<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class scrSeleccionaAnio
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
        Me.cbAnio = New System.Windows.Forms.ComboBox()
        Me.cbTipoen = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.lblBase = New System.Windows.Forms.Label()
        Me.dgvSum = New System.Windows.Forms.DataGridView()
        Me.Cuen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cuentas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.car = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ab = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.igual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CargoMes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AbonoMes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CargoFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AbonoFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.res = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nombre1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cuentasat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.longitud = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naturaleza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbltipo = New System.Windows.Forms.Label()
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Symbol", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Año:"
        '
        'cbAnio
        '
        Me.cbAnio.Font = New System.Drawing.Font("Segoe UI Symbol", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAnio.FormattingEnabled = True
        Me.cbAnio.Items.AddRange(New Object() {"2015", "2016", "2017", "2018", "2019", "2020"})
        Me.cbAnio.Location = New System.Drawing.Point(72, 22)
        Me.cbAnio.Name = "cbAnio"
        Me.cbAnio.Size = New System.Drawing.Size(158, 33)
        Me.cbAnio.TabIndex = 1
        '
        'cbTipoen
        '
        Me.cbTipoen.Font = New System.Drawing.Font("Segoe UI Symbol", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoen.FormattingEnabled = True
        Me.cbTipoen.Items.AddRange(New Object() {"N", "C"})
        Me.cbTipoen.Location = New System.Drawing.Point(162, 78)
        Me.cbTipoen.Name = "cbTipoen"
        Me.cbTipoen.Size = New System.Drawing.Size(68, 33)
        Me.cbTipoen.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Symbol", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 25)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Tipo de Envio:"
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Segoe UI Symbol", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(72, 159)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(97, 36)
        Me.btnAceptar.TabIndex = 4
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'lblBase
        '
        Me.lblBase.AutoSize = True
        Me.lblBase.Font = New System.Drawing.Font("Segoe UI Symbol", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBase.Location = New System.Drawing.Point(12, 9)
        Me.lblBase.Name = "lblBase"
        Me.lblBase.Size = New System.Drawing.Size(21, 25)
        Me.lblBase.TabIndex = 5
        Me.lblBase.Text = "-"
        Me.lblBase.Visible = False
        '
        'dgvSum
        '
        Me.dgvSum.AllowUserToAddRows = False
        Me.dgvSum.AllowUserToDeleteRows = False
        Me.dgvSum.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cuen, Me.Cuentas, Me.nombre, Me.car, Me.ab, Me.igual, Me.CargoMes, Me.AbonoMes, Me.CargoFinal, Me.AbonoFinal, Me.res})
        Me.dgvSum.Location = New System.Drawing.Point(12, 219)
        Me.dgvSum.Name = "dgvSum"
        Me.dgvSum.ReadOnly = True
        Me.dgvSum.Size = New System.Drawing.Size(213, 0)
        Me.dgvSum.TabIndex = 70
        Me.dgvSum.Visible = False
        '
        'Cuen
        '
        Me.Cuen.HeaderText = "Cuenta"
        Me.Cuen.Name = "Cuen"
        Me.Cuen.ReadOnly = True
        '
        'Cuentas
        '
        Me.Cuentas.HeaderText = "Cuenta"
        Me.Cuentas.Name = "Cuentas"
        Me.Cuentas.ReadOnly = True
        '
        'nombre
        '
        Me.nombre.HeaderText = "nombre"
        Me.nombre.Name = "nombre"
        Me.nombre.ReadOnly = True
        '
        'car
        '
        Me.car.HeaderText = "Cargos"
        Me.car.Name = "car"
        Me.car.ReadOnly = True
        '
        'ab
        '
        Me.ab.HeaderText = "Abonos"
        Me.ab.Name = "ab"
        Me.ab.ReadOnly = True
        '
        'igual
        '
        Me.igual.HeaderText = "igual"
        Me.igual.Name = "igual"
        Me.igual.ReadOnly = True
        '
        'CargoMes
        '
        Me.CargoMes.HeaderText = "Cargo Mes"
        Me.CargoMes.Name = "CargoMes"
        Me.CargoMes.ReadOnly = True
        '
        'AbonoMes
        '
        Me.AbonoMes.HeaderText = "Abono Mes"
        Me.AbonoMes.Name = "AbonoMes"
        Me.AbonoMes.ReadOnly = True
        '
        'CargoFinal
        '
        Me.CargoFinal.HeaderText = "Cargo Final"
        Me.CargoFinal.Name = "CargoFinal"
        Me.CargoFinal.ReadOnly = True
        '
        'AbonoFinal
        '
        Me.AbonoFinal.HeaderText = "Abono Fina"
        Me.AbonoFinal.Name = "AbonoFinal"
        Me.AbonoFinal.ReadOnly = True
        '
        'res
        '
        Me.res.HeaderText = "Resultado Final"
        Me.res.Name = "res"
        Me.res.ReadOnly = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.numero, Me.nombre1, Me.cuentasat, Me.longitud, Me.naturaleza})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 210)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(38, 0)
        Me.DataGridView1.TabIndex = 71
        Me.DataGridView1.Visible = False
        '
        'numero
        '
        Me.numero.HeaderText = "numero"
        Me.numero.Name = "numero"
        Me.numero.ReadOnly = True
        '
        'nombre1
        '
        Me.nombre1.HeaderText = "nombre"
        Me.nombre1.Name = "nombre1"
        Me.nombre1.ReadOnly = True
        '
        'cuentasat
        '
        Me.cuentasat.HeaderText = "cuentasat"
        Me.cuentasat.Name = "cuentasat"
        Me.cuentasat.ReadOnly = True
        '
        'longitud
        '
        Me.longitud.HeaderText = "longotud"
        Me.longitud.Name = "longitud"
        Me.longitud.ReadOnly = True
        '
        'naturaleza
        '
        Me.naturaleza.HeaderText = "naturaleza"
        Me.naturaleza.Name = "naturaleza"
        Me.naturaleza.ReadOnly = True
        '
        'lbltipo
        '
        Me.lbltipo.AutoSize = True
        Me.lbltipo.Font = New System.Drawing.Font("Segoe UI Symbol", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipo.Location = New System.Drawing.Point(45, 9)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(21, 25)
        Me.lbltipo.TabIndex = 72
        Me.lbltipo.Text = "-"
        Me.lbltipo.Visible = False
        '
        'scrSeleccionaAnio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(246, 205)
        Me.Controls.Add(Me.lbltipo)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.dgvSum)
        Me.Controls.Add(Me.lblBase)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.cbTipoen)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbAnio)
        Me.Controls.Add(Me.Label1)
        Me.Name = "scrSeleccionaAnio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selecciona Año"
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents cbAnio As ComboBox
    Friend WithEvents cbTipoen As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnAceptar As Button
    Friend WithEvents lblBase As Label
    Friend WithEvents dgvSum As DataGridView
    Friend WithEvents Cuen As DataGridViewTextBoxColumn
    Friend WithEvents Cuentas As DataGridViewTextBoxColumn
    Friend WithEvents nombre As DataGridViewTextBoxColumn
    Friend WithEvents car As DataGridViewTextBoxColumn
    Friend WithEvents ab As DataGridViewTextBoxColumn
    Friend WithEvents igual As DataGridViewTextBoxColumn
    Friend WithEvents CargoMes As DataGridViewTextBoxColumn
    Friend WithEvents AbonoMes As DataGridViewTextBoxColumn
    Friend WithEvents CargoFinal As DataGridViewTextBoxColumn
    Friend WithEvents AbonoFinal As DataGridViewTextBoxColumn
    Friend WithEvents res As DataGridViewTextBoxColumn
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents numero As DataGridViewTextBoxColumn
    Friend WithEvents nombre1 As DataGridViewTextBoxColumn
    Friend WithEvents cuentasat As DataGridViewTextBoxColumn
    Friend WithEvents longitud As DataGridViewTextBoxColumn
    Friend WithEvents naturaleza As DataGridViewTextBoxColumn
    Friend WithEvents lbltipo As Label
End Class
