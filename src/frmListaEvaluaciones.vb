' Shows the recorded evaluations of one member in a grid and can copy that grid into a new Excel
' workbook. Choosing a member opens frmListaSocios modally. When that form sets the shared
' BuscarCodigo flag, the chosen code and name are read from shared variables, CargarGrilla queries
' evaluacionV2 for that code into the DataView dv, and FormatoGrilla labels the columns. Clicking
' a row copies its last two fields into the text boxes, and the export button writes every grid
' cell to a worksheet. The window's Close command is removed on load, and btnSalir closes the form
' through Me.Close.
Imports System.Data.OleDb
Public Class frmListaEvaluaciones
    Dim _enabledCerrar As Boolean = False
    ''' <summary>
    ''' One view is reused for every load; CargarGrilla swaps its Table, so the grid shows only the
    ''' latest member's rows.
    ''' </summary>
    Dim dv As New DataView

    'Quitar el Boton Cerrar
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' With bRevert 0 this returns the handle of the window menu so that RemoveMenu can change it;
    ''' the Load handler calls it before removing the entry.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer

    Private Sub frmListaEvaluaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Quitar el Boton Cerrar
        Dim handleVentana = GetSystemMenu(Me.Handle, 0)
        ' Removes the Close command (&HF060, SC_CLOSE; flags 0, MF_BYCOMMAND). The result is not
        ' checked. If the removal fails, the form still opens with its close button.
        Dim Resultado = RemoveMenu(handleVentana, &HF060, 0)
    End Sub

    ''' <summary>
    ''' The flag is checked after ShowDialog returns, so if the list closes without setting it, the
    ''' labels and grid stay as they were. Resetting it to False keeps a later search from reusing a
    ''' stale selection.
    ''' </summary>
    Private Sub btnBuscarSocio_Click(sender As Object, e As EventArgs) Handles btnBuscarSocio.Click
        Dim obj As New frmListaSocios
        obj.ShowDialog()
        If BuscarCodigo = True Then
            lblIDsocio.Text = CodigoSocio
            lblNombre.Text = NombreSocio
            CargarGrilla()
            BuscarCodigo = False
        End If
    End Sub

    ''' <summary>
    ''' Runs between Conectar and Desconectar on the shared Conexion. An OleDbException is shown
    ''' with its full text and leaves dv unchanged, and Desconectar still runs because it sits after
    ''' the Try.
    ''' </summary>
    Private Sub CargarGrilla()
        Conectar()
        dgvEvaluaciones.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Try
            Dim adapter As OleDbDataAdapter = New OleDbDataAdapter("SELECT fecha_nacimiento,edad,estatura,peso,imc,tmb,p_musculo,p_agua,p_graza,p_graza_v,fecha_ingreso,fecha_egreso,sexo,espalda,pecho,cuello,brazo_derecho,brazo_izquierdo,ant_derecho,ant_izquirdo,cintura_alta,cintura_media,cintura_baja,pierna_derecha,pierna_izquierda,pant_derecha,pant_izquierda,hombro,antecedentes,recomendaciones FROM evaluacionV2 WHERE evaluacionV2.idsocio=?", Conexion)
            ' OLE DB binds parameters by position, so the name @idsocio is not matched to
            ' anything; what matters is that this is the only value for the single ? in the query.
            ' The label text is passed trimmed, as a string.
            adapter.SelectCommand.Parameters.AddWithValue("@idsocio", lblIDsocio.Text.Trim)
            Dim objDataSet As New DataSet
            adapter.Fill(objDataSet)
            ' The SELECT lists 30 fields, so the view has columns 0 to 29: 28 is antecedentes and
            ' 29 is recomendaciones, the indexes read by the CellClick handler.
            dv.Table = objDataSet.Tables(0)
            dgvEvaluaciones.DataSource = dv
            ' Must run after DataSource is set, since the grid's columns are generated from the
            ' bound table and FormatoGrilla addresses them by index.
            FormatoGrilla()
        Catch ex As OleDb.OleDbException
            MessageBox.Show(ex.ToString)
        End Try
        Desconectar()
    End Sub
    ''' <summary>
    ''' Indexes follow the field order of the SELECT in CargarGrilla, so adding, removing or
    ''' reordering fields there shifts every header, width and date format here. Columns 28 and 29
    ''' get no header text, so they keep their field names.
    ''' </summary>
    Private Sub FormatoGrilla()
        With dgvEvaluaciones
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .Columns(0).HeaderText = "Fecha Naciminento"
            .Columns(1).HeaderText = "Edad"
            .Columns(2).HeaderText = "Estatura"
            .Columns(3).HeaderText = "Peso"
            .Columns(4).HeaderText = "Imc"
            .Columns(5).HeaderText = "Tmb"
            .Columns(6).HeaderText = "% Musculo"
            .Columns(7).HeaderText = "% Agua"
            .Columns(8).HeaderText = "% Graza"
            .Columns(9).HeaderText = "% Graza Visceral"
            .Columns(10).HeaderText = "Fecha Ingreso"
            .Columns(11).HeaderText = "Fecha egreso"
            .Columns(12).HeaderText = "Sexo"

            .Columns(13).HeaderText = "Espalda"
            .Columns(14).HeaderText = "Pecho"
            .Columns(15).HeaderText = "Cuello"
            .Columns(16).HeaderText = "Brazo Derecho"
            .Columns(17).HeaderText = "Brazo Iquierdo"
            .Columns(18).HeaderText = "Ant.Derecho"
            .Columns(19).HeaderText = "Ant.Izquierdo"
            .Columns(20).HeaderText = "Cintura Alta"
            .Columns(21).HeaderText = "Cintura Media"
            .Columns(22).HeaderText = "Cintura Baja"
            .Columns(23).HeaderText = "Pierna Derecha"
            .Columns(24).HeaderText = "Pierna Izquierda"
            .Columns(25).HeaderText = "Pantirrilla Derecha"
            .Columns(26).HeaderText = "Pantorrilla Izquierda"
            .Columns(27).HeaderText = "Hombros"


            .Columns(0).Width = 120
            .Columns(1).Width = 60
            .Columns(2).Width = 60
            .Columns(3).Width = 60
            .Columns(4).Width = 60
            .Columns(5).Width = 60
            .Columns(6).Width = 60
            .Columns(7).Width = 60
            .Columns(8).Width = 60
            .Columns(9).Width = 60
            .Columns(10).Width = 120
            .Columns(11).Width = 120
            .Columns(12).Width = 100
            .Columns(13).Width = 60
            .Columns(14).Width = 60
            .Columns(15).Width = 60
            .Columns(16).Width = 60
            .Columns(17).Width = 60
            .Columns(18).Width = 60
            .Columns(19).Width = 60
            .Columns(20).Width = 60
            .Columns(21).Width = 60
            .Columns(22).Width = 60
            .Columns(23).Width = 60
            .Columns(24).Width = 60
            .Columns(25).Width = 60
            .Columns(26).Width = 60
            .Columns(27).Width = 60

            ' Columns 0, 10 and 11 are fecha_nacimiento, fecha_ingreso and fecha_egreso; the
            ' format applies only when the cell values are dates.
            .Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(10).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(11).DefaultCellStyle.Format = "dd/MM/yyyy"
        End With
    End Sub
    ''' <summary>
    ''' Same layout for a result that starts with Id and IdSocio columns, so each index is two
    ''' higher than in FormatoGrilla (Edad is 3 here, 1 there). It expects 32 columns, ending with
    ''' Antecedentes and Recomendaciones.
    ''' </summary>
    Private Sub FormatoGrilla2()
        With dgvEvaluaciones
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "IdSocio"
            .Columns(2).HeaderText = "Fecha Naciminento"
            .Columns(3).HeaderText = "Edad"
            .Columns(4).HeaderText = "Estatura"
            .Columns(5).HeaderText = "Peso"
            .Columns(6).HeaderText = "Imc"
            .Columns(7).HeaderText = "Tmb"
            .Columns(8).HeaderText = "% Musculo"
            .Columns(9).HeaderText = "% Agua"
            .Columns(10).HeaderText = "% Graza"
            .Columns(11).HeaderText = "% Graza Visceral"
            .Columns(12).HeaderText = "Fecha Ingreso"
            .Columns(13).HeaderText = "Fecha egreso"
            .Columns(14).HeaderText = "Sexo"

            .Columns(15).HeaderText = "Espalda"
            .Columns(16).HeaderText = "Pecho"
            .Columns(17).HeaderText = "Cuello"
            .Columns(18).HeaderText = "Brazo Derecho"
            .Columns(19).HeaderText = "Brazo Iquierdo"
            .Columns(20).HeaderText = "Ant.Derecho"
            .Columns(21).HeaderText = "Ant.Izquierdo"
            .Columns(22).HeaderText = "Cintura Alta"
            .Columns(23).HeaderText = "Cintura Media"
            .Columns(24).HeaderText = "Cintura Baja"
            .Columns(25).HeaderText = "Pierna Derecha"
            .Columns(26).HeaderText = "Pierna Izquierda"
            .Columns(27).HeaderText = "Pantirrilla Derecha"
            .Columns(28).HeaderText = "Pantorrilla Izquierda"
            .Columns(29).HeaderText = "Hombros"
            .Columns(30).HeaderText = "Antecedentes"
            .Columns(31).HeaderText = "Recomendaciones"

            .Columns(0).Width = 75
            .Columns(1).Width = -2
            .Columns(2).Width = 120
            .Columns(3).Width = 60
            .Columns(4).Width = 60
            .Columns(5).Width = 60
            .Columns(6).Width = 60
            .Columns(7).Width = 60
            .Columns(8).Width = 60
            .Columns(9).Width = 60
            .Columns(10).Width = 60
            .Columns(11).Width = 60
            .Columns(12).Width = 120
            .Columns(13).Width = 120
            .Columns(14).Width = 60
            .Columns(15).Width = 60
            .Columns(16).Width = 60
            .Columns(17).Width = 60
            .Columns(18).Width = 60
            .Columns(19).Width = 60
            .Columns(20).Width = 60
            .Columns(21).Width = 60
            .Columns(22).Width = 60
            .Columns(23).Width = 60
            .Columns(24).Width = 60
            .Columns(25).Width = 60
            .Columns(26).Width = 60
            .Columns(27).Width = 60
            .Columns(28).Width = 60
            .Columns(29).Width = 60
            .Columns(30).Width = 120
            .Columns(31).Width = 120
            .Columns(2).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(12).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(13).DefaultCellStyle.Format = "dd/MM/yyyy"
        End With
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads from CurrentRow rather than e.RowIndex. With no rows CurrentRow is Nothing and the
    ''' access throws; the Catch shows the message and the text boxes keep their text.
    ''' </summary>
    Private Sub dgvEvaluaciones_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEvaluaciones.CellClick
        Try
            Dim fila As Integer = dgvEvaluaciones.CurrentRow.Index
            ' A null database value arrives as DBNull, whose ToString is an empty string, so an
            ' evaluation without notes clears the box.
            txtAntecedentes.Text = dgvEvaluaciones.Item(28, fila).Value.ToString
            txtRecomendaciones.Text = dgvEvaluaciones.Item(29, fila).Value.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' With no rows Excel is not started, and the user gets an error box instead.
        If dgvEvaluaciones.RowCount = 0 Then
            MessageBox.Show("No hay datos en lista.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ExportarReporteExell()
        End If
    End Sub
    ''' <summary>
    ''' Starts a new Excel instance through COM interop, writes a header row and then one sheet row
    ''' per grid row, and leaves Excel visible. Example: 3 rows of 30 columns fill A1:AD1 with names
    ''' and A2:AD4 with values.
    ''' </summary>
    Public Sub ExportarReporteExell()
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        xlApp = New Microsoft.Office.Interop.Excel.Application
        Try
            Dim xlWb As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add() 'add workbook
            ' The worksheet is looked up by the name Hoja1; if the new workbook has no sheet of
            ' that name, the call throws and the Catch quits Excel.
            Dim xlWs As Microsoft.Office.Interop.Excel.Worksheet = xlWb.Worksheets("Hoja1")

            Dim ColCount As Integer
            Dim Sourcedt As Integer
            Dim Row As Integer
            Dim i As Integer
            Dim j As Integer
            Dim intColIndex As Integer

            ColCount = Me.dgvEvaluaciones.ColumnCount
            Sourcedt = Me.dgvEvaluaciones.RowCount

            'write the columns header
            For intColIndex = 1 To ColCount
                ' Excel cells are 1-based, hence intColIndex - 1 for the grid column. Name is
                ' written rather than HeaderText, so the sheet shows the bound field names instead
                ' of the captions set in FormatoGrilla.
                xlWs.Cells(1, intColIndex) = dgvEvaluaciones.Columns(intColIndex - 1).Name.ToString
            Next

            'Read the grid row data and insert it to the active sheet
            For Row = 0 To Sourcedt - 1 'Row loop

                For i = 0 To ColCount - 1 'Column loop 
                    ' Row + 2 leaves sheet row 1 for the headers, so grid row 0 lands on sheet row
                    ' 2. Each cell is a separate interop call.
                    xlWs.Cells(Row + 2, i + 1) = Me.dgvEvaluaciones.Rows(Row).Cells(i).Value
                    ' The label gets the 0-based row index and is reassigned on every cell; after
                    ' 3 rows it holds 2.
                    lblRowCount.Text = Row
                Next


            Next

            'format with bold text and center alignment
            xlWs.Rows(1).Font.Bold = 1
            xlWs.Rows(1).HorizontalAlignment = 3

            xlWs.Columns.AutoFit() 'Autofit column width

            ' Excel is left open for the user; clearing the references below drops them from this
            ' code but does not close Excel.
            xlApp.Application.Visible = True

            'Release object references
            xlWs = Nothing
            xlWb = Nothing
            xlApp = Nothing
        Catch ex As Exception
            ' On failure, the instance started above is quit before the message is shown.
            xlApp.Quit()
            MsgBox(ex.Message, vbCritical, "Error al exportar a Excel")
        End Try
    End Sub
End Class
