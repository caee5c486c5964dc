''' <summary>
''' Holds shared values: ruta is the Firebird database file path that conexion_Globalfb reads, and
''' ipbase, anio and mes start as Nothing.
''' </summary>
Public Class var_globales
    Public Shared ruta As String = "C:/Microsip datos/System/CONFIG.FDB"
    Public Shared ipbase As String
    Public Shared anio As String
    Public Shared mes As String

End Class
