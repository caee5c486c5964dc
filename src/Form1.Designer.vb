<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvEmpresas = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.estattus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._Notas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsBalanza = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BalanzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbIP = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NuevaIPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbContador = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NuevoContadorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvConfigEmpresa = New System.Windows.Forms.DataGridView()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbEmpresa = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnAgre = New System.Windows.Forms.Button()
        Me.tbCorreo = New System.Windows.Forms.TextBox()
        Me.tbContraseña = New System.Windows.Forms.TextBox()
        Me.tbNom = New System.Windows.Forms.TextBox()
        Me.lblCorr = New System.Windows.Forms.Label()
        Me.lblCon = New System.Windows.Forms.Label()
        Me.lblNom = New System.Windows.Forms.Label()
        Me.dgvListUsuarios = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Contraseña = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Correo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsignarEmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnBusqueda = New System.Windows.Forms.ToolStripButton()
        Me.tscbBusqueda = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscbBase = New System.Windows.Forms.ToolStripComboBox()
        Me.btnInforme = New System.Windows.Forms.ToolStripButton()
        Me.CatalogoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvEmpresas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsBalanza.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.dgvConfigEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvListUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 26)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(844, 439)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvEmpresas)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(836, 413)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Listado Empresas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvEmpresas
        '
        Me.dgvEmpresas.AllowUserToAddRows = False
        Me.dgvEmpresas.AllowUserToDeleteRows = False
        Me.dgvEmpresas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvEmpresas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEmpresas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.estattus, Me._Notas})
        Me.dgvEmpresas.ContextMenuStrip = Me.cmsBalanza
        Me.dgvEmpresas.Location = New System.Drawing.Point(6, 6)
        Me.dgvEmpresas.Name = "dgvEmpresas"
        Me.dgvEmpresas.ReadOnly = True
        Me.dgvEmpresas.Size = New System.Drawing.Size(827, 401)
        Me.dgvEmpresas.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "Empresa"
        Me.Column1.MinimumWidth = 100
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Base"
        Me.Column2.MinimumWidth = 50
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 50
        '
        'Column3
        '
        Me.Column3.HeaderText = "Contador"
        Me.Column3.MinimumWidth = 50
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 50
        '
        'Column4
        '
        Me.Column4.HeaderText = "Contacto"
        Me.Column4.MinimumWidth = 100
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.HeaderText = "Telefono"
        Me.Column5.MinimumWidth = 100
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.HeaderText = "Correo"
        Me.Column6.MinimumWidth = 100
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'estattus
        '
        Me.estattus.HeaderText = "Estatus"
        Me.estattus.MinimumWidth = 50
        Me.estattus.Name = "estattus"
        Me.estattus.ReadOnly = True
        Me.estattus.Width = 50
        '
        '_Notas
        '
        Me._Notas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me._Notas.HeaderText = "Notas"
        Me._Notas.MinimumWidth = 100
        Me._Notas.Name = "_Notas"
        Me._Notas.ReadOnly = True
        '
        'cmsBalanza
        '
        Me.cmsBalanza.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BalanzaToolStripMenuItem, Me.CatalogoToolStripMenuItem})
        Me.cmsBalanza.Name = "cmsBalanza"
        Me.cmsBalanza.Size = New System.Drawing.Size(181, 70)
        '
        'BalanzaToolStripMenuItem
        '
        Me.BalanzaToolStripMenuItem.Name = "BalanzaToolStripMenuItem"
        Me.BalanzaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BalanzaToolStripMenuItem.Text = "Balanza"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnGuardar)
        Me.TabPage2.Controls.Add(Me.btnAgregar)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.cbIP)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.cbContador)
        Me.TabPage2.Controls.Add(Me.dgvConfigEmpresa)
        Me.TabPage2.Controls.Add(Me.cbEmpresa)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(836, 413)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Datos Contador"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.Location = New System.Drawing.Point(714, 372)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(115, 35)
        Me.btnGuardar.TabIndex = 8
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnAgregar
        '
        Me.btnAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregar.Location = New System.Drawing.Point(714, 115)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(115, 35)
        Me.btnAgregar.TabIndex = 7
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(668, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 22)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "IP:"
        '
        'cbIP
        '
        Me.cbIP.ContextMenuStrip = Me.ContextMenuStrip2
        Me.cbIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbIP.FormattingEnabled = True
        Me.cbIP.Location = New System.Drawing.Point(583, 57)
        Me.cbIP.Name = "cbIP"
        Me.cbIP.Size = New System.Drawing.Size(185, 28)
        Me.cbIP.TabIndex = 5
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevaIPToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(122, 26)
        '
        'NuevaIPToolStripMenuItem
        '
        Me.NuevaIPToolStripMenuItem.Name = "NuevaIPToolStripMenuItem"
        Me.NuevaIPToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.NuevaIPToolStripMenuItem.Text = "Nueva IP"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(90, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 22)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Empresa:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(375, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 22)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Contador:"
        '
        'cbContador
        '
        Me.cbContador.ContextMenuStrip = Me.ContextMenuStrip1
        Me.cbContador.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbContador.FormattingEnabled = True
        Me.cbContador.Location = New System.Drawing.Point(324, 57)
        Me.cbContador.Name = "cbContador"
        Me.cbContador.Size = New System.Drawing.Size(185, 28)
        Me.cbContador.TabIndex = 2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoContadorToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(163, 26)
        '
        'NuevoContadorToolStripMenuItem
        '
        Me.NuevoContadorToolStripMenuItem.Name = "NuevoContadorToolStripMenuItem"
        Me.NuevoContadorToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.NuevoContadorToolStripMenuItem.Text = "Nuevo Contador"
        '
        'dgvConfigEmpresa
        '
        Me.dgvConfigEmpresa.AllowUserToAddRows = False
        Me.dgvConfigEmpresa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvConfigEmpresa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConfigEmpresa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column8, Me.Column9})
        Me.dgvConfigEmpresa.Location = New System.Drawing.Point(6, 159)
        Me.dgvConfigEmpresa.Name = "dgvConfigEmpresa"
        Me.dgvConfigEmpresa.Size = New System.Drawing.Size(824, 203)
        Me.dgvConfigEmpresa.TabIndex = 1
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column7.HeaderText = "Empresa"
        Me.Column7.Name = "Column7"
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column8.HeaderText = "Contador"
        Me.Column8.Name = "Column8"
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column9.HeaderText = "IP"
        Me.Column9.Name = "Column9"
        '
        'cbEmpresa
        '
        Me.cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEmpresa.FormattingEnabled = True
        Me.cbEmpresa.Location = New System.Drawing.Point(39, 57)
        Me.cbEmpresa.Name = "cbEmpresa"
        Me.cbEmpresa.Size = New System.Drawing.Size(185, 28)
        Me.cbEmpresa.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnAgre)
        Me.TabPage3.Controls.Add(Me.tbCorreo)
        Me.TabPage3.Controls.Add(Me.tbContraseña)
        Me.TabPage3.Controls.Add(Me.tbNom)
        Me.TabPage3.Controls.Add(Me.lblCorr)
        Me.TabPage3.Controls.Add(Me.lblCon)
        Me.TabPage3.Controls.Add(Me.lblNom)
        Me.TabPage3.Controls.Add(Me.dgvListUsuarios)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(836, 413)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Datos Empresas"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnAgre
        '
        Me.btnAgre.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgre.Location = New System.Drawing.Point(492, 75)
        Me.btnAgre.Name = "btnAgre"
        Me.btnAgre.Size = New System.Drawing.Size(115, 35)
        Me.btnAgre.TabIndex = 12
        Me.btnAgre.Text = "Agregar"
        Me.btnAgre.UseVisualStyleBackColor = True
        '
        'tbCorreo
        '
        Me.tbCorreo.Location = New System.Drawing.Point(136, 82)
        Me.tbCorreo.Name = "tbCorreo"
        Me.tbCorreo.Size = New System.Drawing.Size(162, 20)
        Me.tbCorreo.TabIndex = 10
        '
        'tbContraseña
        '
        Me.tbContraseña.Location = New System.Drawing.Point(445, 32)
        Me.tbContraseña.Name = "tbContraseña"
        Me.tbContraseña.Size = New System.Drawing.Size(162, 20)
        Me.tbContraseña.TabIndex = 9
        '
        'tbNom
        '
        Me.tbNom.Location = New System.Drawing.Point(137, 32)
        Me.tbNom.Name = "tbNom"
        Me.tbNom.Size = New System.Drawing.Size(162, 20)
        Me.tbNom.TabIndex = 8
        '
        'lblCorr
        '
        Me.lblCorr.AutoSize = True
        Me.lblCorr.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorr.Location = New System.Drawing.Point(22, 82)
        Me.lblCorr.Name = "lblCorr"
        Me.lblCorr.Size = New System.Drawing.Size(70, 22)
        Me.lblCorr.TabIndex = 7
        Me.lblCorr.Text = "Correo:"
        '
        'lblCon
        '
        Me.lblCon.AutoSize = True
        Me.lblCon.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCon.Location = New System.Drawing.Point(331, 30)
        Me.lblCon.Name = "lblCon"
        Me.lblCon.Size = New System.Drawing.Size(108, 22)
        Me.lblCon.TabIndex = 6
        Me.lblCon.Text = "Contraseña:"
        '
        'lblNom
        '
        Me.lblNom.AutoSize = True
        Me.lblNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNom.Location = New System.Drawing.Point(22, 30)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Size = New System.Drawing.Size(78, 22)
        Me.lblNom.TabIndex = 5
        Me.lblNom.Text = "Nombre:"
        '
        'dgvListUsuarios
        '
        Me.dgvListUsuarios.AllowUserToAddRows = False
        Me.dgvListUsuarios.AllowUserToDeleteRows = False
        Me.dgvListUsuarios.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvListUsuarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvListUsuarios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Nombre, Me.Contraseña, Me.Correo})
        Me.dgvListUsuarios.ContextMenuStrip = Me.ContextMenuStrip3
        Me.dgvListUsuarios.Location = New System.Drawing.Point(3, 142)
        Me.dgvListUsuarios.Name = "dgvListUsuarios"
        Me.dgvListUsuarios.ReadOnly = True
        Me.dgvListUsuarios.Size = New System.Drawing.Size(830, 294)
        Me.dgvListUsuarios.TabIndex = 0
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'Nombre
        '
        Me.Nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nombre.HeaderText = "Nombre"
        Me.Nombre.Name = "Nombre"
        Me.Nombre.ReadOnly = True
        '
        'Contraseña
        '
        Me.Contraseña.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Contraseña.HeaderText = "Contraseña"
        Me.Contraseña.Name = "Contraseña"
        Me.Contraseña.ReadOnly = True
        '
        'Correo
        '
        Me.Correo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Correo.HeaderText = "Correo"
        Me.Correo.Name = "Correo"
        Me.Correo.ReadOnly = True
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarToolStripMenuItem, Me.AsignarEmpresaToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(163, 48)
        '
        'EliminarToolStripMenuItem
        '
        Me.EliminarToolStripMenuItem.Name = "EliminarToolStripMenuItem"
        Me.EliminarToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.EliminarToolStripMenuItem.Text = "Eliminar"
        '
        'AsignarEmpresaToolStripMenuItem
        '
        Me.AsignarEmpresaToolStripMenuItem.Name = "AsignarEmpresaToolStripMenuItem"
        Me.AsignarEmpresaToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.AsignarEmpresaToolStripMenuItem.Text = "Asignar Empresa"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnBusqueda, Me.tscbBusqueda, Me.ToolStripSeparator1, Me.tscbBase, Me.btnInforme})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(868, 25)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnBusqueda
        '
        Me.tsbtnBusqueda.Image = CType(resources.GetObject("tsbtnBusqueda.Image"), System.Drawing.Image)
        Me.tsbtnBusqueda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnBusqueda.Name = "tsbtnBusqueda"
        Me.tsbtnBusqueda.Size = New System.Drawing.Size(62, 22)
        Me.tsbtnBusqueda.Text = "Buscar"
        '
        'tscbBusqueda
        '
        Me.tscbBusqueda.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.tscbBusqueda.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.tscbBusqueda.Name = "tscbBusqueda"
        Me.tscbBusqueda.Size = New System.Drawing.Size(121, 25)
        Me.tscbBusqueda.Sorted = True
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tscbBase
        '
        Me.tscbBase.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.tscbBase.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.tscbBase.Name = "tscbBase"
        Me.tscbBase.Size = New System.Drawing.Size(121, 25)
        Me.tscbBase.Sorted = True
        '
        'btnInforme
        '
        Me.btnInforme.Image = CType(resources.GetObject("btnInforme.Image"), System.Drawing.Image)
        Me.btnInforme.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInforme.Name = "btnInforme"
        Me.btnInforme.Size = New System.Drawing.Size(78, 22)
        Me.btnInforme.Text = "INFORME"
        '
        'CatalogoToolStripMenuItem
        '
        Me.CatalogoToolStripMenuItem.Name = "CatalogoToolStripMenuItem"
        Me.CatalogoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CatalogoToolStripMenuItem.Text = "Catalogo"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 469)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form1"
        Me.Text = "CobrosGO"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvEmpresas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsBalanza.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.dgvConfigEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.dgvListUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents dgvEmpresas As DataGridView
    Friend WithEvents cbEmpresa As ComboBox
    Friend WithEvents cbContador As ComboBox
    Friend WithEvents dgvConfigEmpresa As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents NuevoContadorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label3 As Label
    Friend WithEvents cbIP As ComboBox
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents NuevaIPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnAgregar As Button
    Friend WithEvents btnGuardar As Button
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents btnAgre As Button
    Friend WithEvents tbCorreo As TextBox
    Friend WithEvents tbContraseña As TextBox
    Friend WithEvents tbNom As TextBox
    Friend WithEvents lblCorr As Label
    Friend WithEvents lblCon As Label
    Friend WithEvents lblNom As Label
    Friend WithEvents dgvListUsuarios As DataGridView
    Friend WithEvents ContextMenuStrip3 As ContextMenuStrip
    Friend WithEvents EliminarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Nombre As DataGridViewTextBoxColumn
    Friend WithEvents Contraseña As DataGridViewTextBoxColumn
    Friend WithEvents Correo As DataGridViewTextBoxColumn
    Friend WithEvents AsignarEmpresaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsbtnBusqueda As ToolStripButton
    Friend WithEvents tscbBusqueda As ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tscbBase As ToolStripComboBox
    Friend WithEvents btnInforme As ToolStripButton
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents estattus As DataGridViewTextBoxColumn
    Friend WithEvents _Notas As DataGridViewTextBoxColumn
    Friend WithEvents cmsBalanza As ContextMenuStrip
    Friend WithEvents BalanzaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CatalogoToolStripMenuItem As ToolStripMenuItem
End Class
