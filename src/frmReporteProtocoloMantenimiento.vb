' This form loads maintenance protocol rows dated between two picked days into a grid, then
' prints, previews or exports them to Excel. A search fills the DataView field behind the grid,
' and FormatearElDatagrid then labels, aligns and sizes the ten columns by position. Print and
' preview both run SetupThePrinting first, which builds the DataGridViewPrinter field that the
' PrintPage handler draws from. Export copies grid cells into a new Excel workbook, and on load
' the window's Close command is taken out of the system menu.
Imports Excel = Microsoft.Office.Interop.Excel
Public Class frmReporteProtocoloMantenimiento

    Dim _enabledCerrar As Boolean = False

    ''' <summary>
    ''' One DataView stays bound to the grid, and each search swaps only the table behind it.
    ''' </summary>
    Dim dv As New DataView

    ''' <summary>
    ''' With bRevert set to 0, GetSystemMenu returns the window's own menu copy, so changes to it
    ''' apply to this form only.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Private Sub frmReporteProtocoloMantenimiento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim X As Integer
        hMenu = GetSystemMenu(Me.Handle, 0) 'Obtenemos el manejador del menú sistema
        ' The 0 flag makes the second argument a command id rather than a position in the system
        ' menu, so &HF060 (SC_CLOSE) is the Close entry.
        X = RemoveMenu(hMenu, &HF060, 0) 'Quitamos la opción cerrar (Alt + F4)
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim fecInicial As String = datInicio.Value.ToString("yyyy-MM-dd")
        Dim fecFinal As String = datFinal.Value.ToString("yyyy-MM-dd")

        ' The shared connection is opened before the adapter runs. After a caught OleDbException
        ' is shown, control still reaches Desconectar.
        Conectar()

        Try

            ' OleDb binds the ? placeholders by position, not by name, so the first Add fills the
            ' start of Between and the second fills the end. Between includes both ends.
            Dim da As New OleDb.OleDbDataAdapter("SELECT protocolo_mantenimiento.Id, protocolo_mantenimiento.semana, protocolo_mantenimiento.fecha, protocolo_mantenimiento.lunes, protocolo_mantenimiento.martes, protocolo_mantenimiento.miercoles, protocolo_mantenimiento.jueves, protocolo_mantenimiento.viernes, protocolo_mantenimiento.sabado, protocolo_mantenimiento.domingo
                                            FROM protocolo_mantenimiento
                                            WHERE (protocolo_mantenimiento.fecha) Between ? And ?", Conexion)
            ' Using .Date drops the picker's time of day, so an afternoon selection still passes
            ' midnight of that day.
            da.SelectCommand.Parameters.Add("@inicio", OleDb.OleDbType.Date).Value = datInicio.Value.Date
            da.SelectCommand.Parameters.Add("@final", OleDb.OleDbType.Date).Value = datFinal.Value.Date
            Dim ds As New DataSet
            da.Fill(ds)
            ' Fill puts the query result in Tables(0), and the grid then creates its columns in
            ' the same order as the SELECT list.
            dv.Table = ds.Tables(0)
            dgvDatos.DataSource = dv
            'Funcion para formatear las columnas del Datagrid
            FormatearElDatagrid()
        Catch ex As OleDb.OleDbException
            MessageBox.Show(ex.ToString)

        End Try
        Desconectar()
    End Sub

    ''' <summary>
    ''' Every column except Fecha is addressed by index 0 to 9, so these indexes must match the
    ''' order of fields in the SELECT. Adding or moving a field would shift the labels and widths.
    ''' </summary>
    Private Sub FormatearElDatagrid()
        With dgvDatos

            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Semana"
            .Columns(2).HeaderText = "Fecha"
            .Columns(3).HeaderText = "Lunes"
            .Columns(4).HeaderText = "Martes"
            .Columns(5).HeaderText = "Miercoles"
            .Columns(6).HeaderText = "Jueves"
            .Columns(7).HeaderText = "Viernes"
            .Columns(8).HeaderText = "Sabado"
            .Columns(9).HeaderText = "Domingo"

            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' This column is looked up by name rather than by index, so it relies on the grid
            ' column made for the fecha field being found as "Fecha".
            .Columns("Fecha").DefaultCellStyle.Format = "dd/MM/yyyy"

            .Columns(0).Width = 50
            .Columns(1).Width = 90
            .Columns(2).Width = 75
            .Columns(3).Width = 70
            .Columns(4).Width = 70
            .Columns(5).Width = 70
            .Columns(6).Width = 70
            .Columns(7).Width = 70
            .Columns(8).Width = 70
            .Columns(9).Width = 70

        End With
    End Sub


    ' The Datagridview printer

    Private MyDataGridViewPrinter As DataGridViewPrinter

    ''' <summary>
    ''' PrintPage is raised once per page. The value returned by DrawDataGridView sets HasMorePages,
    ''' which decides whether PrintDocument raises the event again.
    ''' </summary>
    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage

        ' Print the rest of the pages
        Dim more As Boolean = MyDataGridViewPrinter.DrawDataGridView(e.Graphics)
        If more = True Then
            e.HasMorePages = True
        End If

    End Sub

    ''' <summary>
    ''' The empty-grid check runs before any dialog opens. The preview then renders the document by
    ''' raising PrintPage.
    ''' </summary>
    Private Sub btnPrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintPreview.Click

        ' Print Preview button
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos en lista.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        ' A False result means the print dialog was cancelled, so no preview is shown.
        If SetupThePrinting() Then
            Dim MyPrintPreviewDialog As New PrintPreviewDialog
            MyPrintPreviewDialog.Document = MyPrintDocument
            MyPrintPreviewDialog.ShowDialog()
        End If

    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click

        'Print button
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos en lista.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        If SetupThePrinting() Then
            MyPrintDocument.Print()
        End If

    End Sub

    ''' <summary>
    ''' Returns False only when the printer dialog is cancelled. Otherwise it copies the chosen
    ''' printer settings to MyPrintDocument and creates a new DataGridViewPrinter for each job.
    ''' </summary>
    Private Function SetupThePrinting() As Boolean

        Dim MyPrintDialog As PrintDialog = New PrintDialog()
        MyPrintDialog.AllowCurrentPage = False
        MyPrintDialog.AllowPrintToFile = False
        MyPrintDialog.AllowSelection = False
        MyPrintDialog.AllowSomePages = False
        MyPrintDialog.PrintToFile = False
        MyPrintDialog.ShowHelp = False
        MyPrintDialog.ShowNetwork = False

        If MyPrintDialog.ShowDialog() <> DialogResult.OK Then
            Return False
        End If

        MyPrintDocument.DocumentName = "Reporte Protocolo Mantenimiento"
        MyPrintDocument.PrinterSettings = MyPrintDialog.PrinterSettings
        MyPrintDocument.DefaultPageSettings = MyPrintDialog.PrinterSettings.DefaultPageSettings
        ' Margins are in hundredths of an inch, so 10 is a tenth of an inch on each side. They are
        ' set after DefaultPageSettings is replaced, because that assignment brings in the
        ' printer's own margins.
        MyPrintDocument.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(10, 10, 10, 10)

        'Encabezado y pie de pagina
        'ponemos que el encabezado de la primera página esté centrado en la página
        Dim MessageBoxTitle As String = "InvoiceManager - Centrar en la página"
        Dim MessageBoxText As String = "¿Quieres que el informe esté centrado en la página?"
        Dim result As DialogResult = MessageBox.Show(MessageBoxText, MessageBoxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' Yes and No build the same printer and differ only in the third constructor argument,
        ' True or False.
        If result = DialogResult.Yes Then
            MyDataGridViewPrinter = New DataGridViewPrinter(dgvDatos, MyPrintDocument, True, True, "Reporte Protocolo Mantenimiento", New Font("Tahoma", 18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True)

        Else
            MyDataGridViewPrinter = New DataGridViewPrinter(dgvDatos, MyPrintDocument, False, True, "Reporte Protocolo Mantenimiento", New Font("Tahoma", 18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True)

        End If

        Return True

    End Function
    ''' <summary>
    ''' Export is refused on an empty grid, so Excel is never started with nothing to write.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos en lista.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If

        Call ExportarReporteExell()
    End Sub

    ''' <summary>
    ''' Starts its own Excel instance through COM interop. Row 1 gets the grid column Names, which
    ''' are the field names and not the Spanish header texts. Grid cell (r, c) goes to sheet cell (r
    ''' + 2, c + 1), so grid row 0, column 0 lands in A2.
    ''' </summary>
    Public Sub ExportarReporteExell()
        Dim appxls As Excel.Application
        Dim libros_trabajo As Excel.Workbook
        Dim hoja_trabajo As Excel.Worksheet
        Dim nColums As Integer
        Dim nRows As Integer

        appxls = New Excel.Application
        Try

            libros_trabajo = appxls.Workbooks.Add

            ' The new workbook must contain a sheet named "Hoja1", otherwise this lookup fails and
            ' the Catch quits Excel.
            hoja_trabajo = libros_trabajo.Worksheets.Item("Hoja1")
            nColums = dgvDatos.ColumnCount
            nRows = dgvDatos.RowCount
            'Rellenamos los encabezados de las columnas en la Hoja1 del archivo exel 
            For i As Integer = 1 To nColums
                hoja_trabajo.Cells(1, i) = CType(dgvDatos.Columns(i - 1).Name.ToString, String)
            Next

            'Establecemos el tipo de dato como formato de texto en las filas y columnas del archivo exel
            For Fila As Integer = 0 To nRows - 1
                For columna As Integer = 0 To nColums - 1
                    ' The cell is formatted as text before its value is written, so Excel keeps
                    ' the value as shown and does not convert it to a number or date.
                    hoja_trabajo.Cells(Fila + 2, columna + 1).NumberFormat = "@"
                    hoja_trabajo.Cells(Fila + 2, columna + 1) = Me.dgvDatos.Rows(Fila).Cells(columna).Value
                    ' The label shows the zero-based row being written and is updated once for
                    ' every cell.
                    lblRowCount.Text = Fila
                Next
            Next


            ' The value 1 is treated as True, which makes the header row bold.
            hoja_trabajo.Rows.Item(1).Font.Bold = 1
            hoja_trabajo.Rows.Item(1).HorizontalAlignment = 3

            'Ajustamos las columnas al contenido
            hoja_trabajo.Columns.AutoFit()
            ' Excel is made visible and left running for the user. The references are cleared
            ' without calling Quit.
            appxls.Application.Visible = True

            hoja_trabajo = Nothing
            libros_trabajo = Nothing
            appxls = Nothing


        Catch ex As Exception
            ' When any step fails, the Excel instance started above is closed before the message
            ' is shown.
            appxls.Quit()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar a Excel")
        End Try
    End Sub

    ''' <summary>
    ''' With Close removed from the system menu, this button closes the form.
    ''' </summary>
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
