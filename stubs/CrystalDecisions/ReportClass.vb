' Stand-in for Crystal Reports' report class: it holds the data set handed to it, which the
' stand-in viewer shows. No layout is rendered.
Namespace CrystalReports.Engine
    Public Class ReportClass
        Friend DataSource As DataSet

        Public Sub SetDataSource(dataSet As DataSet)
            DataSource = dataSet
        End Sub
    End Class
End Namespace
