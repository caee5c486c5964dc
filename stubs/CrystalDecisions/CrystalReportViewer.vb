' Stand-in for Crystal Reports' viewer: a read-only text box that lists, table by table, the rows
' of the report's data set, one line a row, so the report can be read on screen.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace Windows.Forms
    Public Enum ToolPanelViewType
        None
    End Enum

    Public Class CrystalReportViewer
        Inherits TextBox

        Private _reportSource As Object

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Both
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property ToolPanelView As ToolPanelViewType

        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(value As Object)
                _reportSource = value
                Dim lines As New List(Of String)
                Dim report = TryCast(value, ReportClass)
                If report IsNot Nothing AndAlso report.DataSource IsNot Nothing Then
                    For Each table As DataTable In report.DataSource.Tables
                        For Each row As DataRow In table.Rows
                            lines.Add(String.Join(" | ", row.ItemArray))
                        Next
                    Next
                End If
                Text = String.Join(Environment.NewLine, lines)
            End Set
        End Property
    End Class
End Namespace
