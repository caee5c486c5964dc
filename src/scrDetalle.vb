' Builds a per-month billing view for one company, whose id is read from lblid.Text, and lets the
' user mark months paid, cancel payments and save edits. On load, each grid row's month number is
' turned into a Spanish month name. The rows then get a document count from a Firebird table, a
' status, amount and note from the MySQL cobros table, and a fee tier taken from the count. The
' handlers share the global connections _conexionfb and _conexion, which conexion_Globalfb and
' Conexion_Global set up; each block opens and closes its own connection. Grid cells are used by
' position: 0 year, 1 month, 2 document count, 3 status, 4 fee, 5 amount, 6 note.
Imports FirebirdSql.Data.FirebirdClient
Imports MySql.Data.MySqlClient

Public Class scrDetalle
    ''' <summary>
    ''' Works on the rows already in dgvRegistro when the form loads; it fills the rest of each row
    ''' from the two databases and then totals the amounts.
    ''' </summary>
    Private Sub scrDetalle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbEmp.ReadOnly = True
        Me.dgvRegistro.ReadOnly = False
        Me.dgvRegistro.Columns("pago").ReadOnly = False
        Me.dgvRegistro.Columns("nota").ReadOnly = False
        ' Declared outside the loop, so a row whose month cell matches none of "1" to "12" reuses
        ' the previous row's date range, or Nothing for the first row.
        Dim fechaInicio As String
        Dim fechaFin As String
        For Each row As DataGridViewRow In Me.dgvRegistro.Rows
            ' Each branch replaces cell 1 with the month name, so the later comparisons in the
            ' same pass no longer match and at most one branch runs per row.
            If row.Cells(1).Value.ToString = "1" Then
                ' Dates are built as yyyy-MM-dd text; for example, year 2017 and month 4 give
                ' 2017-04-01 to 2017-04-30, and the query includes both ends.
                fechaInicio = row.Cells(0).Value.ToString & "-01-01"
                fechaFin = row.Cells(0).Value.ToString & "-01-31"
                row.Cells(1).Value = "Enero"
            End If
            If row.Cells(1).Value.ToString = "2" Then
                Dim anioFebrero As Integer
                ' Checks for a leap year so February ends on the 29th in years such as 2016 and on
                ' the 28th in years such as 2017. AndAlso skips IsLeapYear, which throws outside 1
                ' to 9999, when the year doesn't parse or is out of range; such rows get the 28th.
                If Integer.TryParse(row.Cells(0).Value.ToString, anioFebrero) AndAlso anioFebrero >= 1 AndAlso anioFebrero <= 9999 AndAlso DateTime.IsLeapYear(anioFebrero) Then
                    fechaInicio = row.Cells(0).Value.ToString & "-02-01"
                    fechaFin = row.Cells(0).Value.ToString & "-02-29"
                    row.Cells(1).Value = "Febrero"
                Else
                    fechaInicio = row.Cells(0).Value.ToString & "-02-01"
                    fechaFin = row.Cells(0).Value.ToString & "-02-28"
                    row.Cells(1).Value = "Febrero"
                End If
            End If
            If row.Cells(1).Value.ToString = "3" Then
                fechaInicio = row.Cells(0).Value.ToString & "-03-01"
                fechaFin = row.Cells(0).Value.ToString & "-03-31"
                row.Cells(1).Value = "Marzo"
            End If
            If row.Cells(1).Value.ToString = "4" Then
                fechaInicio = row.Cells(0).Value.ToString & "-04-01"
                fechaFin = row.Cells(0).Value.ToString & "-04-30"
                row.Cells(1).Value = "Abril"
            End If
            If row.Cells(1).Value.ToString = "5" Then
                fechaInicio = row.Cells(0).Value.ToString & "-05-01"
                fechaFin = row.Cells(0).Value.ToString & "-05-31"
                row.Cells(1).Value = "Mayo"
            End If
            If row.Cells(1).Value.ToString = "6" Then
                fechaInicio = row.Cells(0).Value.ToString & "-06-01"
                fechaFin = row.Cells(0).Value.ToString & "-06-30"
                row.Cells(1).Value = "Junio"
            End If
            If row.Cells(1).Value.ToString = "7" Then
                fechaInicio = row.Cells(0).Value.ToString & "-07-01"
                fechaFin = row.Cells(0).Value.ToString & "-07-31"
                row.Cells(1).Value = "Julio"
            End If
            If row.Cells(1).Value.ToString = "8" Then
                fechaInicio = row.Cells(0).Value.ToString & "-08-01"
                fechaFin = row.Cells(0).Value.ToString & "-08-31"
                row.Cells(1).Value = "Agosto"
            End If
            If row.Cells(1).Value.ToString = "9" Then
                fechaInicio = row.Cells(0).Value.ToString & "-09-01"
                fechaFin = row.Cells(0).Value.ToString & "-09-30"
                row.Cells(1).Value = "Septiembre"
            End If
            If row.Cells(1).Value.ToString = "10" Then
                fechaInicio = row.Cells(0).Value.ToString & "-10-01"
                fechaFin = row.Cells(0).Value.ToString & "-10-31"
                row.Cells(1).Value = "Octubre"
            End If
            If row.Cells(1).Value.ToString = "11" Then
                fechaInicio = row.Cells(0).Value.ToString & "-11-01"
                fechaFin = row.Cells(0).Value.ToString & "-11-30"
                row.Cells(1).Value = "Noviembre"
            End If
            If row.Cells(1).Value.ToString = "12" Then
                fechaInicio = row.Cells(0).Value.ToString & "-12-01"
                fechaFin = row.Cells(0).Value.ToString & "-12-31"
                row.Cells(1).Value = "Diciembre"
            End If

            ' Counts doctos_co entries in the month and writes the count to cell 2. It also sets
            ' the status to "No pagado" as a starting value, which the cobros query below may
            ' replace. If the query fails, a message box appears for that row and cell 2 keeps its
            ' earlier value.
            Try
                conexion_Globalfb()
                _conexionfb.Open()
                Dim comando = New FbCommand("select Count(DOCTO_CO_ID) from doctos_co where fecha >= @fechaInicio and fecha <= @fechaFin;", _conexionfb)
                comando.Parameters.AddWithValue("@fechaInicio", fechaInicio)
                comando.Parameters.AddWithValue("@fechaFin", fechaFin)
                Dim reader = comando.ExecuteReader
                ' A COUNT query returns one row, so this loop body runs once.
                Do While reader.Read = True
                    row.Cells(2).Value = reader.GetString(0)
                    row.Cells(3).Value = "No pagado"
                Loop
                reader.Close()
            Catch ex As Exception
                MsgBox("ERROR AL HACER LA CONSULTA doctos_co")
            End Try
            _conexionfb.Close()
            ' Shows ToolStripButton1 when lblNombre reads "Sin contacto" and ToolStripButton2
            ' otherwise. It runs for every row but gives the same result each time.
            If lblNombre.Text = "Sin contacto" Then
                ToolStripButton1.Visible = True
            Else
                ToolStripButton2.Visible = True
            End If
            Try
                Conexion_Global()
                _conexion.Open()
                ' The month is matched by name, because cell 1 was rewritten above;
                ' PagarToolStripMenuItem_Click inserts the same name text. Only rows with estado
                ' 'Pagado' change the status to Pagado.
                Dim comando = New MySqlCommand("select * from cobros where id_empresa = @id_empresa and mes = @mes and anio  = @anio and estado = 'Pagado'", _conexion)
                comando.Parameters.AddWithValue("@id_empresa", lblid.Text)
                comando.Parameters.AddWithValue("@mes", row.Cells(1).Value.ToString)
                comando.Parameters.AddWithValue("@anio", row.Cells(0).Value.ToString)
                Dim reader As MySqlDataReader = comando.ExecuteReader()
                While reader.Read()
                    row.Cells(3).Value = "Pagado"
                    ' Each read has its own Try, so a NULL cantidad or nota leaves only its
                    ' own cell empty.
                    Try
                        row.Cells(5).Value = reader.GetString("cantidad")
                    Catch ex As Exception
                    End Try
                    Try
                        row.Cells(6).Value = reader.GetString("nota")
                    Catch ex As Exception
                    End Try
                End While
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cerrar()
            End Try
            _conexion.Close()
            Dim numPoliza As Decimal
            ' Relies on implicit String-to-Decimal conversion of the count text in cell 2.
            numPoliza = row.Cells(2).Value.ToString
            ' Fee tiers by document count: up to 20 gives 200, 21 to 50 gives 350, and 51 or more
            ' gives 550. For example, 35 fails the first test, passes both parts of the second and
            ' fails the third, so cell 4 becomes 350.
            If Not numPoliza > 20 Then
                row.Cells(4).Value = 200
            End If
            If Not numPoliza < 21 Then
                If Not numPoliza > 50 Then
                    row.Cells(4).Value = 350
                End If
            End If
            If Not numPoliza < 51 Then
                row.Cells(4).Value = 550
            End If
        Next
        ' Sums cell 5 for all rows; Convert.ToDecimal turns an empty (Nothing) cell into 0, so
        ' months with no amount add nothing.
        Dim totalCant As Decimal
        For Each row As DataGridViewRow In Me.dgvRegistro.Rows
            totalCant = totalCant + Convert.ToDecimal(row.Cells(5).Value)
        Next
        lblTotal.Text = "-"
        lblTotal.Text = String.Format("{0:N2}", totalCant)
    End Sub

    ''' <summary>
    ''' Opens scrContacto in "G" mode with the company id and the company's name from empresa. If
    ''' the reader returns several rows, the last one read sets the label.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        scrContacto.lble.Text = "G"
        scrContacto.lblid.Text = lblid.Text
        Try
            Conexion_Global()
            _conexion.Open()
            Dim comando = New MySqlCommand("select * from empresa where id_empresa = @id_empresa", _conexion)
            comando.Parameters.AddWithValue("@id_empresa", lblid.Text)
            Dim reader = comando.ExecuteReader
            Do While reader.Read() = True
                scrContacto.lblEmpresa.Text = reader.GetString("nombre_e")
            Loop
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()
        scrContacto.Show()
    End Sub

    ''' <summary>
    ''' Same as ToolStripButton1_Click but in "E" mode. It also fills name, phone and email from
    ''' empresa_contacto; if the company has several contacts, the last one read stays in the text
    ''' boxes.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        scrContacto.lblid.Text = lblid.Text
        scrContacto.lble.Text = "E"
        Try
            Conexion_Global()
            _conexion.Open()
            Dim comando = New MySqlCommand("select * from empresa where id_empresa = @id_empresa", _conexion)
            comando.Parameters.AddWithValue("@id_empresa", lblid.Text)
            Dim reader = comando.ExecuteReader
            Do While reader.Read() = True
                scrContacto.lblEmpresa.Text = reader.GetString("nombre_e")
            Loop
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()
        Try
            Conexion_Global()
            _conexion.Open()
            Dim comando = New MySqlCommand("select empcon.nombre, empcon.telefono, empcon.correo from empresa_contacto empcon join empresa emp on empcon.id_empresa = emp.id_empresa where emp.id_empresa = @id_empresa", _conexion)
            comando.Parameters.AddWithValue("@id_empresa", lblid.Text)
            Dim reader = comando.ExecuteReader
            Do While reader.Read() = True
                scrContacto.tbNombre.Text = reader.GetString(0)
                scrContacto.tbTelefono.Text = reader.GetString(1)
                scrContacto.tbCorreo.Text = reader.GetString(2)
            Loop
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()
        scrContacto.Show()
    End Sub

    Private Sub PagarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PagarToolStripMenuItem.Click
        ' Acts on the grid's current row; the month name and year taken from it become the cobros
        ' key.
        Dim fila As Integer = dgvRegistro.CurrentRow.Index
        If dgvRegistro.Rows(fila).Cells(3).Value.ToString = "No pagado" Then
            Dim elMes As String = dgvRegistro.Rows(fila).Cells(1).Value.ToString
            Dim elAno As String = dgvRegistro.Rows(fila).Cells(0).Value.ToString
            Try
                Conexion_Global()
                _conexion.Open()
                ' The duplicate check above uses the grid state, not the database. The grid is
                ' marked Pagado only after the insert succeeds.
                Dim comando = New MySqlCommand("insert into cobros(id_empresa, mes, anio) values (@id_empresa, @mes, @anio)", _conexion)
                comando.Parameters.AddWithValue("@id_empresa", lblid.Text)
                comando.Parameters.AddWithValue("@mes", elMes)
                comando.Parameters.AddWithValue("@anio", elAno)
                Dim reader = comando.ExecuteReader
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Exit Sub inside Catch still runs Finally, so cerrar() is called, but the Close
                ' below and the status change are skipped and the row stays "No pagado".
                Exit Sub
            Finally
                cerrar()
            End Try
            _conexion.Close()
            ' Only the status cell changes here; the amount and note cells keep their values until
            ' the form is loaded again.
            dgvRegistro.Rows(fila).Cells(3).Value = "Pagado"
        Else
            MessageBox.Show("El mes ya fue pagado con anterioridad", "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Marks every cobros row for this company, month and year as 'Cancelado'. Load only reads rows
    ''' with estado 'Pagado', so a later payment for the same month inserts a new row instead of
    ''' reusing this one.
    ''' </summary>
    Private Sub CancelarPagoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarPagoToolStripMenuItem.Click
        Dim fila As Integer = dgvRegistro.CurrentRow.Index
        If dgvRegistro.Rows(fila).Cells(3).Value.ToString = "Pagado" Then
            Try
                Conexion_Global()
                _conexion.Open()
                Dim comando = New MySqlCommand("update cobros set estado = 'Cancelado' where id_empresa = @id_empresa and mes = @mes and anio = @anio", _conexion)
                comando.Parameters.AddWithValue("@id_empresa", lblid.Text)
                comando.Parameters.AddWithValue("@mes", dgvRegistro.Rows(fila).Cells(1).Value.ToString)
                comando.Parameters.AddWithValue("@anio", dgvRegistro.Rows(fila).Cells(0).Value.ToString)
                Dim reader = comando.ExecuteReader
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Finally
                cerrar()
            End Try
            _conexion.Close()
            dgvRegistro.Rows(fila).Cells(3).Value = "No pagado"
        Else
            MessageBox.Show("No se puede cancelar si no se a pagado", "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Saves the company's status and note as two separate updates, each with its own open and
    ''' close, so a failure in the first still lets the second run. It then pushes each row's amount
    ''' and note into cobros.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            Conexion_Global()
            _conexion.Open()
            Dim comando = New MySqlCommand("update empresa set estatus = @estatus where id_empresa = @id_empresa", _conexion)
            comando.Parameters.AddWithValue("@estatus", cbEstatus.Text)
            comando.Parameters.AddWithValue("@id_empresa", lblid.Text)
            Dim reader = comando.ExecuteReader
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()
        Try
            Conexion_Global()
            _conexion.Open()
            Dim comando = New MySqlCommand("update empresa set nota = @nota where id_empresa = @id_empresa", _conexion)
            comando.Parameters.AddWithValue("@nota", tbNota.Text)
            comando.Parameters.AddWithValue("@id_empresa", lblid.Text)
            Dim reader = comando.ExecuteReader
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()
        'En caso de que se haya puesto algun valor en pago se actualiza el pago
        Dim totalCant As Decimal
        For Each row As DataGridViewRow In Me.dgvRegistro.Rows
            ' Under late binding, a Nothing cell compares equal to "", so both empty and unset
            ' amount cells are skipped.
            If row.Cells(5).Value <> "" Then
                Dim pagoActua As Decimal = 0
                pagoActua = Convert.ToDecimal(row.Cells(5).Value)
                Try
                    Conexion_Global()
                    _conexion.Open()
                    ' Restricted to estado 'Pagado', so an amount typed on an unpaid or cancelled
                    ' month is not stored, although the total below still counts it.
                    Dim comando = New MySqlCommand("update cobros set cantidad = @cantidad where id_empresa = @id_empresa and mes = @mes and anio = @anio and estado = 'Pagado'", _conexion)
                    comando.Parameters.AddWithValue("@cantidad", CStr(pagoActua))
                    comando.Parameters.AddWithValue("@id_empresa", lblid.Text)
                    comando.Parameters.AddWithValue("@mes", CStr(row.Cells(1).Value))
                    comando.Parameters.AddWithValue("@anio", CStr(row.Cells(0).Value))
                    Dim reader = comando.ExecuteReader
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()
            End If
        Next
        ' Recomputes the total from the grid in the same way as on load, so it includes the edited
        ' amounts.
        For Each row As DataGridViewRow In Me.dgvRegistro.Rows
            totalCant = totalCant + Convert.ToDecimal(row.Cells(5).Value)
        Next
        lblTotal.Text = "-"
        lblTotal.Text = String.Format("{0:N2}", totalCant)
        'En caso de que se haya puesto algun valor en nota se actualiza nota
        For Each row As DataGridViewRow In Me.dgvRegistro.Rows
            ' Uses the same empty-cell rule and the same 'Pagado' restriction as the amount loop
            ' above.
            If row.Cells(6).Value <> "" Then
                Try
                    Conexion_Global()
                    _conexion.Open()
                    Dim comando = New MySqlCommand("update cobros set nota = @nota where id_empresa = @id_empresa and mes = @mes and anio = @anio and estado = 'Pagado'", _conexion)
                    comando.Parameters.AddWithValue("@nota", CStr(row.Cells(6).Value))
                    comando.Parameters.AddWithValue("@id_empresa", lblid.Text)
                    comando.Parameters.AddWithValue("@mes", CStr(row.Cells(1).Value))
                    comando.Parameters.AddWithValue("@anio", CStr(row.Cells(0).Value))
                    Dim reader = comando.ExecuteReader
                Catch ex As MySqlException
                    MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    cerrar()
                End Try
                _conexion.Close()
            End If
        Next
        MessageBox.Show("Empresa Actualziada", "Quarelio Cobros 2.1 2018", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Opens scrNota for the current row, whatever cell was double-clicked. CStr of an empty note
    ''' cell gives "", so the note box opens blank.
    ''' </summary>
    Private Sub dgvRegistro_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistro.CellDoubleClick
        scrNota.lblIdEmp.Text = lblid.Text
        scrNota.lblMes.Text = dgvRegistro.CurrentRow.Cells(1).Value.ToString
        scrNota.lblAnio.Text = dgvRegistro.CurrentRow.Cells(0).Value.ToString
        scrNota.tbNota.Text = CStr(dgvRegistro.CurrentRow.Cells(6).Value)
        scrNota.Show()
    End Sub

    Private Sub lblCorreo_DoubleClick(sender As Object, e As EventArgs) Handles lblCorreo.DoubleClick
        ' Clears the clipboard first so that only the email text is left on it.
        Clipboard.Clear()
        Clipboard.SetText(lblCorreo.Text)
    End Sub

    ''' <summary>
    ''' Builds a dsEstadoCuenta dataset with one dtGenerales row (name, tbEmp, RFC, title) and one
    ''' dtDetalle row per month. It binds the dataset to a crEstadoCuenta report and shows it
    ''' modally in scrPdf.
    ''' </summary>
    Private Sub btnPdf1_Click(sender As Object, e As EventArgs) Handles btnPdf1.Click
        Dim dt As New dsEstadoCuenta
        dt.dtGenerales.AdddtGeneralesRow(lblNombre.Text, tbEmp.Text, lblRFC.Text, "ESTADO DE CUENTA")
        For Each row As DataGridViewRow In Me.dgvRegistro.Rows
            ' Only months whose status is exactly "No pagado" appear on the statement. Each detail
            ' row carries month name, year and the fee tier from cell 4, followed by 0 and two
            ' empty strings.
            If row.Cells(3).Value = "No pagado" Then
                dt.dtDetalle.AdddtDetalleRow(row.Cells(1).Value, row.Cells(0).Value, row.Cells(4).Value, 0, "", "")
            End If
        Next
        Dim crp As New crEstadoCuenta
        crp.SetDataSource(dt)
        Dim scr As New scrPdf
        scr.crv1.ReportSource = crp
        scr.ShowDialog()
    End Sub
End Class
