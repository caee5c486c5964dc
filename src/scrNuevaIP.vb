' Registers a new IP in the ip table and refreshes Form1's cbIP list. It rejects empty text, looks
' the IP up, inserts it only if no row was found, then reloads the list. Each step opens its own
' connection through Conexion_Global and closes it with cerrar and Close.
Imports MySql.Data.MySqlClient

Public Class scrNuevaIP
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Becomes True if the lookup returns any row.
        Dim SiEsta As Boolean = False
        If tbIP.Text = "" Then
            MessageBox.Show("El campo ip no puede permanecer vacio", "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim comando As MySqlCommand
        Dim registro As MySqlDataReader
        Try
            Conexion_Global()
            _conexion.Open()

            comando = New MySqlCommand("select * from ip where ip = @ip", _conexion)
            comando.Parameters.AddWithValue("@ip", tbIP.Text)
            registro = comando.ExecuteReader()

            ' Any single row is enough to mark the IP as already present.
            While registro.Read()
                SiEsta = True

            End While
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A failed lookup ends here, so nothing is inserted.
            Exit Sub
        Finally
            cerrar()
        End Try
        _conexion.Close()

        If SiEsta Then
            MessageBox.Show("No se puede registrar dos veces la misma ip", "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            Conexion_Global()
            _conexion.Open()
            comando = New MySqlCommand("insert into ip(ip) values (@ip)", _conexion)
            comando.Parameters.AddWithValue("@ip", tbIP.Text)
            ' ExecuteReader only runs the insert; no rows are read back.
            registro = comando.ExecuteReader()
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A failed insert stops before the reload, so the combo box keeps its old items.
            Exit Sub
        Finally
            cerrar()
        End Try
        _conexion.Close()

        ' The list is emptied and refilled from the whole table, so it includes the new IP.
        Form1.cbIP.Items.Clear()
        Try
            Conexion_Global()
            _conexion.Open()
            comando = New MySqlCommand("select * from ip", _conexion)
            registro = comando.ExecuteReader()

            While registro.Read()
                Form1.cbIP.Items.Add(registro.GetString("ip"))
            End While
        Catch ex As MySqlException
            ' There is no Exit Sub here. If the reload fails, the success message still appears
            ' and the text box is cleared, but the list may be empty or only partly filled.
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()
        End Try
        _conexion.Close()

        MessageBox.Show("Contador dado de alta correctamente", "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Information)
        tbIP.Text = ""
    End Sub
End Class
