''' <summary>
''' Drives the evaluations list from the main menu. A member is picked in the members list, and that
''' member's evaluations fill the grid. Clicking a row fills the note boxes, and the export button
''' sends the grid to Excel. Each test builds a fresh database and queues one step per expected
''' window in a Dialogos, which runs each step when its window becomes the newest visible one.
''' </summary>
Public Class EvaluacionesTests
    ''' <summary>
    ''' Luis Soto has two evaluations and Ana Mora has one. The third displayed column is never set
    ''' in these rows, so it shows empty.
    ''' </summary>
    Const Evaluaciones = "INSERT INTO socios (Idsoc, nombre) VALUES (1, 'Ana Mora'), (2, 'Luis Soto');
        INSERT INTO evaluacionV2 (idsocio, fecha_nacimiento, edad, peso, antecedentes, recomendaciones) VALUES
        (2, '1990-05-15 00:00:00', 33, 80.5, 'Asma', 'Cardio suave'), (2, '1990-05-15 00:00:00', 34, 78, 'Ninguno', 'Pesas'),
        (1, '1985-01-02 00:00:00', 39, 60, 'Rodilla', 'Natacion')"

    <Fact>
    Public Sub BuscarSocio_MuestraSusEvaluacionesYLasNotasDeLaFila()
        BaseNueva(Evaluaciones)
        Dim filas = 0, primera As List(Of String) = Nothing, notas As String() = Nothing
        Dim d As New Dialogos
        ' The list window returns to the evaluations window after the double-click on row 1, so
        ' the last step reads the evaluations of the member in that row, expected to be Luis Soto.
        d.Luego(Of frmListaEvaluaciones)(Sub(f) f.btnBuscarSocio.PerformClick()) _
         .Luego(Of frmListaSocios)(Sub(f) DobleClick(f.dgvSocios, 1)) _
         .Luego(Of frmListaEvaluaciones)(Sub(f)
                                             filas = f.dgvEvaluaciones.RowCount
                                             primera = Celdas(f.dgvEvaluaciones, 0)
                                             Click(f.dgvEvaluaciones, 1)
                                             notas = {f.lblNombre.Text, f.txtAntecedentes.Text, f.txtRecomendaciones.Text}
                                             f.Close()
                                         End Sub)
        Abrir(d, Function(p) p.mnuListaEvaluaciones)
        Assert.Equal(2, filas)
        ' The expected strings assume a culture with day-first dates and comma decimals, so 80.5
        ' shows as "80,5".
        Assert.Equal({"15/05/1990", "33", "", "80,5"}, primera.Take(4))
        ' Clicking row 1 loads the notes of Luis Soto's second evaluation, not his first.
        Assert.Equal({"Luis Soto", "Ninguno", "Pesas"}, notas)
    End Sub

    <Fact>
    Public Sub Export_EnviaEncabezadosYFilasAExcel()
        BaseNueva(Evaluaciones)
        Dim d As New Dialogos
        ' The first export runs before any member is chosen, with an empty grid, so it only raises
        ' "No hay datos en lista.". The last export, after picking row 0, produces the sheet.
        d.Luego(Of frmListaEvaluaciones)(Sub(f) Pulsar(f, "btnExport")) _
         .Luego(Of frmListaEvaluaciones)(Sub(f) f.btnBuscarSocio.PerformClick()) _
         .Luego(Of frmListaSocios)(Sub(f) DobleClick(f.dgvSocios, 0)) _
         .Luego(Of frmListaEvaluaciones)(Sub(f)
                                             Pulsar(f, "btnExport")
                                             f.Close()
                                         End Sub)
        Dim hoja = Excel(Sub() Abrir(d, Function(p) p.mnuListaEvaluaciones))
        Assert.Equal({"No hay datos en lista."}, d.Mensajes)
        Assert.Equal("Hoja1", hoja(0))
        Assert.StartsWith("fecha_nacimiento" & vbTab & "edad" & vbTab & "estatura", hoja(1))
        Assert.EndsWith(vbTab & "antecedentes" & vbTab & "recomendaciones", hoja(1))
        ' Three lines: the sheet name, the header and Ana Mora's single evaluation.
        Assert.Equal(3, hoja.Length)
        ' The birth date is exported as a DateTime and comes out through Date.ToString in the
        ' current culture, time included.
        Assert.StartsWith(New Date(1985, 1, 2).ToString() & vbTab & "39" & vbTab, hoja(2))
        Assert.EndsWith(vbTab & "Rodilla" & vbTab & "Natacion", hoja(2))
    End Sub

End Class
