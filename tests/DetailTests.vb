''' <summary>Jobs of a company's detail: months and fees, payments, notes, contact and statement.</summary>
<Collection("Program")>
Public Class DetailTests

    <Fact>
    Public Sub Detail_shows_months_documents_fees_paid_state_RFC_status_and_total()
        ' Only February gets a cobros row, and the test expects only February to read Pagado. The
        ' first five cells of each grid row are compared as one space-joined line.
        Sql("insert into cobros (id_empresa, mes, anio, cantidad) values (1, 'Febrero', 2018, 100)")
        Run(Sub()
                Dim d = OpenDetail("ALFA")
                Try
                    ' The only message box shown while the detail opens must carry the company's
                    ' database file path.
                    Assert.Equal({"C:/Microsip datos/ALFA.FDB"}, Messages)
                    Assert.Equal({"2018 Enero 2 No pagado 200", "2018 Febrero 25 Pagado 350", "2018 Marzo 60 No pagado 550"},
                                 d.dgvRegistro.Rows.Cast(Of DataGridViewRow).Select(Function(r) Line(r, 5)))
                    Assert.Equal("Alfa Comercial AAA010101AAA Activa 100.00 Sin contacto", String.Join(" ", d.tbEmp.Text, d.lblRFC.Text, d.cbEstatus.Text, d.lblTotal.Text, d.lblNombre.Text))
                Finally
                    ' Closing the detail and emptying cobros lets the next test in the shared
                    ' program start with no payments.
                    d.Close()
                    Sql("delete from cobros")
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Paying_and_cancelling_a_month_writes_cobros()
        Run(Sub()
                Dim d = OpenDetail("ALFA")
                Try
                    ' SelectRow makes Enero the current row, which the menu items act on. The row
                    ' reference is kept so the test can see cell 3 change in place.
                    Dim enero = SelectRow(d.dgvRegistro, 1, "Enero")
                    d.PagarToolStripMenuItem.PerformClick()
                    ' Paying must write estado Pagado to cobros for that company, month and year,
                    ' and the open grid must show it at once.
                    Assert.Equal("Pagado", Sql("select estado from cobros where id_empresa = 1 and mes = 'Enero' and anio = 2018"))
                    Assert.Equal("Pagado", enero.Cells(3).Value)
                    d.CancelarPagoToolStripMenuItem.PerformClick()
                    ' Cancelling leaves a cobros row whose estado is Cancelado, while the grid
                    ' goes back to No pagado.
                    Assert.Equal("Cancelado", Sql("select estado from cobros where id_empresa = 1 and mes = 'Enero'"))
                    Assert.Equal("No pagado", enero.Cells(3).Value)
                Finally
                    d.Close()
                    Sql("delete from cobros")
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub A_paid_month_is_not_paid_again_and_an_unpaid_one_is_not_cancelled()
        Run(Sub()
                Dim d = OpenDetail("ALFA")
                Try
                    SelectRow(d.dgvRegistro, 1, "Enero")
                    d.PagarToolStripMenuItem.PerformClick()
                    ' The second click on a month already paid must be refused with a message, not
                    ' written again.
                    d.PagarToolStripMenuItem.PerformClick()
                    SelectRow(d.dgvRegistro, 1, "Marzo")
                    d.CancelarPagoToolStripMenuItem.PerformClick()
                    ' Skip(1) drops the database-path message shown on opening, so the two
                    ' refusals must follow in this order.
                    Assert.Equal({"El mes ya fue pagado con anterioridad", "No se puede cancelar si no se a pagado"}, Messages.Skip(1))
                    ' A single cobros row, still Pagado, proves that neither refused action wrote
                    ' anything.
                    Assert.Equal("1 Pagado", Sql("select concat(count(*), ' ', min(estado)) from cobros"))
                Finally
                    d.Close()
                    Sql("delete from cobros")
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Saving_keeps_status_note_and_each_paid_months_amount_with_cents()
        ' The March row already exists, so saving has a cobros row to update for that month.
        Sql("insert into cobros (id_empresa, mes, anio) values (1, 'Marzo', 2018)")
        Run(Sub()
                Dim d = OpenDetail("ALFA")
                Try
                    d.cbEstatus.SelectedItem = "RS"
                    d.tbNota.Text = "Revisar marzo"
                    Dim marzo = SelectRow(d.dgvRegistro, 1, "Marzo")
                    ' The amount is typed as text into cell 5 and must be stored with its cents.
                    marzo.Cells(5).Value = "150.75"
                    marzo.Cells(6).Value = "Pago parcial"
                    ' ToolStripButton3 saves both the company's status and note and each month's
                    ' amount and note.
                    d.ToolStripButton3.PerformClick()
                    Assert.Equal("Empresa Actualziada", Messages.Last())
                    Assert.Equal("RS Revisar marzo", Sql("select concat(estatus, ' ', nota) from empresa where id_empresa = 1"))
                    Assert.Equal("150.75 Pago parcial", Sql("select concat(cantidad, ' ', nota) from cobros where id_empresa = 1"))
                    d.Close()
                    ' Reopening the detail checks that the amount is read back from the database
                    ' as 150.75, not only kept in the old grid.
                    d = OpenDetail("ALFA")
                    Assert.Equal("150.75", SelectRow(d.dgvRegistro, 1, "Marzo").Cells(5).Value)
                Finally
                    d.Close()
                    Sql("delete from cobros")
                    ' The company is put back to its seeded status with no note, so other tests
                    ' see the original values.
                    Sql("update empresa set estatus = 'Activa', nota = null where id_empresa = 1")
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Contact_is_added_then_edited()
        Run(Sub()
                Dim d = OpenDetail("ALFA")
                Try
                    ' ToolStripButton1 opens scrContacto to add a contact. The form already shows
                    ' the company name.
                    d.ToolStripButton1.PerformClick()
                    Dim c = Forms.scrContacto
                    Assert.Equal("Alfa Comercial", c.lblEmpresa.Text)
                    c.tbNombre.Text = "Rosa Diaz"
                    c.tbTelefono.Text = "81 1234 0000"
                    c.tbCorreo.Text = "rosa@alfa.mx"
                    c.btnGuardar.PerformClick()
                    d.Close()
                    ' Reopening the detail must show the newly saved contact name.
                    d = OpenDetail("ALFA")
                    Assert.Equal("Rosa Diaz", d.lblNombre.Text)
                    ' ToolStripButton2 opens the same form to edit, filled with the stored
                    ' contact.
                    d.ToolStripButton2.PerformClick()
                    c = Forms.scrContacto
                    Assert.Equal("rosa@alfa.mx", c.tbCorreo.Text)
                    c.tbTelefono.Text = "81 1234 9999"
                    c.btnGuardar.PerformClick()
                    Assert.Equal("Rosa Diaz 81 1234 9999 rosa@alfa.mx", Sql("select concat(nombre, ' ', telefono, ' ', correo) from empresa_contacto where id_empresa = 1"))
                    ' A count of 1 proves that the edit updated the existing row and did not
                    ' insert a second one.
                    Assert.Equal("1", Sql("select count(*) from empresa_contacto where id_empresa = 1"))
                Finally
                    d.Close()
                    Sql("delete from empresa_contacto where id_empresa = 1")
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Double_clicking_a_month_opens_its_note_which_is_saved_and_shown()
        Sql("insert into cobros (id_empresa, mes, anio, nota) values (1, 'Enero', 2018, 'Llamar')")
        Run(Sub()
                Dim d = OpenDetail("ALFA")
                Try
                    Dim enero = SelectRow(d.dgvRegistro, 1, "Enero")
                    ' Raise calls the grid's protected OnCellDoubleClick on column 1 of the Enero
                    ' row, just as a user's double-click would.
                    Raise(d.dgvRegistro, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, enero.Index))
                    Dim n = Forms.scrNota
                    Assert.True(n.Visible)
                    ' The note form receives the company id, month, year and the month's current
                    ' note.
                    Assert.Equal("1 Enero 2018 Llamar", String.Join(" ", n.lblIdEmp.Text, n.lblMes.Text, n.lblAnio.Text, n.tbNota.Text))
                    n.tbNota.Text = "Factura enviada"
                    n.tsbtnGuardar.PerformClick()
                    Assert.Equal("Factura enviada", Sql("select nota from cobros where id_empresa = 1"))
                    ' Saving the note updates both the cobros row and cell 6 of the grid that is
                    ' still open.
                    Assert.Equal("Factura enviada", enero.Cells(6).Value)
                Finally
                    d.Close()
                    Sql("delete from cobros")
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Statement_lists_contact_company_RFC_and_each_unpaid_month_with_its_fee()
        ' With this April 2019 row for company 2 present, the statement is expected to list June
        ' as its only month.
        Sql("insert into cobros (id_empresa, mes, anio) values (2, 'Abril', 2019)")
        Run(Sub()
                Dim d = OpenDetail("BETA")
                Try
                    d.btnPdf1.PerformClick()
                    ' scrPdf is shown modally, so the harness closes it and records it in Dialogs.
                    ' The last entry there is the report window.
                    Dim report = CType(Dialogs.Last(), CobrosGo.scrPdf)
                    ' The viewer prints one line per data row, with cells joined by " | ": first
                    ' the heading row, then each month. Empty concepto and nota leave the trailing
                    ' separators.
                    Assert.Equal("Luis Perez | Beta Servicios | BBB020202BBB | ESTADO DE CUENTA" & Environment.NewLine & "Junio | 2019 | 200 | 0 |  | ", report.crv1.Text)
                Finally
                    d.Close()
                    Sql("delete from cobros")
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Double_clicking_the_contacts_email_copies_it()
        Run(Sub()
                Dim d = OpenDetail("BETA")
                ' The label's protected OnDoubleClick is raised directly. The clipboard is read
                ' only after the detail has closed.
                Raise(d.lblCorreo, "OnDoubleClick", EventArgs.Empty)
                d.Close()
                Assert.Equal("luis@beta.mx", Clipboard.GetText())
            End Sub)
    End Sub
End Class
