' Saves a note on a company's paid charges for one month and year, then shows it in scrDetalle's
' grid and closes. The grid's current row index is read first, so the cell written at the end
' belongs to the row that was selected when saving began.
Imports MySql.Data.MySqlClient

Public Class scrNota
    Private Sub tsbtnGuardar_Click(sender As Object, e As EventArgs) Handles tsbtnGuardar.Click
        Dim iRow As Integer = scrDetalle.dgvRegistro.CurrentRow.Index
        Dim comando As MySqlCommand
        Dim registro As MySqlDataReader
        Try
            Conexion_Global()
            _conexion.Open()
            ' Every row matching the company, month and year with estado 'Pagado' gets the same
            ' note. If none match, nothing changes in the table, but the grid cell is still
            ' updated.
            comando = New MySqlCommand("update cobros set nota = @nota where id_empresa = @id_empresa and mes = @mes and anio = @anio and estado = 'Pagado'", _conexion)
            comando.Parameters.AddWithValue("@nota", tbNota.Text)
            comando.Parameters.AddWithValue("@id_empresa", Me.lblIdEmp.Text)
            comando.Parameters.AddWithValue("@mes", Me.lblMes.Text)
            comando.Parameters.AddWithValue("@anio", Me.lblAnio.Text)
            registro = comando.ExecuteReader()
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On a database error the grid keeps its old value and the form stays open.
            Exit Sub
        Finally
            cerrar()
        End Try
        _conexion.Close()

        scrDetalle.dgvRegistro.Rows(iRow).Cells(6).Value = tbNota.Text

        Me.Close()
    End Sub
End Class
