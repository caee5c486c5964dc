''' <summary>
''' The statement of account report. btnPdf1_Click in scrDetalle hands it a dsEstadoCuenta with
''' SetDataSource and shows it in scrPdf.
''' </summary>
Public Class crEstadoCuenta
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

End Class
