' Exports accounting data from a company's Firebird database as XML files, in one of two modes
' chosen by the text of lbltipo. In "balanza" mode the click handler reads the company tax ID and
' asks for a save location through getPath. It then runs a balance query into dgvSum for each of
' the twelve months, writes one XML file into its own folder, and hands that folder to comprime,
' which zips it and removes the folder. In "catalogo" mode it loads the account catalog into
' DataGridView1, checks the rows and writes a single XML file at the chosen path. Form fields
' carry the tax ID, the chosen path and the output stream between steps, so getPath runs only
' after rfc, anio and mes are set.
Imports FirebirdSql.Data.FirebirdClient
Imports MySql.Data.MySqlClient
Imports System.IO

''' <summary>
''' Form whose lbltipo label decides which export btnAceptar runs; cbAnio supplies the year and
''' cbTipoen the send type.
''' </summary>
Public Class scrSeleccionaAnio
    ''' <summary>
    ''' Tax ID read from DATOS_EMPRESA with spaces removed; it prefixes every suggested name, folder
    ''' and file.
    ''' </summary>
    Dim rfc As String
    ''' <summary>
    ''' Path chosen in the save dialog, or empty when it was cancelled; balance mode uses only its
    ''' folder.
    ''' </summary>
    Dim txtDir As String
    ''' <summary>
    ''' Text of the account number and the four amounts of the balance row being written.
    ''' </summary>
    Dim colum1 As String = "", colum2 As String = "", colum3 As String = "", colum4 As String = "", colum5 As String = ""
    Dim rutaDestino As String
    ''' <summary>
    ''' Stream for the current month's balance XML, created and closed once per month.
    ''' </summary>
    Dim fs As FileStream
    Dim carpeta As String
    ''' <summary>
    ''' Runs the export named by lbltipo; both branches stop early with a message on empty input or
    ''' a database error.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' The shared path may have moved to another database while this window stayed open (the
        ' balance sets it back to CONFIG.FDB when it ends), so each export points it at this company.
        var_globales.ruta = "C:/Microsip datos/" & lblBase.Text & ".FDB"
        DataGridView1.Enabled = True
        ' Cleared so a repeated catalog export does not append to the rows of the previous one.
        DataGridView1.Rows.Clear()
        If lbltipo.Text = "balanza" Then
            anio = cbAnio.Text
            ' mes starts at 01, so the name suggested by getPath carries month 01.
            mes = "01"
            If cbTipoen.Text = "" Then
                MsgBox("El campo TIPO DE ENVIO no puede permanecer vacio")
                Exit Sub
            End If
            Dim oldCursor As Cursor = Cursor
            Try
                conexion_Globalfb()
                _conexionfb.Open()
                Dim comandorfc As FbCommand = New FbCommand("SELECT * FROM DATOS_EMPRESA", _conexionfb)
                Dim readerrfc As FbDataReader = comandorfc.ExecuteReader
                Do While readerrfc.Read
                    ' Column 16 holds the tax ID; if the table returns several rows, the last one
                    ' read wins.
                    rfc = readerrfc.GetString(16)
                    rfc = rfc.Replace(" ", "")
                Loop
                readerrfc.Close()
            Catch ex As Exception
                ' A Firebird error stops the export before anything is written.
                MessageBox.Show(ex.Message, "ContaGo (C) 2017", MessageBoxButtons.OK, MessageBoxIcon.Error)
                _conexionfb.Close()
                Exit Sub
            Finally
                cerrar()
            End Try
            _conexionfb.Close()
            Dim fechainicio As String
            Dim fechafinal As String
            Dim tipobal As String
            getPath()
            ' A cancelled dialog ends the export here, before any folder or file exists.
            If txtDir = "" Then Exit Sub
            ' Any send type other than N gets BC in folder and file names, while the XML header
            ' carries the combo text as typed.
            If cbTipoen.Text = "N" Then
                tipobal = "BN"
            Else
                tipobal = "BC"
            End If
            Dim i As Integer
            ' Set by any month whose query or file write fails; the loop still tries the remaining
            ' months, and the success message appears only when none failed.
            Dim fallo As Boolean = False
            For i = 1 To 12
                Try
                    ' The wait cursor is set each month and restored in the Finally below, even
                    ' when a month fails.
                    Cursor = Cursors.WaitCursor
                    If i = 1 Then
                        ' Dates are built as yyyy-MM-dd text from the combo, for example
                        ' 2021-01-01 to 2021-01-31, and passed as parameters to BALANZAMARIO.
                        fechainicio = cbAnio.Text + "-01-01"
                        fechafinal = cbAnio.Text + "-01-31"
                        mes = "01"
                    End If
                    If i = 2 Then
                        ' Leap years end February on the 29th. A year that is not a number ends it
                        ' on the 28th.
                        Dim anioFebrero As Integer
                        ' For example, 2020 gives 2020-02-29 and 2021 gives 2021-02-28; the 1 to
                        ' 9999 check keeps IsLeapYear from throwing on an out-of-range year.
                        If Integer.TryParse(cbAnio.Text, anioFebrero) AndAlso anioFebrero >= 1 AndAlso anioFebrero <= 9999 AndAlso DateTime.IsLeapYear(anioFebrero) Then
                            fechainicio = cbAnio.Text + "-02-01"
                            fechafinal = cbAnio.Text + "-02-29"
                            mes = "02"
                        Else
                            fechainicio = cbAnio.Text + "-02-01"
                            fechafinal = cbAnio.Text + "-02-28"
                            mes = "02"
                        End If
                    End If
                    If i = 3 Then
                        fechainicio = cbAnio.Text + "-03-01"
                        fechafinal = cbAnio.Text + "-03-31"
                        mes = "03"
                    End If
                    If i = 4 Then
                        fechainicio = cbAnio.Text + "-04-01"
                        fechafinal = cbAnio.Text + "-04-30"
                        mes = "04"
                    End If
                    If i = 5 Then
                        fechainicio = cbAnio.Text + "-05-01"
                        fechafinal = cbAnio.Text + "-05-31"
                        mes = "05"
                    End If
                    If i = 6 Then
                        fechainicio = cbAnio.Text + "-06-01"
                        fechafinal = cbAnio.Text + "-06-30"
                        mes = "06"
                    End If
                    If i = 7 Then
                        fechainicio = cbAnio.Text + "-07-01"
                        fechafinal = cbAnio.Text + "-07-31"
                        mes = "07"
                    End If
                    If i = 8 Then
                        fechainicio = cbAnio.Text + "-08-01"
                        fechafinal = cbAnio.Text + "-08-31"
                        mes = "08"
                    End If
                    If i = 9 Then
                        fechainicio = cbAnio.Text + "-09-01"
                        fechafinal = cbAnio.Text + "-09-30"
                        mes = "09"
                    End If
                    If i = 10 Then
                        fechainicio = cbAnio.Text + "-10-01"
                        fechafinal = cbAnio.Text + "-10-31"
                        mes = "10"
                    End If
                    If i = 11 Then
                        fechainicio = cbAnio.Text + "-11-01"
                        fechafinal = cbAnio.Text + "-11-30"
                        mes = "11"
                    End If
                    If i = 12 Then
                        fechainicio = cbAnio.Text + "-12-01"
                        fechafinal = cbAnio.Text + "-12-31"
                        mes = "12"
                    End If
                    ' Cleared every month. If the query below fails, that month gets no file.
                    dgvSum.Rows.Clear()
                    Try
                        conexion_Globalfb()
                        _conexionfb.Open()
                        Dim comandobalanza As FbCommand = New FbCommand("select * from BALANZAMARIO (@fechainicio, @fechafinal);", _conexionfb)
                        comandobalanza.Parameters.AddWithValue("@fechainicio", fechainicio)
                        comandobalanza.Parameters.AddWithValue("@fechafinal", fechafinal)
                        Dim readerbalanza As FbDataReader = comandobalanza.ExecuteReader
                        Do While readerbalanza.Read = True
                            ' Each result row gives three text columns and four amounts; only
                            ' column 2, the account number, and the amounts reach the XML.
                            dgvSum.Rows.Add(readerbalanza.GetString(0), readerbalanza.GetString(1), readerbalanza.GetString(2), readerbalanza.GetDecimal(3), readerbalanza.GetDecimal(4), readerbalanza.GetDecimal(5), readerbalanza.GetDecimal(6))
                        Loop
                        readerbalanza.Close()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Punto de Venta (C) 2018",
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                        _conexionfb.Close()
                        fallo = True
                        ' Continue For still runs the Finally, so the cursor is restored before
                        ' the next month starts.
                        Continue For
                    End Try
                    _conexionfb.Close()
                    'Inicio de la creacion del archivo xml
                    Dim contcuentas As Integer = 0
                    ' The folder of the chosen file, whatever its name.
                    rutaDestino = Path.GetDirectoryName(txtDir) + "\"
                    ' Example: tax ID ABC123, year 2021, month 03, type N gives folder
                    ' ABC123202103BN beside the chosen file, holding ABC123202103BN.xml, which is
                    ' later zipped to ABC123202103BN.zip.
                    If Not Directory.Exists(rutaDestino + rfc + anio + mes + tipobal) Then '1) Si no existe el directorio con la información
                        Directory.CreateDirectory(rutaDestino + rfc + anio + mes + tipobal) '2) Se crea el directorio y subdirectorio
                    End If
                    carpeta = rutaDestino + rfc + anio + mes + tipobal '3) Para el manejo de los archivos
                    ' File.Create replaces an XML left by an earlier run for the same month.
                    fs = File.Create(rutaDestino + rfc + anio + mes + tipobal + "\" + rfc + anio + mes + tipobal + ".xml")
                    If cbTipoen.Text = "C" Then
                        ' Complementary sends also carry FechaModBal, the first day of the month.
                        Dim texto As Byte() = New System.Text.UTF8Encoding(True).GetBytes("<BCE:Balanza xmlns:BCE=" & Chr(34) & "http://www.sat.gob.mx/esquemas/ContabilidadE/1_3/BalanzaComprobacion" & Chr(34) & " xmlns:xsi= " & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xsi:schemaLocation=" & Chr(34) & "http://www.sat.gob.mx/esquemas/ContabilidadE/1_3/BalanzaComprobacion http://www.sat.gob.mx/esquemas/ContabilidadE/1_3/BalanzaComprobacion/BalanzaComprobacion_1_3.xsd" & Chr(34) & " Version=" & Chr(34) & "1.3" & Chr(34) & " RFC=" & Chr(34) & rfc & Chr(34) & " Mes=" & Chr(34) & mes & Chr(34) & " Anio=" & Chr(34) & cbAnio.Text & Chr(34) & " TipoEnvio=" & Chr(34) & cbTipoen.Text & Chr(34) & " FechaModBal=" & Chr(34) & cbAnio.Text & "-" & mes & "-01" & Chr(34) & ">")
                        fs.Write(texto, 0, texto.Length)
                    Else
                        ' UTF8Encoding(True) only affects GetPreamble, so GetBytes writes no
                        ' byte-order mark and each file starts directly with the root element.
                        Dim texto As Byte() = New System.Text.UTF8Encoding(True).GetBytes("<BCE:Balanza xmlns:BCE=" & Chr(34) & "http://www.sat.gob.mx/esquemas/ContabilidadE/1_3/BalanzaComprobacion" & Chr(34) & " xmlns:xsi= " & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xsi:schemaLocation=" & Chr(34) & "http://www.sat.gob.mx/esquemas/ContabilidadE/1_3/BalanzaComprobacion http://www.sat.gob.mx/esquemas/ContabilidadE/1_3/BalanzaComprobacion/BalanzaComprobacion_1_3.xsd" & Chr(34) & " Version=" & Chr(34) & "1.3" & Chr(34) & " RFC=" & Chr(34) & rfc & Chr(34) & " Mes=" & Chr(34) & mes & Chr(34) & " Anio=" & Chr(34) & cbAnio.Text & Chr(34) & " TipoEnvio=" & Chr(34) & cbTipoen.Text & Chr(34) & ">")
                        fs.Write(texto, 0, texto.Length)
                    End If
                    For Each row As DataGridViewRow In dgvSum.Rows
                        ' A row is skipped when all four amounts are zero.
                        If Convert.ToDecimal(row.Cells(3).Value) = 0 And Convert.ToDecimal(row.Cells(4).Value) = 0 And Convert.ToDecimal(row.Cells(5).Value) = 0 And Convert.ToDecimal(row.Cells(6).Value) = 0 Then
                        Else
                            colum1 = row.Cells(2).Value.ToString
                            colum2 = row.Cells(3).Value.ToString
                            colum3 = row.Cells(4).Value.ToString
                            colum4 = row.Cells(5).Value.ToString
                            colum5 = row.Cells(6).Value.ToString
                            ' The text is compared as a number, so 0 and 0.00 both count as zero;
                            ' contcuentas counts zeros among SaldoIni, Debe and Haber.
                            If colum2 = 0 Then
                                contcuentas = contcuentas + 1
                            End If
                            If colum3 = 0 Then
                                contcuentas = contcuentas + 1
                            End If
                            If colum4 = 0 Then
                                contcuentas = contcuentas + 1
                            End If
                            ' Three zeros means only SaldoFin is non-zero; for example, 0, 0, 0,
                            ' 500 writes no Ctas element for that account.
                            If contcuentas = 3 Then

                            Else
                                ' Amounts are written with their ToString text, so their format
                                ' follows the current culture's decimal conversion.
                                Dim texto As Byte() = New System.Text.UTF8Encoding(True).GetBytes("<BCE:Ctas NumCta=" & Chr(34) & colum1 & Chr(34) & " SaldoIni=" & Chr(34) & colum2 & Chr(34) & " Debe=" & Chr(34) & colum3 & Chr(34) & " Haber=" & Chr(34) & colum4 & Chr(34) & " SaldoFin=" & Chr(34) & colum5 & Chr(34) & "/>")
                                fs.Write(texto, 0, texto.Length)
                            End If
                            ' Reset after each written or skipped account so the count never
                            ' carries into the next row.
                            contcuentas = 0
                        End If
                    Next
                    Dim textofArchivo As Byte() = New System.Text.UTF8Encoding(True).GetBytes("</BCE:Balanza>")
                    fs.Write(textofArchivo, 0, textofArchivo.Length)
                    ' The stream is closed before comprime zips the folder and then deletes it
                    ' along with this file.
                    fs.Close()
                    comprime(rutaDestino + rfc + anio + mes + tipobal)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    fallo = True
                Finally
                    Cursor = oldCursor
                End Try
                'fin de la creacion del archivo xml
            Next
            If Not fallo Then MessageBox.Show("Archivos xml Exportados Corretamente.", "Contago Contabilidad (c) 2017", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Only the balance branch restores CONFIG.FDB; the catalog branch leaves the shared
            ' path on the company database.
            var_globales.ruta = "C:/Microsip datos/System/CONFIG.FDB"
        End If

        If lbltipo.Text = "catalogo" Then
            If cbAnio.Text = "" Then
                MessageBox.Show("Error, el campo AÑO no puede permanecer vacio", "Contago Contabilidad (c) 2017", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            anio = cbAnio.Text
            ' The catalog header always declares month 01 of the chosen year.
            mes = "01"
            Dim contador As Integer = 0
            Dim nivel As Integer
            Dim elimina As Boolean = False
            Dim txtcadena As String
            Try
                conexion_Globalfb()
                _conexionfb.Open()
                Dim comandorfc As FbCommand = New FbCommand("SELECT * FROM DATOS_EMPRESA", _conexionfb)
                Dim readerrfc As FbDataReader = comandorfc.ExecuteReader
                Do While readerrfc.Read
                    rfc = readerrfc.GetString(16)
                    rfc = rfc.Replace(" ", "")
                Loop
                readerrfc.Close()
            Catch ex As Exception
                ' A Firebird error stops the export before anything is written.
                MessageBox.Show(ex.Message, "ContaGo (C) 2017", MessageBoxButtons.OK, MessageBoxIcon.Error)
                _conexionfb.Close()
                Exit Sub
            Finally
                cerrar()
            End Try
            _conexionfb.Close()
            Try
                conexion_Globalfb()
                _conexionfb.Open()
                ' Ordering by CUENTA_PT fixes the order of the Ctas elements in the file.
                Dim cmd As FbCommand = New FbCommand("SELECT * FROM CUENTAS_CO ORDER BY CUENTA_PT ASC", _conexionfb)
                Dim dReader As FbDataReader = cmd.ExecuteReader
                Do While dReader.Read()
                    txtcadena = dReader.GetString(9) 'Se Obtiene la cadena que se desea contar
                    ' Counts the characters of column 9, the grouping code written as CodAgrup; a
                    ' 3-character code such as 102 is level 1, and any other length is level 2.
                    For Each c As Char In txtcadena
                        contador += 1
                    Next
                    If (contador = 3) Then
                        nivel = 1
                    Else
                        nivel = 2
                    End If
                    ' Reset for each account so lengths do not accumulate across rows.
                    contador = 0
                    ' Grid columns: 0 account number, 1 description, 2 grouping code, 3 level, 4
                    ' nature taken from column 7.
                    DataGridView1.Rows.Add(dReader.GetString(2), dReader.GetString(5), dReader.GetString(9), nivel, dReader.GetString(7))
                Loop
                dReader.Close()
            Catch ex As Exception
                ' A Firebird error stops the export before anything is written.
                MessageBox.Show(ex.Message, "ContaGo (C) 2017", MessageBoxButtons.OK, MessageBoxIcon.Error)
                _conexionfb.Close()
                Exit Sub
            Finally
                cerrar()
            End Try
            _conexionfb.Close()
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' A 7-character code loses its fifth character, so 1234x56 becomes 123456; the
                ' level was already computed from the untrimmed length.
                If Len(row.Cells(2).Value.ToString) = 7 Then
                    row.Cells(2).Value = row.Cells(2).Value.ToString.Substring(0, 4) + row.Cells(2).Value.ToString.Substring(5, 2)
                End If
            Next
            ' The first row with an empty code or nature aborts the export before the dialog opens
            ' or any file is created, naming that account.
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.Cells(2).Value = "" Then
                    MessageBox.Show("Error, cuenta " & row.Cells(0).Value & " sin numero sat", "Contago Contabilidad (c) 2017", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If row.Cells(4).Value = "" Then
                    MessageBox.Show("Error, cuenta " & row.Cells(0).Value & " sin naturaleza", "Contago Contabilidad (c) 2017", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Next
            getPath()
            If txtDir = "" Then Exit Sub
            ' Unlike the balance, the catalog is written to the exact chosen path, replacing any
            ' existing file there.
            Dim archivoCatalogo As FileStream = File.Create(txtDir)
            Dim textoCatalogo As Byte() = New System.Text.UTF8Encoding(True).GetBytes("<catalogocuentas:Catalogo xmlns:catalogocuentas=" & Chr(34) & "http://www.sat.gob.mx/esquemas/ContabilidadE/1_3/CatalogoCuentas" & Chr(34) & " xmlns:xsi= " & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xsi:schemaLocation=" & Chr(34) & "http://www.sat.gob.mx/esquemas/ContabilidadE/1_3/CatalogoCuentas http://www.sat.gob.mx/esquemas/ContabilidadE/1_3/CatalogoCuentas/CatalogoCuentas_1_3.xsd" & Chr(34) & " Version=" & Chr(34) & "1.3" & Chr(34) & " RFC=" & Chr(34) & rfc & Chr(34) & " Mes=" & Chr(34) & mes & Chr(34) & " Anio=" & Chr(34) & anio & Chr(34) & ">")
            archivoCatalogo.Write(textoCatalogo, 0, textoCatalogo.Length)
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' Desc passes through SecurityElement.Escape, so characters such as & and < in a
                ' description become XML entities.
                Dim textoCuenta As Byte() = New System.Text.UTF8Encoding(True).GetBytes("<catalogocuentas:Ctas CodAgrup=" & Chr(34) & row.Cells(2).Value.ToString & Chr(34) & " NumCta=" & Chr(34) & row.Cells(0).Value.ToString & Chr(34) & " Desc=" & Chr(34) & System.Security.SecurityElement.Escape(row.Cells(1).Value.ToString) & Chr(34) & " Nivel=" & Chr(34) & row.Cells(3).Value.ToString & Chr(34) & " Natur=" & Chr(34) & row.Cells(4).Value.ToString & Chr(34) & "/>")
                archivoCatalogo.Write(textoCuenta, 0, textoCuenta.Length)
            Next
            ' The closing tag ends the single root element opened by the header.
            Dim textofArchivoCatalogo As Byte() = New System.Text.UTF8Encoding(True).GetBytes("</catalogocuentas:Catalogo>")
            archivoCatalogo.Write(textofArchivoCatalogo, 0, textofArchivoCatalogo.Length)
            archivoCatalogo.Close()
            MessageBox.Show("Archivo xml Exportado Corretamente.", "Contago Contabilidad (c) 2017", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    ''' <summary>
    ''' Shows a save dialog with a suggested name and stores the choice in txtDir; it reads rfc,
    ''' anio and mes, so callers set them first.
    ''' </summary>
    Sub getPath()
        Dim guardar_archivo As New SaveFileDialog()
        With guardar_archivo
            .Filter = "Archivo XML (*.xml)|*.xml"
            .Title = "Guardar como"
            If lbltipo.Text = "balanza" Then
                ' Send type C suggests BC and any other type suggests BN; catalog mode always
                ' suggests CT.
                If cbTipoen.Text = "C" Then
                    ' The suggested name is tax ID + year + month + BC, BN or CT.
                    .FileName = rfc + anio + mes + "BC"
                Else
                    .FileName = rfc + anio + mes + "BN"
                End If
            Else
                .FileName = rfc + anio + mes + "CT"
            End If
            ' A cancelled dialog leaves txtDir empty, and the export stops.
            If .ShowDialog() = DialogResult.OK Then txtDir = .FileName Else txtDir = ""
        End With
    End Sub

    ''' <summary>
    ''' Zips the folder into ruta_final + ".zip" without a base directory entry, then deletes the
    ''' folder. A zip of the same name is replaced, as File.Create replaces the XML.
    ''' </summary>
    Sub comprime(ruta_final As String)
        ' Deleting first is needed because CreateFromDirectory throws when the target zip already
        ' exists.
        If File.Exists(ruta_final + ".zip") Then File.Delete(ruta_final + ".zip")
        System.IO.Compression.ZipFile.CreateFromDirectory(ruta_final, ruta_final + ".zip",
                                                      System.IO.Compression.CompressionLevel.Optimal,
                                                      False)

        ' Removing the folder and its XML leaves only the zip beside the chosen file.
        If Directory.Exists(ruta_final) Then
            My.Computer.FileSystem.DeleteDirectory(ruta_final, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Else
            My.Computer.FileSystem.DeleteFile(ruta_final)
        End If
    End Sub

End Class
