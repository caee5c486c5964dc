Imports MySql.Data.MySqlClient

''' <summary>
''' Adds or edits a company's contact. scrDetalle fills the hidden lble ("G" to add, "E" to edit)
''' and lblid (id_empresa) before showing it.
''' </summary>
Public Class scrContacto

    ''' <summary>
    ''' The same button both adds and edits: lble "G" inserts a contact for the company in lblid,
    ''' and any other value updates instead. A MySQL error is shown and leaves the form open;
    ''' otherwise success is reported and the form closes.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Try
            Conexion_Global()
            _conexion.Open()
            Dim cmd As MySqlCommand
            If lble.Text = "G" Then
                cmd = New MySqlCommand("insert into empresa_contacto(id_empresa, nombre, telefono, correo) values (@id_empresa, @nombre, @telefono, @correo)", _conexion)
            Else
                cmd = New MySqlCommand("update empresa_contacto set nombre = @nombre, telefono = @telefono, correo = @correo where id_empresa = @id_empresa", _conexion)
            End If
            ' All four parameters are bound in both cases. The update matches rows by id_empresa
            ' alone, so it rewrites every contact row of that company.
            cmd.Parameters.AddWithValue("@id_empresa", lblid.Text)
            cmd.Parameters.AddWithValue("@nombre", tbNombre.Text)
            cmd.Parameters.AddWithValue("@telefono", tbTelefono.Text)
            cmd.Parameters.AddWithValue("@correo", tbCorreo.Text)
            cmd.ExecuteNonQuery()
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Exit Sub skips the success message and Close, but the Finally block still runs
            ' cerrar first.
            Exit Sub
        Finally
            cerrar()
        End Try
        _conexion.Close()

        MessageBox.Show("Contacto guardado correctamente", "CobrosGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub
End Class
