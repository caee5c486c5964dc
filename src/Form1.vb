Imports MySql.Data.MySqlClient
Imports FirebirdSql.Data.FirebirdClient

Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim cmdfb As FbCommand
        Dim readerfb As FbDataReader
        Dim base As String
        Dim ban1 As Boolean = False
        ' The literal "N/A" serves as the empty marker for these two boxes. btnAgre_Click rejects
        ' a password still equal to it, and it is put back after each insert. tbNom gets no marker
        ' here.
        tbContraseña.Text = "N/A"
        tbCorreo.Text = "N/A"
        ' Only emptied here. It is refilled further down from the same MySQL rows that feed
        ' dgvEmpresas, so its items match the base column of the grid at startup.
        tscbBase.Items.Clear()
        'PRIMERO HAREMOS UN CICLO QUE VALLA GENERANDO LAS QUERYS PARA VALIDAR QUE EXISTAN LAS DB EN LAS EMPRESAS
        'TAMBIEN PARA LLENAR EL COMBO DE LAS BASES
        Try
            'variable ruta, definida
            conexion_Globalfb()
            ' Form1_Load does not assign ruta before opening the Firebird connection. The search,
            ' save and base-selection handlers set it to the fixed CONFIG.FDB path first.
            _conexionfb.Open()
            cmdfb = New FbCommand("select * from empresas;", _conexionfb)
            ' readerfb stays open for the whole loop. A separate MySQL connection is opened and
            ' closed for each company meanwhile, so both connections are live at the same time.
            readerfb = cmdfb.ExecuteReader
            While readerfb.Read

                ' Ordinal 1 is the second column of the empresas row. It is used as the database
                ' base name and matched against empresa.base in MySQL.
                base = readerfb.GetString(1)

                Try
                    Conexion_Global()
                    _conexion.Open()
                    ' The first pass only tests existence: ban1 turns True when MySQL has at least
                    ' one empresa row with this base. Bases that exist only in Firebird never
                    ' reach the grid.
                    cmd = New MySqlCommand("select * from empresa where base = @base", _conexion)
                    cmd.Parameters.AddWithValue("@base", base)
                    reader = cmd.ExecuteReader
                    While reader.Read

                        ban1 = True

                    End While

                Catch ex As MySqlException
                    ' A MySqlException is handled here for this one base, so the outer Firebird
                    ' loop goes on with the next company instead of stopping.
                    MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()

                ' The second pass reads the same rows again to add them. A base matched by two
                ' empresa rows adds two grid rows and two combo items.
                If ban1 = True Then
                    Try
                        Conexion_Global()
                        _conexion.Open()
                        cmd = New MySqlCommand("select * from empresa where base = @base", _conexion)
                        cmd.Parameters.AddWithValue("@base", base)
                        reader = cmd.ExecuteReader
                        While reader.Read

                            ' Columns 0 and 1 of dgvEmpresas hold nombre_e and base. Every later
                            ' lookup in this class reads the base from Cells(1) by position, so
                            ' the column order must stay as it is.
                            dgvEmpresas.Rows.Add(reader.GetString("nombre_e"), reader.GetString("base"))
                            tscbBase.Items.Add(reader.GetString("base"))
                        End While

                    Catch ex As MySqlException
                        MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        cerrar()
                    End Try
                    _conexion.Close()


                End If

                ' Reset for each company, so one match does not let the next base through.
                ban1 = False

            End While
            readerfb.Close()

        Catch ex As Exception
            ' Any exception raised on the Firebird side ends the whole loop, as does one inside
            ' the loop that is not a MySqlException. The rows added before that point stay in the
            ' grid.
            MsgBox("ERROR AL HACER LA CONSULTA doctos_co")
        End Try
        _conexionfb.Close()

        'AQUI PROCEDEMOS PARA LLENAR LOS CONTADORES DE LAS EMPRESAS
        Dim cmd1 As MySqlCommand
        Dim reader1 As MySqlDataReader
        Dim bas As String

        ' One query per grid row writes the accountant name into Cells(2). If a base is linked to
        ' several accountants, each read overwrites the cell, so the last row returned wins. A row
        ' with no link keeps an empty cell.
        For Each rows As DataGridViewRow In dgvEmpresas.Rows
            Try
                Conexion_Global()
                _conexion.Open()
                cmd1 = New MySqlCommand("select con.nombre from contador con join empresa_contador emp on con.d_contador = emp.id_contador join empresa em on emp.id_empresa = em.id_empresa where em.base= @base", _conexion)
                ' Cells(1).Value must be non-empty here; a grid row without a base value would
                ' fail on ToString before the query runs.
                cmd1.Parameters.AddWithValue("@base", rows.Cells(1).Value.ToString)
                reader1 = cmd1.ExecuteReader
                While reader1.Read
                    rows.Cells(2).Value = reader1.GetString("nombre")

                End While
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()

        Next

        'LLENADO DEL COMBO BOX DE EMPRESAS
        'VALIDAMOS QUE LA EMPRESA NO HALLA SIDO ASIGNADA YA ADEMAS.

        For Each rows As DataGridViewRow In dgvEmpresas.Rows
            'con estos pasos se obtiene
            ' bases de datos relacionadas a empresas que no se
            ' les ha asignado contador.
            bas = rows.Cells(1).Value.ToString
            ' Declared inside the loop body with an initial value, so it starts False for each
            ' grid row.
            Dim tieneContador As Boolean = False
            Try
                Conexion_Global()
                _conexion.Open()
                cmd1 = New MySqlCommand("select * from empresa_contador em join empresa e on em.id_empresa = e.id_empresa where e.base = @base", _conexion)
                cmd1.Parameters.AddWithValue("@base", bas)
                reader1 = cmd1.ExecuteReader
                ' Any empresa_contador row for this base marks it as already assigned. Only bases
                ' with none are offered in cbEmpresa, the list btnAgregar_Click draws from.
                While reader1.Read


                    tieneContador = True

                End While
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()
            ' The Then branch is empty: an assigned base is simply left out of the combo.
            If tieneContador = True Then
            Else
                cbEmpresa.Items.Add(bas)
            End If

            tieneContador = False
        Next

        'LLENADO DEL COMBO BOX DE LOS CONTADORES Y EL COMBO BOX DE LAS IPS

        Dim registros As Boolean = False
        Try
            Conexion_Global()
            _conexion.Open()
            ' This first query only decides whether the contador table has rows. The second query,
            ' guarded by that flag, loads the names into cbContador.
            cmd1 = New MySqlCommand("select * from contador", _conexion)
            reader1 = cmd1.ExecuteReader
            While reader1.Read

                registros = True

            End While
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()

        If registros = True Then
            Try
                Conexion_Global()
                _conexion.Open()
                cmd1 = New MySqlCommand("select * from contador", _conexion)
                reader1 = cmd1.ExecuteReader
                While reader1.Read
                    cbContador.Items.Add(reader1.GetString("nombre"))
                End While
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()
        End If

        'LOS IPS
        Try
            Conexion_Global()
            _conexion.Open()
            cmd1 = New MySqlCommand("select * from ip", _conexion)
            reader1 = cmd1.ExecuteReader
            While reader1.Read

                ' registros is not set back to False before this query. It ends True if either the
                ' contador or the ip table returned a row, and the fill below then adds whatever
                ' ip rows exist.
                registros = True

            End While
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()

        If registros = True Then
            Try
                Conexion_Global()
                _conexion.Open()
                cmd1 = New MySqlCommand("select * from ip", _conexion)
                reader1 = cmd1.ExecuteReader
                While reader1.Read
                    ' cbIP holds the ip text itself. btnGuardar_Click later turns that text back
                    ' into id_ip with a lookup on the same column.
                    cbIP.Items.Add(reader1.GetString("ip"))
                End While
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()
        End If

        'AQUI MANDAMOS A DIBUJAR LOS DATOS EN EL DATA GRID VIEW 
        Try
            Conexion_Global()
            _conexion.Open()
            ' The four columns fill dgvListUsuarios in this order, so Cells(0) is id_ususario and
            ' Cells(1) is nombre. The delete and assign-company handlers read both by position.
            cmd = New MySqlCommand("select id_ususario, nombre, contra, correo from usuarios", _conexion)
            reader = cmd.ExecuteReader
            While reader.Read
                dgvListUsuarios.Rows.Add(reader.GetString("id_ususario"), reader.GetString("nombre"), reader.GetString("contra"), reader.GetString("correo"))

            End While
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()

        'LLENADODA DE EL COMBO BOX DE BUSQUEDA
        'EN CLIC AL BOTON TODOS
        tscbBusqueda.Items.Add("-Todos-")
        tscbBusqueda.SelectedIndex = 0
        'POR NOMBRE
        Try
            Conexion_Global()
            _conexion.Open()
            ' Sorted by name so the filter list is alphabetical. Within this class these items are
            ' added only here, at load.
            cmd = New MySqlCommand("select * from contador order by nombre asc", _conexion)
            reader = cmd.ExecuteReader
            While reader.Read
                tscbBusqueda.Items.Add(reader.GetString("nombre"))
            End While
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()

    End Sub

    Private Sub tsbtnBusqueda_Click(sender As Object, e As EventArgs) Handles tsbtnBusqueda.Click

        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim cmdfb As FbCommand
        Dim readerfb As FbDataReader
        Dim base As String
        Dim ban1 As Boolean = False
        ' Set before conexion_Globalfb() runs, so the company list below comes from the fixed
        ' CONFIG.FDB file. The double-click, Balanza and Catalogo handlers point ruta at a single
        ' company file instead.
        ruta = "C:/Microsip datos/System/CONFIG.FDB"

        If tscbBusqueda.Text = "-Todos-" Then
            ' Cleared first so repeated searches do not stack rows. Unlike Form1_Load, this path
            ' never touches tscbBase.
            dgvEmpresas.Rows.Clear()
            'PRIMERO HAREMOS UN CICLO QUE VALLA GENERANDO LAS QUERYS PARA VALIDAR QUE EXISTAN LAS DB EN LAS EMPRESAS

            Try
                'variable ruta, definida
                conexion_Globalfb()
                _conexionfb.Open()
                cmdfb = New FbCommand("select * from empresas;", _conexionfb)
                readerfb = cmdfb.ExecuteReader
                While readerfb.Read

                    ' Same ordinal-1 base column as in Form1_Load, matched against empresa.base in
                    ' the two queries that follow.
                    base = readerfb.GetString(1)

                    Try
                        Conexion_Global()
                        _conexion.Open()
                        cmd = New MySqlCommand("select * from empresa where base = @base", _conexion)
                        cmd.Parameters.AddWithValue("@base", base)
                        reader = cmd.ExecuteReader
                        While reader.Read

                            ban1 = True

                        End While

                    Catch ex As MySqlException
                        MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        cerrar()
                    End Try
                    _conexion.Close()

                    ' Same existence check then fill as at load: a base appears once per matching
                    ' empresa row, and ban1 is reset after each company.
                    If ban1 = True Then
                        Try
                            Conexion_Global()
                            _conexion.Open()
                            cmd = New MySqlCommand("select * from empresa where base = @base", _conexion)
                            cmd.Parameters.AddWithValue("@base", base)
                            reader = cmd.ExecuteReader
                            While reader.Read

                                dgvEmpresas.Rows.Add(reader.GetString("nombre_e"), reader.GetString("base"))

                            End While

                        Catch ex As MySqlException
                            MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Finally
                            cerrar()
                        End Try
                        _conexion.Close()


                    End If

                    ban1 = False

                End While
                readerfb.Close()
            Catch ex As Exception
                MsgBox("ERROR AL HACER LA CONSULTA doctos_co")
            End Try
            _conexionfb.Close()


            'AQUI PROCEDEMOS PARA LLENAR EL DGVS DE LAS EMPRESAS

            Dim cmd1 As MySqlCommand
            Dim reader1 As MySqlDataReader

            ' Three queries per row fill the remaining columns: 2 accountant, 3 contact name, 4
            ' phone, 5 email, 6 status, 7 note. Each of them writes Cells(6), so the value left is
            ' the estatus from the last query that returned a row.
            For Each rows As DataGridViewRow In dgvEmpresas.Rows
                Try
                    Conexion_Global()
                    _conexion.Open()
                    ' Only companies with an empresa_contador link return a row here. The others
                    ' keep Cells(2) empty, and their status comes from the later queries.
                    cmd1 = New MySqlCommand("select con.nombre, em.estatus from contador con join empresa_contador emp on con.d_contador = emp.id_contador join empresa em on emp.id_empresa = em.id_empresa where em.base= @base", _conexion)
                    cmd1.Parameters.AddWithValue("@base", rows.Cells(1).Value.ToString)
                    reader1 = cmd1.ExecuteReader
                    While reader1.Read
                        rows.Cells(2).Value = reader1.GetString("nombre")
                        rows.Cells(6).Value = reader1.GetString("estatus")
                    End While
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()

                Try
                    Conexion_Global()
                    _conexion.Open()
                    ' The contact name is aliased nom and read by that alias. With several
                    ' contacts for one company, each read overwrites columns 3 to 6, so the last
                    ' contact returned is shown.
                    cmd1 = New MySqlCommand("select empcon.nombre as nom, empcon.telefono, empcon.correo, emp.estatus from empresa emp join empresa_contacto empcon on empcon.id_empresa = emp.id_empresa where emp.base = @base", _conexion)
                    cmd1.Parameters.AddWithValue("@base", rows.Cells(1).Value.ToString)
                    reader1 = cmd1.ExecuteReader
                    While reader1.Read

                        rows.Cells(3).Value = reader1.GetString("nom")
                        rows.Cells(4).Value = reader1.GetString("telefono")
                        rows.Cells(5).Value = reader1.GetString("correo")
                        rows.Cells(6).Value = reader1.GetString("estatus")

                    End While
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()

                'PARA LA NOTA
                Try
                    Conexion_Global()
                    _conexion.Open()
                    ' Runs for every company, with or without an accountant or contact, so every
                    ' row gets at least its status from empresa.
                    cmd1 = New MySqlCommand("select * from empresa where base= @base", _conexion)
                    cmd1.Parameters.AddWithValue("@base", rows.Cells(1).Value.ToString)
                    reader1 = cmd1.ExecuteReader
                    While reader1.Read
                        rows.Cells(6).Value = reader1.GetString("estatus")
                        ' GetString throws when nota is NULL. This inner Try leaves an empty note
                        ' instead of letting the exception end the row loop.
                        Try
                            rows.Cells(7).Value = reader1.GetString("nota")
                        Catch ex As Exception
                            rows.Cells(7).Value = ""
                        End Try

                    End While
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()

            Next

        Else


            ' Filter branch: companies come straight from the MySQL links, without the Firebird
            ' list. A linked company missing from the Firebird empresas table still appears here.
            dgvEmpresas.Rows.Clear()

            Dim cmd1 As MySqlCommand
            Dim reader1 As MySqlDataReader

            Try
                Conexion_Global()
                _conexion.Open()
                ' Matches the accountant name exactly as typed or picked in the combo. Text with
                ' no matching contador row leaves the grid empty.
                cmd1 = New MySqlCommand("select * from empresa_contador empc join contador cont on cont.d_contador = empc.id_contador join empresa emp on emp.id_empresa = empc.id_empresa where cont.nombre = @nombre", _conexion)
                cmd1.Parameters.AddWithValue("@nombre", tscbBusqueda.Text)
                reader1 = cmd1.ExecuteReader
                While reader1.Read
                    ' Three values fill columns 0 to 2. The third is the reader's nombre column,
                    ' placed where the other branch puts the accountant name.
                    dgvEmpresas.Rows.Add(reader1.GetString("nombre_e"), reader1.GetString("base"), reader1.GetString("nombre"))

                End While
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()

            For Each rows As DataGridViewRow In dgvEmpresas.Rows
                Try
                    Conexion_Global()
                    _conexion.Open()
                    cmd1 = New MySqlCommand("select empcon.nombre as nom, empcon.telefono, empcon.correo, emp.estatus from empresa emp join empresa_contacto empcon on empcon.id_empresa = emp.id_empresa where emp.base = @base", _conexion)
                    cmd1.Parameters.AddWithValue("@base", rows.Cells(1).Value.ToString)
                    reader1 = cmd1.ExecuteReader
                    While reader1.Read

                        rows.Cells(3).Value = reader1.GetString("nom")
                        rows.Cells(4).Value = reader1.GetString("telefono")
                        rows.Cells(5).Value = reader1.GetString("correo")
                        rows.Cells(6).Value = reader1.GetString("estatus")

                    End While
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()

                Try
                    Conexion_Global()
                    _conexion.Open()
                    cmd1 = New MySqlCommand("select * from empresa where base= @base", _conexion)
                    cmd1.Parameters.AddWithValue("@base", rows.Cells(1).Value.ToString)
                    reader1 = cmd1.ExecuteReader
                    While reader1.Read
                        rows.Cells(6).Value = reader1.GetString("estatus")
                        Try
                            rows.Cells(7).Value = reader1.GetString("nota")
                        Catch ex As Exception
                            rows.Cells(7).Value = ""
                        End Try

                    End While
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()


            Next

        End If

    End Sub

    Private Sub NuevoContadorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuevoContadorToolStripMenuItem.Click
        scrAltacontador.Show()
    End Sub

    Private Sub NuevaIPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuevaIPToolStripMenuItem.Click
        scrNuevaIP.Show()
    End Sub

    ''' <summary>
    ''' Queues one assignment in dgvConfigEmpresa as base, accountant name and IP text. Nothing is
    ''' written until btnGuardar_Click, which reads cells 0, 1 and 2 in this order. The combo texts
    ''' are taken as they stand, so empty or typed values are queued too.
    ''' </summary>
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click

        dgvConfigEmpresa.Rows.Add(cbEmpresa.Text, cbContador.Text, cbIP.Text)

    End Sub

    ''' <summary>
    ''' Saves each queued row as an empresa_contador record. It then rebuilds dgvEmpresas and
    ''' cbEmpresa so newly assigned companies drop out of the choice list, and finally empties the
    ''' queue. Each queued row costs four separate connections: three id lookups and the insert.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        'GUARDAMOS LOS REGISTROS DE DGVCONFIG EMPRESA EN LA BD.

        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim cmdfb As FbCommand
        Dim readerfb As FbDataReader
        Dim r As Boolean = False
        Dim base As String
        Dim id_ip, id_contador, id_empresa As Integer
        ' Needed for the refresh after the inserts, which reads the company list from this
        ' Firebird file.
        ruta = "C:/Microsip datos/System/CONFIG.FDB"

        ' An empty queue stops here with a message only: nothing is saved and neither grid is
        ' refreshed.
        If dgvConfigEmpresa.Rows.Count = 0 Then
            MessageBox.Show("NO existen datos que guardar", "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

            For Each rows As DataGridViewRow In dgvConfigEmpresa.Rows

                'AQUI HACEMOS UNA ITERACION EN EL DGV Y LOS DATOS LOS GUARDAMOS EN LA DB
                ' Each row starts from 0, so a lookup with no match never keeps the previous row's id.
                id_ip = 0
                id_contador = 0
                id_empresa = 0
                Try
                    Conexion_Global()
                    _conexion.Open()
                    cmd = New MySqlCommand("select * from ip where ip = @ip", _conexion)
                    cmd.Parameters.AddWithValue("@ip", rows.Cells(2).Value.ToString)

                    reader = cmd.ExecuteReader
                    While reader.Read
                        ' The id comes back as text and is converted to Integer by Visual Basic's
                        ' implicit conversion. If several ip rows share the text, the last one
                        ' read is kept.
                        id_ip = reader.GetString("id_ip")
                    End While
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()
                'apuntamos el id cotador 
                Try
                    Conexion_Global()
                    _conexion.Open()
                    cmd = New MySqlCommand("select * from contador where nombre = @nombre", _conexion)
                    cmd.Parameters.AddWithValue("@nombre", rows.Cells(1).Value.ToString)

                    reader = cmd.ExecuteReader
                    While reader.Read
                        ' The key column is d_contador, the same column the joins elsewhere in
                        ' this class match against empresa_contador.id_contador.
                        id_contador = reader.GetString("d_contador")
                    End While
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()
                'apuntamos id empresa
                Try
                    Conexion_Global()
                    _conexion.Open()
                    cmd = New MySqlCommand("select * from empresa where base = @base", _conexion)
                    ' Cells(0) holds the base, not the company name, because cbEmpresa is filled
                    ' with bases and btnAgregar_Click copies its text here.
                    cmd.Parameters.AddWithValue("@base", rows.Cells(0).Value.ToString)

                    reader = cmd.ExecuteReader
                    While reader.Read
                        ' With no empresa row for this base, id_empresa stays at 0 from the reset
                        ' at the top of the row.
                        id_empresa = reader.GetString("id_empresa")
                    End While
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()

                Try
                    Conexion_Global()
                    _conexion.Open()
                    ' Ids still at 0 after a failed lookup are inserted as 0. A MySqlException
                    ' here shows its message, and the loop continues with the next queued row.
                    cmd = New MySqlCommand("insert into empresa_contador(id_empresa, id_contador, id_ip) values (@id_empresa, @id_contador, @id_ip)", _conexion)
                    cmd.Parameters.AddWithValue("@id_empresa", id_empresa)
                    cmd.Parameters.AddWithValue("@id_contador", id_contador)
                    cmd.Parameters.AddWithValue("@id_ip", id_ip)

                    reader = cmd.ExecuteReader
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()

            Next
            'AQUI DEBEMOS VACIAR EL DGV Y ACTUALIZARLO


            dgvEmpresas.Rows.Clear()
            'PRIMERO HAREMOS UN CICLO QUE VALLA GENERANDO LAS QUERYS PARA VALIDAR QUE EXISTAN LAS DB EN LAS EMPRESAS

            Try
                'variable ruta, definida
                conexion_Globalfb()
                ' The refresh repeats Form1_Load's company pass, with r in place of ban1. This
                ' time tscbBase is not refilled.
                _conexionfb.Open()
                cmdfb = New FbCommand("select * from empresas;", _conexionfb)
                readerfb = cmdfb.ExecuteReader
                While readerfb.Read

                    base = readerfb.GetString(1)

                    Try
                        Conexion_Global()
                        _conexion.Open()
                        cmd = New MySqlCommand("select * from empresa where base = @base", _conexion)
                        cmd.Parameters.AddWithValue("@base", base)
                        reader = cmd.ExecuteReader
                        While reader.Read

                            ' r is reset to False after each company below, so a match carries
                            ' over to no other base.
                            r = True

                        End While

                    Catch ex As MySqlException
                        MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        cerrar()
                    End Try
                    _conexion.Close()

                    If r = True Then
                        Try
                            Conexion_Global()
                            _conexion.Open()
                            cmd = New MySqlCommand("select * from empresa where base = @base", _conexion)
                            cmd.Parameters.AddWithValue("@base", base)
                            reader = cmd.ExecuteReader
                            While reader.Read

                                dgvEmpresas.Rows.Add(reader.GetString("nombre_e"), reader.GetString("base"))

                            End While

                        Catch ex As MySqlException
                            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Finally
                            cerrar()
                        End Try
                        _conexion.Close()


                    End If

                    r = False

                End While
                readerfb.Close()
            Catch ex As Exception
                MsgBox("ERROR AL HACER LA CONSULTA doctos_co")
            End Try
            _conexionfb.Close()

            'AQUI PROCEDEMOS LA LLENAR LOS DATOS DE CONTACTO, CORREO,TEL, Y CONTADOR

            Dim cmd1 As MySqlCommand
            Dim reader1 As MySqlDataReader
            Dim bas As String


            ' Only the accountant column is restored here. Contact, status and note stay empty
            ' until a search or a base selection rebuilds the grid.
            For Each rows As DataGridViewRow In dgvEmpresas.Rows
                Try
                    Conexion_Global()
                    _conexion.Open()
                    cmd1 = New MySqlCommand("select con.nombre from contador con join empresa_contador emp on con.d_contador = emp.id_contador join empresa em on emp.id_empresa = em.id_empresa where em.base= @base", _conexion)
                    cmd1.Parameters.AddWithValue("@base", rows.Cells(1).Value.ToString)
                    reader1 = cmd1.ExecuteReader
                    While reader1.Read
                        rows.Cells(2).Value = reader1.GetString("nombre")

                    End While
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()

            Next

            'LLENADO DEL COMBO BOX DE EMPRESAS
            'VALIDAMOS QUE LA EMPRESA NO HALLA SIDO ASIGNADA YA ADEMAS.
            cbEmpresa.Items.Clear()
            ' cbEmpresa was emptied just before this loop, so it ends holding only the bases that
            ' still have no empresa_contador row after the inserts.
            For Each rows As DataGridViewRow In dgvEmpresas.Rows

                'con estos pasos se obtiene
                ' bases de datos relacionadas a empresas que no se
                ' les ha asignado contador.
                bas = rows.Cells(1).Value.ToString
                Dim tieneContador As Boolean = False
                Try
                    Conexion_Global()
                    _conexion.Open()
                    cmd1 = New MySqlCommand("select * from empresa_contador em join empresa e on em.id_empresa = e.id_empresa where e.base = @base", _conexion)
                    cmd1.Parameters.AddWithValue("@base", bas)
                    reader1 = cmd1.ExecuteReader
                    While reader1.Read


                        tieneContador = True

                    End While
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()
                If tieneContador = True Then
                Else
                    cbEmpresa.Items.Add(bas)
                End If

                tieneContador = False
            Next

            ' The queue is cleared last, after the refresh. A row whose insert failed is dropped
            ' from the queue as well.
            dgvConfigEmpresa.Rows.Clear()
        End If


    End Sub

    ''' <summary>
    ''' Loads scrDetalle for the current company. Year-month pairs and the RFC come from the
    ''' company's own Firebird file; id, status, note, name and contact come from MySQL. Each
    ''' scrDetalle label is set only when its query returns a row, so a label can keep a value shown
    ''' for an earlier company.
    ''' </summary>
    Private Sub dgvEmpresas_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEmpresas.CellDoubleClick
        scrDetalle.dgvRegistro.Rows.Clear()
        'obtenemos la fila
        Dim fila As Integer = dgvEmpresas.CurrentRow.Index
        'aqui debemos conformar la ruta del fdb y cargarlo al fbCommand
        ruta = "C:/Microsip datos/" & dgvEmpresas.Rows(fila).Cells(1).Value.ToString & ".FDB"
        ' ruta now names a file built from the row's base plus .FDB. The two Firebird queries
        ' below therefore read that company's data rather than CONFIG.FDB. The message box shows
        ' the built path before any query runs.
        MsgBox(ruta)
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim cmdfb As FbCommand
        Dim readerfb As FbDataReader
        Dim dato As Boolean

        Try
            conexion_Globalfb()
            _conexionfb.Open()
            ' Each distinct year and month in doctos_co.fecha becomes one scrDetalle row. For
            ' example, entries dated in March and April of one year give two rows. With no ORDER
            ' BY, they come in whatever order Firebird returns them.
            cmdfb = New FbCommand("select distinct Extract(year from fecha), Extract(month from fecha) from doctos_co;", _conexionfb)
            readerfb = cmdfb.ExecuteReader()
            While readerfb.Read
                scrDetalle.dgvRegistro.Rows.Add(readerfb.GetString(0), readerfb.GetString(1))
            End While
            readerfb.Close()
        Catch ex As Exception
            MsgBox("ERROR AL HACER LA CONSULTA doctos_co")
        End Try
        _conexionfb.Close()

        'ACA COLOCAMOS LO DEL RFC QUE SERA TOMADO DE LA TABLA DATOS_EMPRESA DE LA FDB.

        Try
            conexion_Globalfb()
            _conexionfb.Open()
            cmdfb = New FbCommand("select RFC from datos_empresa;", _conexionfb)
            readerfb = cmdfb.ExecuteReader()
            ' If datos_empresa holds more than one row, the last RFC read is the one shown.
            While readerfb.Read
                scrDetalle.lblRFC.Text = readerfb.GetString(0)
            End While
            readerfb.Close()
        Catch ex As Exception
            MsgBox("ERROR AL HACER LA CONSULTA rfc")
        End Try
        _conexionfb.Close()

        ' dato decides whether the contact labels get filled, and starts False on each
        ' double-click.
        dato = False

        Try
            Conexion_Global()
            _conexion.Open()
            cmd = New MySqlCommand("select * from empresa where base = @base", _conexion)
            cmd.Parameters.AddWithValue("@base", dgvEmpresas.Rows(fila).Cells(1).Value.ToString)
            reader = cmd.ExecuteReader
            ' Order matters inside this Try, since GetString throws on a NULL column. A NULL nota
            ' skips only the note; a NULL estatus also skips the note. Either error is swallowed
            ' without a message.
            While reader.Read
                Try
                    ' Ordinal 0 is the first column of empresa. The next query reads the label
                    ' back as id_empresa.
                    scrDetalle.lblid.Text = reader.GetString(0)
                    scrDetalle.cbEstatus.Text = reader.GetString("estatus")
                    scrDetalle.tbNota.Text = reader.GetString("nota")
                Catch ex As System.Exception

                End Try

            End While

        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()

        Try
            Conexion_Global()
            _conexion.Open()
            ' This depends on lblid from the previous query. If that query found no row, the label
            ' still holds whatever it had before, and the name is looked up for that value.
            cmd = New MySqlCommand("select nombre_e from empresa where id_empresa = @id_empresa", _conexion)
            cmd.Parameters.AddWithValue("@id_empresa", scrDetalle.lblid.Text)
            reader = cmd.ExecuteReader
            While reader.Read
                scrDetalle.tbEmp.Text = reader.GetString("nombre_e")
            End While

        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()

        Try
            Conexion_Global()
            _conexion.Open()
            ' This first run only checks that a contact exists. The same query then runs again to
            ' copy name, phone and email; with several contacts, the last one read wins.
            cmd = New MySqlCommand("select empcon.nombre, empcon.telefono, empcon.correo from empresa_contacto empcon join empresa emp on empcon.id_empresa = emp.id_empresa where emp.base = @base", _conexion)
            cmd.Parameters.AddWithValue("@base", dgvEmpresas.Rows(fila).Cells(1).Value.ToString)
            reader = cmd.ExecuteReader
            While reader.Read

                dato = True
            End While

        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()

        If dato = True Then
            Try
                Conexion_Global()
                _conexion.Open()
                cmd = New MySqlCommand("select empcon.nombre, empcon.telefono, empcon.correo from empresa_contacto empcon join empresa emp on empcon.id_empresa = emp.id_empresa where emp.base = @base", _conexion)
                cmd.Parameters.AddWithValue("@base", dgvEmpresas.Rows(fila).Cells(1).Value.ToString)
                reader = cmd.ExecuteReader
                While reader.Read

                    scrDetalle.lblNombre.Text = reader.GetString(0)
                    scrDetalle.lblTelefono.Text = reader.GetString(1)
                    scrDetalle.lblCorreo.Text = reader.GetString(2)
                End While

            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()

        End If

        scrDetalle.Show()


    End Sub

    ''' <summary>
    ''' Adds a user from the three text boxes. The name must differ from the placeholder and from
    ''' empty text. The password is only checked against "N/A", so an empty password passes. The
    ''' email is not checked, and is stored as "N/A" when left untouched.
    ''' </summary>
    Private Sub btnAgre_Click(sender As Object, e As EventArgs) Handles btnAgre.Click
        If tbNom.Text = "N/A" Then
            MessageBox.Show("Ingrese un nombre de usuario", "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbNom.Focus()
        ElseIf tbNom.Text = "" Then
            MessageBox.Show("Ingrese un nombre de usuario", "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbNom.Focus()
        ElseIf tbContraseña.Text = "N/A" Then
            MessageBox.Show("Ingrese una contraseña de usuario", "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbContraseña.Focus()
        Else


            Dim cmd As MySqlCommand
            Dim reader As MySqlDataReader

            Try
                Conexion_Global()
                _conexion.Open()
                ' The three texts go in as parameters. The success message comes right after
                ' ExecuteReader returns, so it appears only when no exception was raised.
                cmd = New MySqlCommand("insert into usuarios (nombre, contra, correo) values (@nombre, @contra, @correo)", _conexion)
                cmd.Parameters.AddWithValue("@nombre", tbNom.Text)
                cmd.Parameters.AddWithValue("@contra", tbContraseña.Text)
                cmd.Parameters.AddWithValue("@correo", tbCorreo.Text)
                reader = cmd.ExecuteReader
                MessageBox.Show("Usuario Agregado con exito", "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()

            ' The resets and the reload below run whether or not the insert failed, because the
            ' Catch does not leave the method.
            dgvListUsuarios.Rows.Clear()
            tbNom.Clear()
            tbContraseña.Clear()
            ' tbNom is left empty while the other two boxes get the placeholder back. The next
            ' click with no name typed is caught by the empty-text check.
            tbContraseña.Text = "N/A"
            tbCorreo.Clear()
            tbCorreo.Text = "N/A"
            Try
                Conexion_Global()
                _conexion.Open()
                cmd = New MySqlCommand("select id_ususario, nombre, contra, correo from usuarios", _conexion)
                reader = cmd.ExecuteReader
                While reader.Read
                    dgvListUsuarios.Rows.Add(reader.GetString("id_ususario"), reader.GetString("nombre"), reader.GetString("contra"), reader.GetString("correo"))

                End While
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the user in the current row of dgvListUsuarios after a Yes/No prompt, then reloads
    ''' the grid. Cells(0) and Cells(1) are id and name because Form1_Load and btnAgre_Click add
    ''' them in that order.
    ''' </summary>
    Private Sub EliminarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarToolStripMenuItem.Click

        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim fil As Integer = dgvListUsuarios.CurrentRow.Index
        Dim nom As String = dgvListUsuarios.Rows(fil).Cells(1).Value.ToString
        Dim id_u As String = dgvListUsuarios.Rows(fil).Cells(0).Value.ToString
        ' Yes is the default button, so pressing Enter at the prompt confirms the delete.
        ' Answering No only shows a warning and changes nothing.
        If MessageBox.Show("Desea eliminar el usuario " & nom & "? ", "CobrosGo (C) 2018", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Try
                Conexion_Global()
                _conexion.Open()
                cmd = New MySqlCommand("delete from usuarios where id_ususario = @id", _conexion)
                cmd.Parameters.AddWithValue("@id", id_u)
                reader = cmd.ExecuteReader
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "CobrosGo (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Exit Sub still runs the Finally block, but it skips the Close call and the
                ' reload. The grid then keeps the row that failed to delete.
                Exit Sub
            Finally
                cerrar()
            End Try
            _conexion.Close()

            dgvListUsuarios.Rows.Clear()
            Try
                Conexion_Global()
                _conexion.Open()
                cmd = New MySqlCommand("select id_ususario, nombre, contra, correo from usuarios", _conexion)
                reader = cmd.ExecuteReader
                While reader.Read
                    dgvListUsuarios.Rows.Add(reader.GetString("id_ususario"), reader.GetString("nombre"), reader.GetString("contra"), reader.GetString("correo"))

                End While
                ' The success message sits inside the Try, after the reload, so a reload error
                ' replaces it with the error text.
                MessageBox.Show("Usuario eliminado exitosamente", "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "CobrosGo (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()
        Else
            MessageBox.Show("Usuario no eliminado", "CobrosGo (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Puts the selected user's name on scrAgregaEmp.lblUs and shows that form. The lookup goes by
    ''' id_ususario, so the label shows the name stored in MySQL rather than the grid text. With no
    ''' matching row, the label keeps its previous text.
    ''' </summary>
    Public Sub AsignarEmpresaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsignarEmpresaToolStripMenuItem.Click

        'PRIMERO OBTENEMOS EL IDENTEFICADOR DEL USUARIO.
        Dim fila As Integer = dgvListUsuarios.CurrentRow.Index
        Dim idu As String = dgvListUsuarios.Rows(fila).Cells(0).Value.ToString
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader


        Try
            Conexion_Global()
            _conexion.Open()
            cmd = New MySqlCommand("select nombre from usuarios where id_ususario = @id", _conexion)
            cmd.Parameters.AddWithValue("@id", idu)

            reader = cmd.ExecuteReader
            While reader.Read
                scrAgregaEmp.lblUs.Text = reader.GetString("nombre")
            End While
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()


        scrAgregaEmp.Show()

    End Sub

    Private Sub tbNom_KeyDown(sender As Object, e As KeyEventArgs) Handles tbNom.KeyDown

        ' Enter moves through the entry boxes in order: name, password, email, then the add
        ' button. KeyData includes modifier keys, so Shift+Enter or Ctrl+Enter does not match this
        ' case.
        Select Case e.KeyData
            Case Keys.Enter
                tbContraseña.Focus()
                ' SelectAll lets the first keystroke replace the whole "N/A" placeholder.
                tbContraseña.SelectAll()
        End Select

    End Sub

    Private Sub tbContraseña_KeyDown(sender As Object, e As KeyEventArgs) Handles tbContraseña.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                tbCorreo.Focus()
                ' Same step as in the name box: the email's placeholder is selected so typing
                ' replaces it.
                tbCorreo.SelectAll()
        End Select
    End Sub

    Private Sub tbCorreo_KeyDown(sender As Object, e As KeyEventArgs) Handles tbCorreo.KeyDown

        Select Case e.KeyData
            Case Keys.Enter
                ' Focus lands on btnAgre, so a further Enter press on the button clicks it.
                btnAgre.Focus()
        End Select

    End Sub


#Disable Warning IDE1006 ' Estilos de nomenclatura
    Private Sub tscbBase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscbBase.SelectedIndexChanged
#Enable Warning IDE1006 ' Estilos de nomenclatura

        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim cmdfb As FbCommand
        Dim readerfb As FbDataReader
        Dim base As String
        Dim ban1 As Boolean = False
        ' Points the Firebird connection at CONFIG.FDB for the company list, as in the search
        ' handler.
        ruta = "C:/Microsip datos/System/CONFIG.FDB"

        dgvEmpresas.Rows.Clear()
        'PRIMERO HAREMOS UN CICLO QUE VALLA GENERANDO LAS QUERYS PARA VALIDAR QUE EXISTAN LAS DB EN LAS EMPRESAS

        Try
            'variable ruta, definida
            conexion_Globalfb()
            _conexionfb.Open()
            cmdfb = New FbCommand("select * from empresas;", _conexionfb)
            readerfb = cmdfb.ExecuteReader
            While readerfb.Read

                ' Ordinal 1 again supplies the base name matched against empresa.base.
                base = readerfb.GetString(1)

                Try
                    Conexion_Global()
                    _conexion.Open()
                    cmd = New MySqlCommand("select * from empresa where base = @base", _conexion)
                    cmd.Parameters.AddWithValue("@base", base)
                    reader = cmd.ExecuteReader
                    While reader.Read

                        ban1 = True

                    End While

                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()

                If ban1 = True Then
                    Try
                        Conexion_Global()
                        _conexion.Open()
                        cmd = New MySqlCommand("select * from empresa where base = @base", _conexion)
                        cmd.Parameters.AddWithValue("@base", base)
                        reader = cmd.ExecuteReader
                        While reader.Read

                            ' Only columns 0 and 1 are set here. The loop below fills the
                            ' accountant, contact and status cells.
                            dgvEmpresas.Rows.Add(reader.GetString("nombre_e"), reader.GetString("base"))
                        End While

                    Catch ex As MySqlException
                        MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        cerrar()
                    End Try
                    _conexion.Close()


                End If

                ban1 = False
            End While
            readerfb.Close()
        Catch ex As Exception
            MsgBox("ERROR AL HACER LA CONSULTA doctos_co")
        End Try
        _conexionfb.Close()


        'AQUI PROCEDEMOS PARA LLENAR EL DGVS DE LAS EMPRESAS

        Dim cmd1 As MySqlCommand
        Dim reader1 As MySqlDataReader

        For Each rows As DataGridViewRow In dgvEmpresas.Rows
            Try
                Conexion_Global()
                _conexion.Open()
                ' Writes the accountant into Cells(2) and a first status into Cells(6); later
                ' queries may overwrite the status.
                cmd1 = New MySqlCommand("select con.nombre, em.estatus from contador con join empresa_contador emp on con.d_contador = emp.id_contador join empresa em on emp.id_empresa = em.id_empresa where em.base= @base", _conexion)
                cmd1.Parameters.AddWithValue("@base", rows.Cells(1).Value.ToString)
                reader1 = cmd1.ExecuteReader
                While reader1.Read
                    rows.Cells(2).Value = reader1.GetString("nombre")
                    rows.Cells(6).Value = reader1.GetString("estatus")
                End While
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()

            Try
                Conexion_Global()
                _conexion.Open()
                ' Contact columns 3 to 5 and status 6 are taken from the last contact row
                ' returned.
                cmd1 = New MySqlCommand("select empcon.nombre as nom, empcon.telefono, empcon.correo, emp.estatus from empresa emp join empresa_contacto empcon on empcon.id_empresa = emp.id_empresa where emp.base = @base", _conexion)
                cmd1.Parameters.AddWithValue("@base", rows.Cells(1).Value.ToString)
                reader1 = cmd1.ExecuteReader
                While reader1.Read

                    rows.Cells(3).Value = reader1.GetString("nom")
                    rows.Cells(4).Value = reader1.GetString("telefono")
                    rows.Cells(5).Value = reader1.GetString("correo")
                    rows.Cells(6).Value = reader1.GetString("estatus")

                End While
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()

            'PARA LA NOTA
            Try
                Conexion_Global()
                _conexion.Open()
                cmd1 = New MySqlCommand("select * from empresa where base= @base", _conexion)
                cmd1.Parameters.AddWithValue("@base", rows.Cells(1).Value.ToString)
                reader1 = cmd1.ExecuteReader
                While reader1.Read
                    ' This note step reads only estatus. Cells(7) is never filled on this path,
                    ' unlike in the search handler.
                    rows.Cells(6).Value = reader1.GetString("estatus")

                End While
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()

        Next

        ' cont counts rows from 1, so cont - 1 is the zero-based index of the row being tested.
        ' For the third row, cont is 3 and index 2 is selected.
        Dim cont As Integer = 0

        'HACE QUE EL DGV NOS LLEVE A LA EMPRESA QUE SE SELECIONÓ DESPUES DE HACER LA BUSQUEDA
        For Each rows As DataGridViewRow In dgvEmpresas.Rows
            cont = cont + 1 'AQUI OBTENEMOS EL NUMERO DE LA FILA.
            ' Cells(1).Value is an Object compared to a String with late-bound equality. The first
            ' matching row is selected and the method returns, so a duplicate base further down is
            ' never reached.
            If rows.Cells(1).Value = tscbBase.Text Then
                ' Selected only highlights the row. CurrentRow, which the Balanza, Catalogo and
                ' double-click handlers read, is not moved by it.
                dgvEmpresas.Rows(cont - 1).Selected = True 'AQUI HACE QUE TENGA FOCO EN ESA FILA
                'Si el base de la fila es igual a la cadena que seleccionamos en el cmbox. Y procede a la siguiente instruccion.
                Exit Sub
            End If


        Next

    End Sub

    ''' <summary>
    ''' Prepares scrSeleccionaAnio for the balance report of the current company. Hidden labels
    ''' carry the base and the report kind. ruta points at the company's Firebird file, and
    ''' crearprocedure installs the procedure in that file before the form is shown.
    ''' </summary>
    Private Sub BalanzaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalanzaToolStripMenuItem.Click

        'PRIMERO OBTENEMOS EL IDENTEFICADOR DE LA EMPRESA QUE NOS INTERESA SELECCIONAR
        Dim fila As Integer = dgvEmpresas.CurrentRow.Index
        Dim idb As String = dgvEmpresas.Rows(fila).Cells(1).Value.ToString
        'AQUI SE LE PASARA EL VALOR A LABEL QUE SE ENCUANTRA EOCULTO EN EL DESISNER
        scrSeleccionaAnio.lblBase.Text = idb
        ' lbltipo receives "balanza" here and "catalogo" in the Catalogo handler; these two
        ' handlers are its only writers in this class.
        scrSeleccionaAnio.lbltipo.Text = "balanza"
        scrSeleccionaAnio.Text = "Balanza"
        ' Must be assigned before crearprocedure, which opens the Firebird connection and creates
        ' the procedure in whatever file this names.
        ruta = "C:/Microsip datos/" & idb & ".FDB"
        crearprocedure()
        scrSeleccionaAnio.Show()
    End Sub

    ''' <summary>
    ''' Creates or replaces the stored procedure BALANZAMARIO in the Firebird database opened after
    ''' ruta was set. It runs on every Balanza or Catalogo click. CREATE OR ALTER makes repeated
    ''' runs replace the body instead of failing on an existing name.
    ''' </summary>
    Sub crearprocedure()

        Dim cmdfb As FbCommand
        Dim readerfb As FbDataReader

        ' Inside the procedure, each sum matches accounts with CONTAINING :c1, a case-insensitive
        ' substring test. An account's totals therefore also include every account whose cuenta_jt
        ' contains its code, such as longer codes that start with it. Each SUM yields exactly one
        ' row, so the nested FOR SELECT blocks run their body once per account, and SUSPEND emits
        ' one result row each.
        Try
            conexion_Globalfb()
            _conexionfb.Open()
            ' For each distinct (cuenta_jt, nombre, cuenta_pt), importe_mn is summed four times:
            ' type C and type A dated before fecha_i, then C and A from fecha_i to fecha_f
            ' inclusive. SUM over no rows gives NULL, hence the zero defaults. si = prior C minus
            ' prior A, and saldof = si + cargo - abono. For example, 500 and 200 before the range
            ' with 150 and 50 inside give si 300 and saldof 400.
            cmdfb = New FbCommand("CREATE OR ALTER PROCEDURE BALANZAMARIO (
    fecha_i date not null,
    fecha_f date not null)
returns (
    cuentajt varchar(100),
    cuentanombre varchar(100),
    cuentapt varchar(100),
    si decimal(15,2),
    cargo decimal(15,2),
    abono decimal(15,2),
    saldof decimal(15,2))
as
declare variable c1 varchar(100);
declare variable c2 varchar(100);
declare variable n varchar(100);
declare variable car decimal(15,2);
declare variable abo decimal(15,2);
declare variable cari decimal(15,2);
declare variable aboi decimal(15,2);
declare variable carf decimal(15,2);
declare variable abof decimal(15,2);
begin
/*Esta balanza fue creadoa por mi: MARIO B. por que el sonso de pepe no podia.*/
    for select distinct   cuenta.cuenta_jt, cuenta.nombre, cuenta.cuenta_pt
     from cuentas_co cuenta
           into c1, c2, n  do


     begin

     /*SALDOS INICIALES*/
        for select sum(docco.importe_mn)
   from doctos_co_det docco
   join  cuentas_co cuenta on docco.cuenta_id = cuenta.cuenta_id
   where tipo_asiento = 'C' and cuenta.cuenta_jt  containing :c1
   and docco.fecha < :fecha_i
         into cari do


    for select sum(docco.importe_mn)
   from doctos_co_det docco
   join  cuentas_co cuenta on docco.cuenta_id = cuenta.cuenta_id
   where tipo_asiento = 'A' and cuenta.cuenta_jt  containing :c1
   and docco.fecha < :fecha_i

         into aboi do

     /*CARGOS Y ABONOS DEL MES*/

   for select sum(docco.importe_mn)
   from doctos_co_det docco
   join  cuentas_co cuenta on docco.cuenta_id = cuenta.cuenta_id
   where tipo_asiento = 'C' and cuenta.cuenta_jt  containing :c1
   and docco.fecha between :fecha_i and  :fecha_f

         into car do


    for select sum(docco.importe_mn)
   from doctos_co_det docco
   join  cuentas_co cuenta on docco.cuenta_id = cuenta.cuenta_id
   where tipo_asiento = 'A' and cuenta.cuenta_jt  containing :c1
   and docco.fecha between :fecha_i and :fecha_f

         into abo do


             
                 if (cari is null) then
         begin
           cari = 0;
            end

             if (aboi is null) then
         begin
           aboi = 0;
            end


                 if (car is null) then
         begin
           car = 0;
            end

             if (abo is null) then
         begin
           abo = 0;
            end


              cuentajt = c1;
            cuentanombre = c2;
            cuentapt = n;

           cargo = car;
           abono = abo;

               si = cari-aboi;
                saldof = si+ cargo - abono;
  suspend;
  end
end
", _conexionfb)
            ' ExecuteReader runs the DDL statement, which returns no rows. The read loop is empty,
            ' and only an exception matters here.
            readerfb = cmdfb.ExecuteReader
            While readerfb.Read
            End While
            readerfb.Close()
        Catch ex As Exception
            ' Every error is shown here and the method returns normally, so both callers still go
            ' on to show scrSeleccionaAnio.
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        _conexionfb.Close()
    End Sub

    ''' <summary>
    ''' Same setup as the Balanza handler, with lbltipo set to "catalogo". It also hides Label2 and
    ''' cbTipoen, sets the form to 262 by 182 and moves btnAceptar to 72,75. The Balanza handler
    ''' sets none of these back.
    ''' </summary>
    Private Sub CatalogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CatalogoToolStripMenuItem.Click


        'PRIMERO OBTENEMOS EL IDENTEFICADOR DE LA EMPRESA QUE NOS INTERESA SELECCIONAR
        Dim fila As Integer = dgvEmpresas.CurrentRow.Index
        Dim idb As String = dgvEmpresas.Rows(fila).Cells(1).Value.ToString
        'AQUI SE LE PASARA EL VALOR A LABEL QUE SE ENCUANTRA EOCULTO EN EL DESISNER
        scrSeleccionaAnio.lblBase.Text = idb
        scrSeleccionaAnio.lbltipo.Text = "catalogo"
        scrSeleccionaAnio.Label2.Visible = False
        scrSeleccionaAnio.cbTipoen.Visible = False
        scrSeleccionaAnio.Text = "Catalogo"
        scrSeleccionaAnio.Width = 262
        scrSeleccionaAnio.Height = 182
        scrSeleccionaAnio.btnAceptar.Location = New Point(72, 75)
        ruta = "C:/Microsip datos/" & idb & ".FDB"
        ' Called after ruta is set, as in the Balanza handler, so the procedure exists in this
        ' company's file before scrSeleccionaAnio opens.
        crearprocedure()
        scrSeleccionaAnio.Show()

    End Sub
End Class
