' Builds connections to a MySQL database and a Firebird database and keeps one shared connection
' object for each, which the forms open, use and then close through cerrar or cerrarfb.
' Conexion_Global must run before each Open, because it replaces _conexion with a new, unopened
' MySqlConnection. conexion_Globalfb instead reuses _conexionfb and only resets its connection
' string, taking the database file from var_globales.ruta.
Imports MySql.Data.MySqlClient
Imports FirebirdSql.Data.FirebirdClient

Module mod_con

    Public _cadena As String
    Public _cadenafb As String
    Public _conexion As New MySqlConnection
    Public _conexionfb As New FbConnection
    Function Conexion_Global() As Boolean
        Dim host As String = "localhost"
        Dim user As String = "root"
        Dim pass As String = "YOUR_MYSQL_PASSWORD"
        Dim bd As String = "config_conta"


        Conexion_Global = True
        Try
            ' Each part is trimmed, so stray spaces in host, user, password or database name do
            ' not reach the connection string.
            _cadena = "server= " & host.Trim & ";user id=" & user.Trim & ";password=" & pass.Trim & ";database=" & bd.Trim & ""
            ' The old object in _conexion is replaced here, so callers must call Open after this
            ' function and close the connection through cerrar.
            _conexion = New MySqlConnection(_cadena)
        Catch ex As MySqlException
            MessageBox.Show("Error: " & vbNewLine & ex.ToString, "Nombre de la App", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Conexion_Global = False
        End Try
    End Function
    Sub cerrar()
        _conexion.Close()
    End Sub

    Function conexion_Globalfb() As Boolean
        Dim cb As New FbConnectionStringBuilder
        'Servidor Version Fire Bird  
        cb.ServerType = FbServerType.Default

        cb.DataSource = "localhost"
        cb.UserID = "sysdba"
        cb.Password = "YOUR_FIREBIRD_PASSWORD"
        cb.Dialect = 3

        ' Changing var_globales.ruta before this call points the connection at another database
        ' file.
        cb.Database = var_globales.ruta

        ' With pooling off, each Close ends the server connection instead of keeping it in a pool.
        cb.Pooling = False

        conexion_Globalfb = True

        Try
            ' An open connection rejects a new connection string, so _conexionfb has to be closed
            ' before this call.
            _conexionfb.ConnectionString = cb.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Pelravio", MessageBoxButtons.OK, MessageBoxIcon.Error)
            conexion_Globalfb = False
        End Try


    End Function
    Sub cerrarfb()

        _conexionfb.Close()

    End Sub
End Module
