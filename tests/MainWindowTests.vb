''' <summary>Jobs of the main window: the company list, search, accountants, IPs and users.</summary>
Public Class MainWindowTests

    <Fact>
    Public Sub Start_lists_the_companies_in_both_databases_and_fills_the_combos_and_users()
        Run(Sub()
                Dim f = Forms.Form1
                Assert.Equal({"ALFA", "BETA"}, Column(f.dgvEmpresas, 1).Where(Function(b) b <> "").ToArray())
                Assert.Equal("Ana Torres", f.dgvEmpresas.Rows(1).Cells(2).Value)
                Assert.Contains("ALFA", f.cbEmpresa.Items.Cast(Of String))
                Assert.DoesNotContain("BETA", f.cbEmpresa.Items.Cast(Of String))
                Assert.Contains("Ana Torres", f.cbContador.Items.Cast(Of String))
                Assert.Contains("10.1.1.20", f.cbIP.Items.Cast(Of String))
                Assert.Contains("ana", Column(f.dgvListUsuarios, 1))
            End Sub)
    End Sub
End Class
