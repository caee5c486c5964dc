Imports System.IO
Imports System.IO.Compression

''' <summary>The trial balance and chart of accounts exports, started from a company's context menu.</summary>
<Collection("Program")>
Public Class ExportTests
    Implements IDisposable
    ''' <summary>
    ''' Each test gets its own new empty folder under the temp path. xUnit builds a new instance for
    ''' every test, and Dispose deletes the folder with all its contents.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "cobrosgo-" & Guid.NewGuid().ToString("N"))).FullName

    ''' <summary>
    ''' Export selects ALFA, clicks the given menu item and fills year and send type in the dialog.
    ''' It then presses Aceptar `times` times, queuing the folder before each press so the harness
    ''' types it into the save dialog. With cancel nothing is queued, so the save dialog is closed
    ''' without a file. The result is every message shown during the run.
    ''' </summary>
    Private Function Export(menu As Func(Of CobrosGo.Form1, ToolStripMenuItem), year As String, sendType As String, Optional cancel As Boolean = False, Optional times As Integer = 1) As List(Of String)
        Run(Sub()
                SelectRow(Forms.Form1.dgvEmpresas, 1, "ALFA")
                menu(Forms.Form1).PerformClick()
                Dim dialog = Forms.scrSeleccionaAnio
                dialog.cbAnio.Text = year
                dialog.cbTipoen.Text = sendType
                For i = 1 To times
                    If Not cancel Then Answers.Enqueue(folder)
                    dialog.btnAceptar.PerformClick()
                Next
                dialog.Close()
                ' Clearing drops any folder that was queued but never used, for example when the
                ' export was refused before saving, so it cannot answer a later run.
                Answers.Clear()
            End Sub)
        Return Messages.ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub Balance_writes_a_zipped_XML_a_month_with_every_account_that_moved()
        ' Twelve zips are written, one per month ("??" matches the two-digit month), but only one
        ' confirmation is shown.
        Assert.Equal({"Archivos xml Exportados Corretamente."}, Export(Function(f) f.BalanzaToolStripMenuItem, "2018", "C"))
        Assert.Equal(12, Directory.GetFiles(folder, "AAA010101AAA2018??BC.zip").Length)
        Dim xml As String
        ' Each zip holds one XML entry with the same name as the zip.
        Using zip = ZipFile.OpenRead(Path.Combine(folder, "AAA010101AAA201801BC.zip"))
            Using reader As New StreamReader(zip.GetEntry("AAA010101AAA201801BC.xml").Open())
                xml = reader.ReadToEnd()
            End Using
        End Using
        Assert.Contains("RFC=""AAA010101AAA"" Mes=""01"" Anio=""2018"" TipoEnvio=""C"" FechaModBal=""2018-01-01"">", xml)
        ' Each final balance is opening plus debit minus credit: for 101-000, 1000 + 200 − 500 =
        ' 700; for 401-000, 0 + 0 − 200 = −200.
        Assert.Contains("<BCE:Ctas NumCta=""101-000"" SaldoIni=""1000"" Debe=""200"" Haber=""500"" SaldoFin=""700""/>", xml)
        Assert.Contains("<BCE:Ctas NumCta=""401-000"" SaldoIni=""0"" Debe=""0"" Haber=""200"" SaldoFin=""-200""/>", xml)
        ' Going by the test name, 201-000 is left out because it had no movement.
        Assert.DoesNotContain("201-000", xml)
        Try
            ' A 13-character RFC must appear in the file names as stored. The Finally block
            ' restores the seeded RFC for other tests.
            Firebird("ALFA", "update datos_empresa set rfc = 'AAAA010101AAA'")
            ' Pressing Aceptar twice in the same dialog runs the whole export twice, with one
            ' confirmation each time.
            Assert.Equal({"Archivos xml Exportados Corretamente.", "Archivos xml Exportados Corretamente."}, Export(Function(f) f.BalanzaToolStripMenuItem, "2018", "N", times:=2))
            Assert.Equal(12, Directory.GetFiles(folder, "AAAA010101AAA2018??BN.zip").Length)
        Finally
            Firebird("ALFA", "update datos_empresa set rfc = 'AAA010101AAA'")
        End Try
    End Sub

    <Fact>
    Public Sub Balance_needs_a_send_type_a_year_and_a_chosen_file()
        ' An empty send type is refused before any save dialog is shown.
        Assert.Equal({"El campo TIPO DE ENVIO no puede permanecer vacio"}, Export(Function(f) f.BalanzaToolStripMenuItem, "2018", ""))
        ' Cancelling the save dialog ends the export with no message at all.
        Assert.Empty(Export(Function(f) f.BalanzaToolStripMenuItem, "2018", "N", cancel:=True))
        ' With no year, the run shows twelve messages, none of them the success text, and writes
        ' nothing.
        Dim messages = Export(Function(f) f.BalanzaToolStripMenuItem, "", "N")
        Assert.Equal(12, messages.Count)
        Assert.DoesNotContain("Archivos xml Exportados Corretamente.", messages)
        Assert.Empty(Directory.GetFileSystemEntries(folder))
    End Sub

    <Fact>
    Public Sub Catalog_writes_every_account_with_its_SAT_code_level_and_nature()
        ' The catalog takes no send type and writes a single plain XML, not a zip, named for month
        ' 01.
        Assert.Equal({"Archivo xml Exportado Corretamente."}, Export(Function(f) f.CatalogoToolStripMenuItem, "2018", ""))
        Dim xml = File.ReadAllText(Path.Combine(folder, "AAA010101AAA201801CT.xml"))
        Assert.Contains("RFC=""AAA010101AAA"" Mes=""01"" Anio=""2018"">", xml)
        Assert.Contains("<catalogocuentas:Ctas CodAgrup=""101.01"" NumCta=""101-000"" Desc=""Caja"" Nivel=""2"" Natur=""D""/>", xml)
        Assert.Contains("<catalogocuentas:Ctas CodAgrup=""301"" NumCta=""301-000"" Desc=""Capital"" Nivel=""1"" Natur=""A""/>", xml)
        ' The ampersand must be escaped; LoadXml throws if the output is not well-formed XML.
        Assert.Contains("Desc=""Bancos &amp; Inversiones""", xml)
        Call New Xml.XmlDocument().LoadXml(xml)
    End Sub

    <Fact>
    Public Sub Catalog_needs_a_year_and_every_account_with_SAT_code_and_nature()
        Dim messages = Export(Function(f) f.CatalogoToolStripMenuItem, "", "")
        messages.AddRange(Export(Function(f) f.CatalogoToolStripMenuItem, "2018", "", cancel:=True))
        Try
            ' Blanking first the SAT code and then the nature of account 5 must each stop the
            ' export with an error naming that account. The Finally block restores both values.
            Firebird("ALFA", "update cuentas_co set cuenta_sat = '' where cuenta_id = 5")
            messages.AddRange(Export(Function(f) f.CatalogoToolStripMenuItem, "2018", ""))
            Firebird("ALFA", "update cuentas_co set cuenta_sat = '401.01', naturaleza = '' where cuenta_id = 5")
            messages.AddRange(Export(Function(f) f.CatalogoToolStripMenuItem, "2018", ""))
        Finally
            Firebird("ALFA", "update cuentas_co set cuenta_sat = '401.01', naturaleza = 'A' where cuenta_id = 5")
        End Try
        Assert.Equal({"Error, el campo AÑO no puede permanecer vacio", "Error, cuenta 401-000 sin numero sat", "Error, cuenta 401-000 sin naturaleza"}, messages)
        Assert.Empty(Directory.GetFileSystemEntries(folder))
        ' The working directory is checked too, so a refused export must leave no file there
        ' either.
        Assert.Empty(Directory.GetFiles(Environment.CurrentDirectory, "AAA010101AAA*"))
    End Sub
End Class
