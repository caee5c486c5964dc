' Registers a new contador name in three separate connection rounds that must run in this order.
' The first checks for an exact duplicate. The second inserts the name. The third reloads every
' name into Form1.cbContador. Each round opens a connection through Conexion_Global and closes it
' in Finally.
Imports MySql.Data.MySqlClient

Public Class scrAltacontador

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Dim existe As Boolean = False

        ' Only a fully empty box is rejected, so a name made only of spaces is still checked and
        ' stored.
        If tbContador.Text = "" Then
            MessageBox.Show("El campo nombre no puede permanecer vacio", "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        Try
            Conexion_Global()
            _conexion.Open()

            ' Any returned row counts as a duplicate. If this query fails, nothing is stored.
            Dim cmd = New MySqlCommand("select * from contador where nombre = @nombre", _conexion)
            cmd.Parameters.AddWithValue("@nombre", tbContador.Text)

            Dim datos = cmd.ExecuteReader
            While datos.Read
                existe = True
            End While
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Exit Sub inside Catch still runs the Finally block before leaving.
            Exit Sub
        Finally
            cerrar()
        End Try
        _conexion.Close()


        If existe Then
            MessageBox.Show("No se puede registrar dos veces el mismo nombre", "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            Conexion_Global()
            _conexion.Open()

            Dim cmd = New MySqlCommand("insert into contador(nombre) values (@nombre)", _conexion)
            cmd.Parameters.AddWithValue("@nombre", tbContador.Text)

            ' ExecuteReader runs the insert, and no rows are read back.
            Dim datos = cmd.ExecuteReader
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            cerrar()
        End Try
        _conexion.Close()

        ' The list is cleared before reloading. If the reload fails, the error is shown but the
        ' sub goes on to its success message.
        Form1.cbContador.Items.Clear()
        Try
            Conexion_Global()
            _conexion.Open()

            Dim cmd = New MySqlCommand("select * from contador", _conexion)

            Dim datos = cmd.ExecuteReader
            While datos.Read
                Form1.cbContador.Items.Add(datos.GetString("nombre"))
            End While
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()

        MessageBox.Show("Contador dado de alta correctamente", "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Clearing the box lets the next name be typed right away.
        tbContador.Text = ""
    End Sub
End Class
