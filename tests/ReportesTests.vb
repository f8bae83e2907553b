Imports System.Drawing.Printing
Imports System.Reflection

Public Class ReportesTests
    ''' <summary>
    ''' Builds 150 assets, "Activo 1" to "Activo 150", each valued i + 0.5, so the last is worth
    ''' 150.5. That is enough rows to need several printed pages.
    ''' </summary>
    Const Activos = "WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 150) INSERT INTO activos (nombre, valor) SELECT 'Activo ' || i, i + 0.5 FROM n"
    ''' <summary>
    ''' Four cleaning rows fall on 29 Feb 10:00, 1 Mar 00:00, 15 Mar 18:30 and 16 Mar 08:00. With a
    ''' search range of 1 to 15 March, only the middle two belong, which checks both ends, including
    ''' a late hour on the last day.
    ''' </summary>
    Const Limpieza = "INSERT INTO empleados (Id, nombre) VALUES (1, 'Pedro'); INSERT INTO usuarios (Iduser, nombre) VALUES (1, 'Sofia');
        INSERT INTO limpieza (Fecha, superficie, desinfectante, cantidad, concentracion, responsable, supervisa, observaciones, firma) VALUES
        ('2024-02-29 10:00:00', 'Antes', 'Cloro', '1', '5%', 1, 1, '', 'PS'), ('2024-03-01 00:00:00', 'Pesas', 'Cloro', '1', '5%', 1, 1, 'ok', 'PS'),
        ('2024-03-15 18:30:00', 'Duchas', 'Alcohol', '2', '70%', 1, 1, '', 'PS'), ('2024-03-16 08:00:00', 'Despues', 'Cloro', '1', '5%', 1, 1, '', 'PS')"
    ''' <summary>
    ''' The same range check as Limpieza, but with midnight dates: only S1 and S2 fall between 1 and
    ''' 15 March.
    ''' </summary>
    Const Protocolo = "INSERT INTO protocolo_mantenimiento (semana, Fecha, lunes, martes, miercoles, jueves, viernes, sabado, domingo) VALUES
        ('S0', '2024-02-29 00:00:00', 'x', '', '', '', '', '', ''), ('S1', '2024-03-01 00:00:00', 'x', 'x', '', '', '', '', ''),
        ('S2', '2024-03-15 00:00:00', '', 'x', '', '', '', '', ''), ('S3', '2024-03-16 00:00:00', 'x', '', '', '', '', '', '')"
    ''' <summary>
    ''' A 120-row counter, meant to be prefixed to an INSERT ... SELECT FROM n.
    ''' </summary>
    Const Largo = "WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 120) "

    ' Abre el reporte, elige del 01/03/2024 al 15/03/2024 y pulsa Buscar; el primer boton dado antes, y todos despues.
    ' La vista previa pasa su primera pagina a vista y se cierra.
    Private Shared Function Reporte(Of T As Form)(menu As Func(Of frmPrincipal, ToolStripMenuItem), botones As String(), d As Dialogos, Optional leer As Action(Of T, DataGridView) = Nothing, Optional vista As Action(Of Bitmap) = Nothing) As List(Of Boolean)
        ' Gets one entry per printed page, true while HasMorePages says another page follows.
        ' Preview and print both add to it.
        Dim paginas As New List(Of Boolean)
        botones = If(botones, {})
        d.Luego(Of T)(Sub(f)
                          ' Pressed before the search, the first button meets an empty grid and
                          ' must raise "No hay datos en lista.", which is checked after Abrir.
                          If botones.Any() Then Pulsar(f, botones(0))
                          ' Only forms with both pickers get the date range; a form without them
                          ' searches with no dates set by the test.
                          Dim fechas = f.Controls.Find("datInicio", True).Concat(f.Controls.Find("datFinal", True)).Cast(Of DateTimePicker).ToList()
                          If fechas.Count = 2 Then
                              fechas(0).Value = New Date(2024, 3, 1)
                              fechas(1).Value = New Date(2024, 3, 15)
                          End If
                          Pulsar(f, "btnBuscar")
                          ' MyPrintDocument is non-public, so it is read by reflection. The
                          ' handler is attached after the search and before any button prints.
                          Dim documento = CType(GetType(T).GetProperty("MyPrintDocument", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), PrintDocument)
                          AddHandler documento.PrintPage, Sub(s, e) paginas.Add(e.HasMorePages)
                          ' leer runs after the search even when the search failed, so it sees the
                          ' grid and connection state left behind.
                          If leer IsNot Nothing Then leer(f, CType(f.Controls.Find("dgvDatos", True)(0), DataGridView))
                          ' Every button is pressed again, the first one included, this time with
                          ' rows in the grid.
                          For Each boton In botones
                              Pulsar(f, boton)
                          Next
                          ' Dialogos starts this step through BeginInvoke, so its timer keeps
                          ' handling the print and preview dialogs these buttons open before this
                          ' Close runs.
                          f.Close()
                      End Sub)
        ' The preview dialog opens while the report step is still running, so its step is queued
        ' right after it.
        If botones.Contains("btnPrintPreview") Then
            d.Luego(Of PrintPreviewDialog)(Sub(v)
                                               ' The first page image is taken from the control's
                                               ' non-public page_infos field and copied into a new
                                               ' Bitmap before the dialog closes.
                                               If vista IsNot Nothing Then vista(New Bitmap(CType(Campo(v.PrintPreviewControl, "page_infos"), PreviewPageInfo())(0).Image))
                                               v.Close()
                                           End Sub)
        End If
        Abrir(d, menu)
        ' Mensajes(0) is the first message in d, which callers may share across reports. With no
        ' buttons, there is no empty-list check.
        If botones.Any() Then Assert.Equal("No hay datos en lista.", d.Mensajes(0))
        Return paginas
    End Function

    ' El PDF que la accion imprime en la impresora cups-pdf
    Private Shared Function Impreso(accion As Action) As String
        ' The folder in the user's profile where the cups-pdf printer writes its files.
        Dim carpeta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim nuevos = Function() If(Directory.Exists(carpeta), Directory.GetFiles(carpeta), {})
        Dim antes = nuevos()
        accion()
        Dim limite = Date.Now.AddSeconds(30)
        ' Polls every 200 ms for up to 30 seconds until the file count changes. If it never
        ' changes, no new file is found and Assert.Single fails.
        While Date.Now < limite AndAlso nuevos().Length = antes.Length
            Threading.Thread.Sleep(200)
        End While
        ' One more second lets the new file be finished before it is read.
        Threading.Thread.Sleep(1000)
        ' Exactly one new PDF must appear, and its full path is returned.
        Return Assert.Single(nuevos().Except(antes))
    End Function

    Private Shared Function Correr(programa As String, argumentos As String) As String
        ' UTF-8 decoding keeps accented text such as "Página" intact in the pdftotext output.
        Return Process.Start(New ProcessStartInfo(programa, argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}).StandardOutput.ReadToEnd()
    End Function

    ' En la pagina, el texto queda dentro de sus celdas, sin tocar sus bordes de arriba y de abajo,
    ' y el numero de pagina al pie, bajo la ultima linea de la tabla
    Private Shared Sub TextoEnSusCeldas(pagina As Bitmap)
        ' oscuro finds the ink of text, while marcado also counts the lighter grey of table rules.
        Dim oscuro = Function(x As Integer, y As Integer) pagina.GetPixel(x, y).GetBrightness() < 0.5
        Dim marcado = Function(x As Integer, y As Integer) pagina.GetPixel(x, y).GetBrightness() < 0.9
        ' A horizontal rule is a pixel row with more than half its pixels marked. alto is the
        ' distance from the first rule to the last.
        Dim lineas = Enumerable.Range(0, pagina.Height).Where(Function(y) Enumerable.Range(0, pagina.Width).Count(Function(x) marcado(x, y)) > pagina.Width \ 2).ToList()
        Dim alto = lineas.Last() - lineas.First()
        ' A vertical rule is a column marked over more than half of alto, within the table's
        ' height.
        Dim columnas = Enumerable.Range(0, pagina.Width).Where(Function(x) Enumerable.Range(lineas.First(), alto).Count(Function(y) marcado(x, y)) > alto \ 2).ToList()
        ' Rows just above or below a rule, but not rules themselves, scanned from one row above
        ' the first rule to one below the last (alto + 3 rows).
        Dim junto = Enumerable.Range(lineas.First() - 1, alto + 3).Where(Function(y) Not lineas.Contains(y) AndAlso (lineas.Contains(y - 1) OrElse lineas.Contains(y + 1)))
        For Each y In junto
            ' On those rows, dark pixels are allowed only within one pixel of a vertical rule, so
            ' text touching a rule's top or bottom fails.
            Assert.Empty(Enumerable.Range(0, pagina.Width).Where(Function(x) oscuro(x, y) AndAlso Not Enumerable.Range(x - 1, 3).Any(Function(c) columnas.Contains(c))))
        Next
        ' Some dark pixel must appear from two rows under the last rule through 3% of the page
        ' height (33 rows on an 1100-pixel page): the page number.
        Assert.True(Enumerable.Range(lineas.Last() + 2, pagina.Height * 3 \ 100).Any(Function(y) Enumerable.Range(0, pagina.Width).Any(Function(x) oscuro(x, y))))
    End Sub

    Private Shared Sub VariasPaginas(paginas As List(Of Boolean))
        ' A single complete run of pages: more than one page, every page but the last with
        ' HasMorePages true, and the last false.
        Assert.True(paginas.Count > 1)
        Assert.All(paginas.Take(paginas.Count - 1), Sub(mas) Assert.True(mas))
        Assert.False(paginas.Last())
    End Sub

    <Fact>
    Public Sub Activos_BuscarListaYTotaliza()
        ' Two assets worth 1200.5 and 34, so the total is 1234.50.
        BaseNueva("INSERT INTO activos (nombre, valor) VALUES ('Caminadora', 1200.5), ('Banco', 34)")
        Dim filas As New List(Of String), total = ""
        Dim d As New Dialogos
        d.Luego(Of frmReporteActivos)(Sub(f)
                                          f.btnBuscar.PerformClick()
                                          filas.AddRange(Celdas(f.dgvDatos, 0).Concat(Celdas(f.dgvDatos, 1)))
                                          total = f.txtValor.Text
                                          f.Close()
                                      End Sub)
        Abrir(d, Function(p) p.mnuReporteActivos)
        ' Grid values show two decimals with a comma, "1200,50" and "34,00".
        Assert.Equal({"1", "Caminadora", "1200,50", "2", "Banco", "34,00"}, filas)
        Assert.Equal("1234,50", total)
    End Sub

    <Fact>
    Public Sub Activos_PrintImprimeTodasLasPaginasEnPdf()
        BaseNueva(Activos)
        ' Printing happens inside Impreso so the resulting PDF can be found. The Print button's
        ' PrintDialog is accepted by Dialogos.
        Dim pdf = Impreso(Sub() VariasPaginas(Reporte(Of frmReporteActivos)(Function(p) p.mnuReporteActivos, {"btnPrint"}, New Dialogos)))
        Dim texto = Correr("pdftotext", """" & pdf & """ -")
        Assert.Contains("Reporte Activos", texto)
        Assert.Contains("Valor", texto)
        ' The trailing line feed makes "Activo 1" match the first asset alone, not "Activo 10" or
        ' later ones.
        Assert.Contains("Activo 1" & vbLf, texto)
        ' 150,50 is the value of the last asset, so finding it shows the final page was printed.
        Assert.Contains("150,50", texto)
    End Sub

    <Fact>
    Public Sub Activos_ExportEnviaLaListaAExcel()
        BaseNueva("INSERT INTO activos (nombre, valor) VALUES ('Caminadora', 1200.5)")
        Dim hoja = Excel(Sub() Reporte(Of frmReporteActivos)(Function(p) p.mnuReporteActivos, {"btnExport"}, New Dialogos))
        ' Excel receives the raw value 1200,5, not the grid's two-decimal text.
        Assert.Equal({"Hoja1", "Id" & vbTab & "nombre" & vbTab & "valor", "1" & vbTab & "Caminadora" & vbTab & "1200,5"}, hoja)
    End Sub

    <Fact>
    Public Sub Limpieza_BuscarListaSoloElRango()
        BaseNueva(Limpieza)
        Dim filas As New List(Of String)
        Reporte(Of frmReporteLimpieza)(Function(p) p.mnuReporteLimpieza, Nothing, New Dialogos,
                                       Sub(f, g) filas.AddRange(g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", Celdas(g, r.Index)))))
        ' Ids show as names from empleados and usuarios, and dates lose their time.
        Assert.Equal({"2|01/03/2024|Pesas|Cloro|1|5%|Pedro|Sofia|ok|PS", "3|15/03/2024|Duchas|Alcohol|2|70%|Pedro|Sofia||PS"}, filas)
    End Sub

    ' Sin su tabla la consulta falla: cada reporte muestra el error, sigue abierto y cierra la conexion
    <Fact>
    Public Sub Reportes_BuscarConLaConsultaFallidaAvisaYCierraLaConexion()
        ' Dropping the three tables makes each report's search query fail.
        BaseNueva("DROP TABLE activos", "DROP TABLE limpieza", "DROP TABLE protocolo_mantenimiento")
        Dim d As New Dialogos, estados As New List(Of ConnectionState)
        ' The same d is shared, so messages from all three reports accumulate. leer records the
        ' connection state after each failed search.
        Reporte(Of frmReporteActivos)(Function(p) p.mnuReporteActivos, Nothing, d, Sub(f, g) estados.Add(Conexion.State))
        Reporte(Of frmReporteLimpieza)(Function(p) p.mnuReporteLimpieza, Nothing, d, Sub(f, g) estados.Add(Conexion.State))
        Reporte(Of frmReporteProtocoloMantenimiento)(Function(p) p.mnuReporteProtocolo, Nothing, d, Sub(f, g) estados.Add(Conexion.State))
        Assert.Equal(3, d.Mensajes.Count)
        ' Each message contains the exception's type name.
        Assert.All(d.Mensajes, Sub(m) Assert.Contains("OleDbException", m))
        Assert.Equal(Enumerable.Repeat(ConnectionState.Closed, 3), estados)
    End Sub

    <Fact>
    Public Sub Limpieza_PrintPreviewYLuegoPrintDejanElTextoEnSusCeldas()
        ' 120 rows dated 5 March, inside the range, with only a few columns filled: enough for
        ' several pages.
        BaseNueva("INSERT INTO empleados (Id, nombre) VALUES (1, 'Pedro'); INSERT INTO usuarios (Iduser, nombre) VALUES (1, 'Sofia')",
                  Largo & "INSERT INTO limpieza (Fecha, superficie, responsable, supervisa) SELECT '2024-03-05 10:00:00', 'Zona ' || i, 1, 1 FROM n")
        Dim vista As Bitmap = Nothing, paginas As List(Of Boolean) = Nothing
        ' Preview and print both fire PrintPage on the same document, so paginas holds the preview
        ' pages followed by the print pages.
        Dim pdf = Impreso(Sub() paginas = Reporte(Of frmReporteLimpieza)(Function(p) p.mnuReporteLimpieza, {"btnPrintPreview", "btnPrint"}, New Dialogos, vista:=Sub(v) vista = v))
        ' Halving assumes the preview and the print produce the same number of pages, and each
        ' half must be a complete multi-page run.
        Dim mitad = paginas.Count \ 2
        VariasPaginas(paginas.Take(mitad).ToList())
        VariasPaginas(paginas.Skip(mitad).ToList())
        ' The preview's first page is checked first, then the printed PDF's first page.
        TextoEnSusCeldas(vista)
        Dim png = Path.Combine(Path.GetTempPath(), Path.GetFileNameWithoutExtension(pdf))
        ' Renders only page 1 at 100 dpi. With -singlefile, the output goes to png with ".png"
        ' appended, the name read next.
        Correr("pdftoppm", "-q -r 100 -f 1 -l 1 -png -singlefile """ & pdf & """ """ & png & """")
        TextoEnSusCeldas(New Bitmap(png & ".png"))
        Dim texto = Correr("pdftotext", """" & pdf & """ -")
        ' "Zona 120" is the last row, and "Página 2" is the footer of a second page.
        For Each palabra In {"Reporte Limpieza", "Desinfectante", "Observaciones", "05/03/2024", "Zona 120", "Página 2"}
            Assert.Contains(palabra, texto)
        Next
    End Sub

    <Fact>
    Public Sub Limpieza_ExportEnviaLaListaAExcel()
        BaseNueva(Limpieza)
        Dim hoja = Excel(Sub() Reporte(Of frmReporteLimpieza)(Function(p) p.mnuReporteLimpieza, {"btnExport"}, New Dialogos))
        ' Hoja1, the header and the two rows in range.
        Assert.Equal(4, hoja.Length)
        ' The two joined names are exported under the headers "nombre" and "nombre1".
        Assert.Equal("Id" & vbTab & "Fecha" & vbTab & "superficie" & vbTab & "desinfectante" & vbTab & "cantidad" & vbTab & "concentracion" & vbTab & "nombre" & vbTab & "nombre1" & vbTab & "observaciones" & vbTab & "firma", hoja(1))
        ' Empty observaciones leaves two tabs together, and the date keeps its 18:30 time.
        Assert.Equal("3" & vbTab & New Date(2024, 3, 15, 18, 30, 0).ToString() & vbTab & "Duchas" & vbTab & "Alcohol" & vbTab & "2" & vbTab & "70%" & vbTab & "Pedro" & vbTab & "Sofia" & vbTab & vbTab & "PS", hoja(3))
    End Sub

    <Fact>
    Public Sub Protocolo_BuscarListaSoloElRango()
        BaseNueva(Protocolo)
        Dim filas As New List(Of String)
        Reporte(Of frmReporteProtocoloMantenimiento)(Function(p) p.mnuReporteProtocolo, Nothing, New Dialogos,
                                                     Sub(f, g) filas.AddRange(g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", Celdas(g, r.Index)))))
        ' Empty weekday cells appear as nothing between the separators.
        Assert.Equal({"2|S1|01/03/2024|x|x|||||", "3|S2|15/03/2024||x|||||"}, filas)
    End Sub

    <Fact>
    Public Sub Protocolo_PrintImprimeTodasLasPaginas()
        BaseNueva(Largo & "INSERT INTO protocolo_mantenimiento (semana, Fecha, lunes) SELECT 'S' || i, '2024-03-05 00:00:00', 'x' FROM n")
        ' Only the page sequence is checked here; no PDF is read.
        VariasPaginas(Reporte(Of frmReporteProtocoloMantenimiento)(Function(p) p.mnuReporteProtocolo, {"btnPrint"}, New Dialogos))
    End Sub

    <Fact>
    Public Sub Protocolo_ExportEnviaLaListaAExcel()
        BaseNueva(Protocolo)
        Dim hoja = Excel(Sub() Reporte(Of frmReporteProtocoloMantenimiento)(Function(p) p.mnuReporteProtocolo, {"btnExport"}, New Dialogos))
        ' Dates carry midnight times and are exported through Date.ToString.
        Assert.Equal({"Hoja1", "Id" & vbTab & "semana" & vbTab & "Fecha" & vbTab & "lunes" & vbTab & "martes" & vbTab & "miercoles" & vbTab & "jueves" & vbTab & "viernes" & vbTab & "sabado" & vbTab & "domingo",
                      "2" & vbTab & "S1" & vbTab & New Date(2024, 3, 1).ToString() & vbTab & "x" & vbTab & "x" & vbTab & vbTab & vbTab & vbTab & vbTab,
                      "3" & vbTab & "S2" & vbTab & New Date(2024, 3, 15).ToString() & vbTab & vbTab & "x" & vbTab & vbTab & vbTab & vbTab & vbTab}, hoja)
    End Sub

End Class
