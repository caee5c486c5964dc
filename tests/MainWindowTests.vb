''' <summary>Jobs of the main window: the company list, search, accountants, IPs and users.</summary>
<Collection("Program")>
Public Class MainWindowTests

    <Fact>
    Public Sub Start_lists_the_companies_in_both_databases_and_fills_the_combos_and_users()
        Run(Sub()
                Dim f = Forms.Form1
                ' Both companies are listed by base in column 1. BETA already has an accountant in
                ' column 2 and is missing from cbEmpresa, which keeps ALFA.
                Assert.Equal({"ALFA", "BETA"}, Column(f.dgvEmpresas, 1))
                Assert.Equal("Ana Torres", f.dgvEmpresas.Rows(1).Cells(2).Value)
                Assert.Equal({"ALFA", "BETA"}, f.tscbBase.Items.Cast(Of String))
                Assert.Contains("ALFA", f.cbEmpresa.Items.Cast(Of String))
                Assert.DoesNotContain("BETA", f.cbEmpresa.Items.Cast(Of String))
                Assert.Contains("Ana Torres", f.cbContador.Items.Cast(Of String))
                Assert.Contains("10.1.1.20", f.cbIP.Items.Cast(Of String))
                Assert.Contains("Ana Torres", f.tscbBusqueda.Items.Cast(Of String))
                Assert.Contains("ana", Column(f.dgvListUsuarios, 1))
            End Sub)
    End Sub

    <Fact>
    Public Sub Search_lists_an_accountants_companies_with_contact_status_and_note_or_all()
        Run(Sub()
                Dim f = Forms.Form1
                ' Searching by an accountant's name leaves only that accountant's company. Its
                ' first eight cells hold the name, base, accountant, contact, phone, email, status
                ' and note.
                f.tscbBusqueda.Text = "Ana Torres"
                f.tsbtnBusqueda.PerformClick()
                Assert.Equal(1, f.dgvEmpresas.Rows.Count)
                Assert.Equal("Beta Servicios BETA Ana Torres Luis Perez 222 555 0101 luis@beta.mx Activa Cliente puntual", Line(f.dgvEmpresas.Rows(0), 8))
                f.tscbBusqueda.Text = "-Todos-"
                f.tsbtnBusqueda.PerformClick()
                Assert.Equal({"ALFA", "BETA"}, Column(f.dgvEmpresas, 1))
                Assert.Equal("Luis Perez", f.dgvEmpresas.Rows(1).Cells(3).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub Choosing_a_base_reloads_the_list_and_selects_its_row()
        Run(Sub()
                Dim f = Forms.Form1
                ' The grid is cleared first, so the full list can only come from choosing a base,
                ' and the chosen base's row must then be selected.
                f.dgvEmpresas.Rows.Clear()
                f.tscbBase.SelectedItem = "BETA"
                Assert.Equal({"ALFA", "BETA"}, Column(f.dgvEmpresas, 1))
                Assert.True(f.dgvEmpresas.Rows(1).Selected)
            End Sub)
    End Sub

    <Fact>
    Public Sub New_accountant_is_stored_and_reloads_the_combo_but_not_empty_or_twice()
        Run(Sub()
                Forms.Form1.NuevoContadorToolStripMenuItem.PerformClick()
                Dim alta = Forms.scrAltacontador
                ' Three saves in one open form (empty, new, repeated) must give three messages in
                ' order. The count of 1 proves the repeat was not stored.
                For Each name In {"", "Marta Ruiz", "Marta Ruiz"}
                    alta.tbContador.Text = name
                    alta.btnGuardar.PerformClick()
                Next
                alta.Close()
                Assert.Equal({"El campo nombre no puede permanecer vacio", "Contador dado de alta correctamente", "No se puede registrar dos veces el mismo nombre"}, Messages)
                Assert.Equal("1", Sql("select count(*) from contador where nombre = 'Marta Ruiz'"))
                ' After a successful save, the main window's accountant combo reloads from the
                ' database.
                Assert.Contains("Marta Ruiz", Forms.Form1.cbContador.Items.Cast(Of String))
            End Sub)
    End Sub

    <Fact>
    Public Sub New_IP_is_stored_and_reloads_the_combo_but_not_empty_or_twice()
        Run(Sub()
                Forms.Form1.NuevaIPToolStripMenuItem.PerformClick()
                Dim alta = Forms.scrNuevaIP
                For Each address In {"", "10.1.1.30", "10.1.1.30"}
                    alta.tbIP.Text = address
                    alta.btnGuardar.PerformClick()
                Next
                alta.Close()
                ' The IP form shows the same success text as the accountant form.
                Assert.Equal({"El campo ip no puede permanecer vacio", "Contador dado de alta correctamente", "No se puede registrar dos veces la misma ip"}, Messages)
                Assert.Equal("1", Sql("select count(*) from ip where ip = '10.1.1.30'"))
                Assert.Contains("10.1.1.30", Forms.Form1.cbIP.Items.Cast(Of String))
            End Sub)
    End Sub

    <Fact>
    Public Sub Assigning_accountant_and_IP_stores_it_refreshes_the_list_and_the_company_combo()
        Run(Sub()
                Dim f = Forms.Form1
                OpenDetail("BETA").Close()
                f.TabControl1.SelectedTab = f.TabPage2
                f.cbEmpresa.Text = "ALFA"
                f.cbContador.Text = "Ana Torres"
                f.cbIP.Text = "10.1.1.20"
                ' ALFA is added with accountant and IP, then a name not in the list is added, and
                ' both are saved together.
                f.btnAgregar.PerformClick()
                f.cbEmpresa.Text = "GAMMA"
                f.btnAgregar.PerformClick()
                f.btnGuardar.PerformClick()
                Try
                    ' group_concat over ALFA's rows must be exactly "1 1": one assignment with
                    ' accountant 1 and IP 1.
                    Assert.Equal("1 1", Sql("select group_concat(concat(id_contador, ' ', id_ip)) from empresa_contador where id_empresa = 1"))
                    Assert.Equal({"ALFA", "BETA"}, Column(f.dgvEmpresas, 1))
                    Assert.Equal("Ana Torres", f.dgvEmpresas.Rows(0).Cells(2).Value)
                    ' After saving, ALFA drops out of cbEmpresa, the assignment grid is emptied,
                    ' and the company list shows the new accountant.
                    Assert.DoesNotContain("ALFA", f.cbEmpresa.Items.Cast(Of String))
                    Assert.Equal(0, f.dgvConfigEmpresa.Rows.Count)
                Finally
                    ' Cleanup removes the stored assignments and puts ALFA back into cbEmpresa,
                    ' since the save took it out.
                    Sql("delete from empresa_contador where id_empresa in (0, 1)")
                    f.cbEmpresa.Items.Add("ALFA")
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Saving_an_empty_assignment_grid_is_refused()
        Run(Sub()
                Forms.Form1.TabControl1.SelectedTab = Forms.Form1.TabPage2
                Forms.Form1.btnGuardar.PerformClick()
                ' With no rows in the assignment grid, Guardar only shows a refusal.
                Assert.Equal({"NO existen datos que guardar"}, Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub New_user_is_stored_and_shown_in_the_grid()
        Run(Sub()
                Dim f = Forms.Form1
                f.TabControl1.SelectedTab = f.TabPage3
                f.tbNom.Text = "pedro"
                f.tbContraseña.Text = "secreto"
                f.tbCorreo.Text = "pedro@despacho.mx"
                f.btnAgre.PerformClick()
                Assert.Equal({"Usuario Agregado con exito"}, Messages)
                ' The new row must hold the password and email exactly as typed, and the user grid
                ' must list the user.
                Assert.Equal("secreto pedro@despacho.mx", Sql("select concat(contra, ' ', correo) from usuarios where nombre = 'pedro'"))
                Assert.Contains("pedro", Column(f.dgvListUsuarios, 1))
            End Sub)
    End Sub

    <Fact>
    Public Sub New_user_needs_a_name_and_a_password_other_than_NA()
        Run(Sub()
                Dim f = Forms.Form1
                f.TabControl1.SelectedTab = f.TabPage3
                f.tbNom.Text = ""
                f.btnAgre.PerformClick()
                f.tbNom.Text = "sinclave"
                ' "N/A" counts as no password. The count of 0 proves that neither refused attempt
                ' inserted a row.
                f.tbContraseña.Text = "N/A"
                f.btnAgre.PerformClick()
                Assert.Equal({"Ingrese un nombre de usuario", "Ingrese una contraseña de usuario"}, Messages)
                Assert.Equal("0", Sql("select count(*) from usuarios where nombre = 'sinclave'"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Deleting_a_user_asks_and_deletes_or_keeps_it()
        Run(Sub()
                Dim f = Forms.Form1
                Sql("insert into usuarios (nombre, contra, correo) values ('temporal', 'x', 'N/A')")
                ' The user is inserted directly and added to the grid by hand with its database
                ' id, so the delete has a row to act on without a reload.
                f.dgvListUsuarios.Rows.Add(Sql("select id_ususario from usuarios where nombre = 'temporal'"), "temporal", "x", "N/A")
                SelectRow(f.dgvListUsuarios, 1, "temporal")
                ' The queued No becomes the confirmation box's result, so this first delete must
                ' keep the user. The later Yes removes it from both the table and the grid.
                Answers.Enqueue(DialogResult.No)
                f.EliminarToolStripMenuItem.PerformClick()
                Assert.Equal("1", Sql("select count(*) from usuarios where nombre = 'temporal'"))
                Answers.Enqueue(DialogResult.Yes)
                f.EliminarToolStripMenuItem.PerformClick()
                ' Each attempt shows the question and then its outcome, giving four messages in
                ' this order.
                Assert.Equal({"Desea eliminar el usuario temporal? ", "Usuario no eliminado", "Desea eliminar el usuario temporal? ", "Usuario eliminado exitosamente"}, Messages)
                Assert.Equal("0", Sql("select count(*) from usuarios where nombre = 'temporal'"))
                Assert.DoesNotContain("temporal", Column(f.dgvListUsuarios, 1))
            End Sub)
    End Sub

    <Fact>
    Public Sub Assigning_a_company_to_a_user_stores_it()
        Run(Sub()
                SelectRow(Forms.Form1.dgvListUsuarios, 1, "ana")
                Forms.Form1.AsignarEmpresaToolStripMenuItem.PerformClick()
                Dim asigna = Forms.scrAgregaEmp
                ' The assignment form is opened for the selected user, whose name it shows.
                Assert.Equal("ana", asigna.lblUs.Text)
                ' A click with no company chosen, and a click with text not in the list even after
                ' an item was picked, are both refused. Only a listed name is stored.
                asigna.btnAgre.PerformClick()
                asigna.cbEmp.SelectedItem = "Beta Servicios"
                asigna.cbEmp.Text = "Gamma"
                asigna.btnAgre.PerformClick()
                asigna.cbEmp.Text = "Beta Servicios"
                asigna.btnAgre.PerformClick()
                Assert.Equal({"Seleccione una empresa de la lista", "Seleccione una empresa de la lista", "Empresa asignada con exito"}, Messages)
                ' The whole empresa_user table must hold exactly one row: company 2 for this user.
                Assert.Equal("2 ana", Sql("select group_concat(concat(id_empresa, ' ', usuario)) from empresa_user"))
            End Sub)
    End Sub
End Class
