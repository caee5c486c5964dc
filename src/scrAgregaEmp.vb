' Assigns a company to a user. Load fills cbEmp with every company name. A change of selection
' looks up that name's id and puts it in lblEmp. The button runs the lookup again and inserts the
' pair of id and lblUs.Text into empresa_user. Each handler gets a fresh connection from
' Conexion_Global, opens it, and closes it in Finally.
Imports MySql.Data.MySqlClient

Public Class scrAgregaEmp

    Private Sub scrAgregaEmp_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Try

            Conexion_Global()

            _conexion.Open()

            ' Company names are added in the order the server returns them, with no sorting.
            Dim cmd_empresas As New MySqlCommand("select nombre_e from empresa", _conexion)


            Dim data_empresa As MySqlDataReader = cmd_empresas.ExecuteReader()
            While data_empresa.Read
                cbEmp.Items.Add(data_empresa.GetString("nombre_e"))
            End While

        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally closes the connection whether or not the query threw, and the second close
            ' after the block then does nothing.
            cerrar()

        End Try
        _conexion.Close()
    End Sub

    Private Sub cbEmp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEmp.SelectedIndexChanged
        Try
            Conexion_Global()

            _conexion.Open()

            ' The name is matched exactly as it appears in the box, and it is bound as a
            ' parameter.
            Dim cmd_empresas As New MySqlCommand("select id_empresa from empresa where nombre_e = @nombre_e", _conexion)
            cmd_empresas.Parameters.AddWithValue("@nombre_e", cbEmp.Text)


            Dim data_empresa As MySqlDataReader = cmd_empresas.ExecuteReader()
            ' If several companies share one name, the last row's id wins. If there is no row,
            ' lblEmp keeps its earlier text.
            While data_empresa.Read
                ' For example, picking a company whose id is 7 sets lblEmp to "7".
                lblEmp.Text = data_empresa.GetString("id_empresa")
            End While

        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()

        End Try
        _conexion.Close()
    End Sub

    Private Sub btnAgre_Click(sender As Object, e As EventArgs) Handles btnAgre.Click

        ' The id is looked up again for the name in the box, so an empty box or a name not in the
        ' list leaves "0" and nothing is stored.
        lblEmp.Text = "0"
        cbEmp_SelectedIndexChanged(sender, e)
        If lblEmp.Text = "0" Then
            MessageBox.Show("Seleccione una empresa de la lista", "CobroGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            Conexion_Global()

            _conexion.Open()

            ' The id comes from the label as text, and the success message shows only if the
            ' insert raises no exception.
            Dim cmd_empresas As New MySqlCommand("insert into empresa_user (id_empresa, usuario) values (@id_empresa, @usuario)", _conexion)
            cmd_empresas.Parameters.AddWithValue("@id_empresa", lblEmp.Text)
            cmd_empresas.Parameters.AddWithValue("@usuario", lblUs.Text)


            Dim data_empresa As MySqlDataReader = cmd_empresas.ExecuteReader()
            MessageBox.Show("Empresa asignada con exito", "CobroGO (C) 2018", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The form closes inside Try, and Finally still closes the connection afterward.
            Me.Close()
        Catch ex As MySqlException
            MessageBox.Show(ex.Message, "Punto de Venta (C) 2016", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cerrar()

        End Try
        _conexion.Close()

    End Sub

    Private Sub cbEmp_KeyDown(sender As Object, e As KeyEventArgs) Handles cbEmp.KeyDown
        Select Case e.KeyData
            Case Keys.Return
                ' Enter only moves focus to the button and does not click it.
                btnAgre.Focus()
        End Select
    End Sub
End Class
