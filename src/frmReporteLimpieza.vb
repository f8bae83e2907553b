Imports Microsoft.Office.Interop

Public Class frmReporteLimpieza
    Inherits System.Windows.Forms.Form
    Private _enabledCerrar As Boolean = False
    Dim dv As New DataView
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmReporteLimpieza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Deshabilitar opcion cerrar (X) de la Ventana
        Dim hMenu As Integer
        Dim nCount As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        ' Removes the Close command (&HF060, SC_CLOSE); flags 0 (MF_BYCOMMAND) make the second
        ' argument a command id, not a position. Passing 0 to GetSystemMenu edits this
        ' window's copy of the menu. The return value is not checked.
        nCount = RemoveMenu(hMenu, &HF060, 0)
    End Sub

    Private Sub FormatearElDatagrid()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Fecha"
            .Columns(2).HeaderText = "Superficie"
            .Columns(3).HeaderText = "Desinfectante"
            .Columns(4).HeaderText = "Cant."
            .Columns(5).HeaderText = "Conct."
            .Columns(6).HeaderText = "Responsable"
            .Columns(7).HeaderText = "Supervisa"
            .Columns(8).HeaderText = "Observaciones"
            .Columns(9).HeaderText = "Firma"
            .Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(0).Width = 50
            .Columns(1).Width = 75
            .Columns(2).Width = 200
            .Columns(3).Width = 200
            .Columns(4).Width = 50
            .Columns(5).Width = 50
            .Columns(6).Width = 200
            .Columns(7).Width = 200
            .Columns(8).Width = 200
            .Columns(9).Width = 150
        End With
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim dtpInicio As String = datInicio.Value.ToString("yyyy-MM-dd")
        Dim dtpFinal As String = datFinal.Value.ToString("yyyy-MM-dd")


        ' Conectar a la base de datos 
        Conectar()
        Try
            ' The inner joins drop any cleaning row whose responsable or supervisa has no match.
            ' The ten columns come back in this order, and FormatearElDatagrid indexes them by
            ' position.
            Dim daNuevo As New OleDb.OleDbDataAdapter("SELECT limpieza.Id, limpieza.fecha, limpieza.superficie, limpieza.desinfectante, limpieza.cantidad, limpieza.concentracion, empleados.nombre, usuarios.nombre, limpieza.observaciones, limpieza.firma
                                            FROM usuarios INNER JOIN (empleados INNER JOIN limpieza ON empleados.Id = limpieza.responsable) ON usuarios.Iduser = limpieza.supervisa
                                            WHERE (limpieza.fecha) Between ? And ?", Conexion)
            ' OleDb parameters are bound by position, not by name, so these two Add calls must
            ' stay in the same order as the ? marks. The lower bound is midnight of the start day, so
            ' rows saved with no time of day on that day are returned.
            daNuevo.SelectCommand.Parameters.Add("@inicio", OleDb.OleDbType.Date).Value = datInicio.Value.Date
            ' Ending at 23:59:59 takes in rows with a time anywhere on the end day, e.g. 15/03 at
            ' 18:30 when the range ends on 15/03.
            daNuevo.SelectCommand.Parameters.Add("@final", OleDb.OleDbType.Date).Value = datFinal.Value.Date.Add(New TimeSpan(23, 59, 59))
            Dim dsNuevo As DataSet = New DataSet
            daNuevo.Fill(dsNuevo)
            ' The same DataView is reused on every search, so the grid stays bound to one object
            ' and only its table changes.
            dv.Table = dsNuevo.Tables(0)
            Me.dgvDatos.DataSource = dv
            ' Assumes the grid holds the ten query columns, one of them named fecha.
            FormatearElDatagrid()
        Catch ex As OleDb.OleDbException
            MessageBox.Show(ex.ToString)
        End Try
        Desconectar()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private MyDataGridViewPrinter As DataGridViewPrinter

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        ' Verifica que el DataGridView tiene algún registro listado 
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos en lista.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Establece la configuración de página y si el usuario clicka OK entonces corre la Vista Previa.
        If Me.SetupThePrinting() Then
            Dim MyPrintPreviewDialog As New PrintPreviewDialog
            MyPrintPreviewDialog.Document = MyPrintDocument
            MyPrintPreviewDialog.ShowDialog()
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos en lista.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Se toma la impresión de la configuración, y si el usuario le da OK, se manda a imprimir.
        If Me.SetupThePrinting() Then MyPrintDocument.Print()
    End Sub

    Private Sub MyPrintDocument_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        ' Se ordena al método DrawDataGridView que trace hasta cuando pueda en la página actual
        ' y que indique si quedan más páginas
        Dim bContinue As Boolean
        ' MyDataGridViewPrinter is created only in SetupThePrinting, so this page handler is
        ' reached only through preview or print after that setup has run.
        bContinue = MyDataGridViewPrinter.DrawDataGridView(e.Graphics)

        ' Si quedan filas por imprimir en otras páginas, entonces le decimos a "PrintPage" que hay más
        ' que imprimir
        If bContinue Then e.HasMorePages = True
    End Sub

    Private Function SetupThePrinting() As Boolean
        Dim MyPrintDialog As New PrintDialog
        MyPrintDialog.AllowCurrentPage = False
        MyPrintDialog.AllowPrintToFile = False
        MyPrintDialog.AllowSelection = False
        MyPrintDialog.AllowSomePages = False
        MyPrintDialog.PrintToFile = False
        MyPrintDialog.ShowHelp = False
        MyPrintDialog.ShowNetwork = False

        ' No se tiene definido hacer imprimir ? 
        If (Not MyPrintDialog.ShowDialog() = DialogResult.OK) Then
            ' On cancel, the document settings and MyDataGridViewPrinter keep their earlier
            ' values.
            Return False
        End If

        ' Ponga la configuración de la impresora de nuevo al "MyPrintDocument"
        MyPrintDocument.DocumentName = "Reporte Limpieza"
        MyPrintDocument.PrinterSettings = MyPrintDialog.PrinterSettings
        MyPrintDocument.DefaultPageSettings = MyPrintDialog.PrinterSettings.DefaultPageSettings
        ' Margins are set after the printer defaults are copied so that they override them. Units
        ' are hundredths of an inch, so 10 is 0.1 in.
        MyPrintDocument.DefaultPageSettings.Margins = New Printing.Margins(10, 10, 10, 10)

        ' Crear el objeto principal: DataGridViewPrinter
        If MessageBox.Show("¿Quieres que el informe esté centrado en la página?", "InvoiceManager - Centrar en la página", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The two calls differ only in the third argument, which follows the user's answer
            ' about centring.
            MyDataGridViewPrinter = New DataGridViewPrinter(dgvDatos, MyPrintDocument, True, True, "Reporte Limpieza", New Font("Tahoma", 18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True)
        Else
            MyDataGridViewPrinter = New DataGridViewPrinter(dgvDatos, MyPrintDocument, False, True, "Reporte Limpieza", New Font("Tahoma", 18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True)
        End If

        Return True
    End Function

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos en lista.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Exportar a Excel
        ExportarReporteExell()
    End Sub

    Public Sub ExportarReporteExell()
        Dim objApp As Excel.Application = CreateObject("Excel.Application")
        Try
            'crea el libro para insertar los datos 
            Dim objlibro As Excel.Workbook = objApp.Workbooks.Add
            'crea la hoja de Excel
            Dim objhoja As Excel.Worksheet = objlibro.Worksheets("Hoja1")

            'Declare variables
            Dim iColCount As Integer = Me.dgvDatos.ColumnCount
            Dim iRowCount As Integer = Me.dgvDatos.RowCount

            For i As Integer = 1 To iColCount
                ' The header uses the column Name rather than HeaderText, so the captions set in
                ' FormatearElDatagrid do not go into the sheet.
                objhoja.Cells(1, i) = dgvDatos.Columns(i - 1).Name.ToString
            Next

            For x As Integer = 0 To iRowCount - 1
                For j As Integer = 0 To iColCount - 1
                    ' Each cell is set to text format before its value is written, so Excel keeps
                    ' values as shown instead of re-parsing them. Excel is 1-based and data starts
                    ' at row 2, after the header.
                    objhoja.Cells(x + 2, j + 1).NumberFormat = "@"
                    objhoja.Cells(x + 2, j + 1) = dgvDatos.Rows(x).Cells(j).Value
                    ' Shows the zero-based index of the row being written.
                    lblRowCount.Text = x
                Next
            Next
            ' Con estas dos lineas pasamos el header a negrita y centrado
            objhoja.Rows.Item(1).Font.Bold = 1
            objhoja.Rows.Item(1).HorizontalAlignment = 3

            objhoja.Columns.AutoFit()
            ' Excel is made visible only after the sheet is filled.
            objApp.Application.Visible = True
            objhoja = Nothing
            objlibro = Nothing
            objApp = Nothing
        Catch ex As Exception
            objApp.Quit()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar a Excel")
        End Try
    End Sub

End Class
