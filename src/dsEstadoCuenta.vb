''' <summary>
''' Data of the statement of account: dtGenerales holds the heading (contact, company, RFC,
''' title), dtDetalle one row for each unpaid month.
''' </summary>
Public Class dsEstadoCuenta
    Inherits DataSet

    Public ReadOnly dtGenerales As New dtGeneralesDataTable
    Public ReadOnly dtDetalle As New dtDetalleDataTable

    ''' <summary>
    ''' The two tables are added to Tables in this order, so anything that walks Tables in order,
    ''' such as the viewer, meets the heading row before the month rows.
    ''' </summary>
    Public Sub New()
        DataSetName = "dsEstadoCuenta"
        Tables.Add(dtGenerales)
        Tables.Add(dtDetalle)
    End Sub

    Public Class dtGeneralesDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("dtGenerales")
            Columns.Add("contacto")
            Columns.Add("empresa")
            Columns.Add("rfc")
            Columns.Add("titulo")
        End Sub

        ''' <summary>
        ''' Values are matched to columns by position, so the argument order must follow the column
        ''' order set in the constructor.
        ''' </summary>
        Public Function AdddtGeneralesRow(contacto As String, empresa As String, rfc As String, titulo As String) As DataRow
            Return Rows.Add(contacto, empresa, rfc, titulo)
        End Function
    End Class

    Public Class dtDetalleDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("dtDetalle")
            Columns.Add("mes")
            Columns.Add("anio")
            ' Only the two amounts are typed Decimal, which keeps their cents; the other columns
            ' get the default String type.
            Columns.Add("cantidad", GetType(Decimal))
            Columns.Add("abono", GetType(Decimal))
            Columns.Add("concepto")
            Columns.Add("nota")
        End Sub

        Public Function AdddtDetalleRow(mes As String, anio As String, cantidad As Decimal, abono As Decimal, concepto As String, nota As String) As DataRow
            Return Rows.Add(mes, anio, cantidad, abono, concepto, nota)
        End Function
    End Class
End Class
