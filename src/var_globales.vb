Public Class var_globales
    ''' <summary>
    ''' Default Firebird database path read by conexion_Globalfb. Set it before connecting to
    ''' use another file.
    ''' </summary>
    Public Shared ruta As String = "C:/Microsip dato/System/CONFIG.FDB"
    Public Shared ipbase As String

End Class
