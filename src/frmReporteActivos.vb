' Loads the assets table (Id, nombre, valor) into a grid through a shared DataView, sums the value
' column into a text box, and offers Excel export through Office interop plus printing or preview
' through a DataGridViewPrinter. The search button has to run first, because export, preview and
' print all refuse an empty grid. SetupThePrinting builds a fresh printer object on each call, and
' the PrintPage handler then draws with it page by page. On load, the Close entry is removed from
' the window's system menu, so the exit button is the way to close the form.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Linq

Public Class frmReporteActivos
    Private _enabledCerrar As Boolean = False
    'Variables 
    Dim dv As New DataView
    ''' <summary>
    ''' Holds the sum from the latest SumarTotal call and is reset to zero at the start of each
    ''' call.
    ''' </summary>
    Dim Total As Double

    ''' <summary>
    ''' Assigned only in SetupThePrinting, which both print paths call before the document can raise
    ''' PrintPage.
    ''' </summary>
    Private MyDataGridViewPrinter As DataGridViewPrinter ' Our DataGridView printer object
    Private Declare Function GetSystemMenu Lib "USER32" ( _
      ByVal hwnd As Integer,
      ByVal bRevert As Integer) As Integer

    Private Declare Function RemoveMenu Lib "USER32" ( _
      ByVal hMenu As Integer,
      ByVal nPosition As Integer,
      ByVal wFlags As Integer) As Integer
    Private Sub frmReporteActivos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim windowHandle, systemMenu, removeItem As Integer
        windowHandle = CInt(Me.Handle)
        ' Passing False for bRevert returns the window's current system menu so it can be
        ' modified.
        systemMenu = GetSystemMenu(windowHandle, False)
        ' &HF060 is SC_CLOSE and flags 0 is MF_BYCOMMAND, so this removes the Close entry of the
        ' window's system menu, wherever it stands.
        removeItem = RemoveMenu(systemMenu, &HF060, 0)
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Conectar()
        dgvDatos.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Try
            ' FormatoGrilla and SumarTotal address columns by index, so this select list must keep
            ' the order Id, nombre, valor.
            Dim dataadapter As New OleDbDataAdapter("SELECT activos.Id, activos.nombre, activos.valor FROM activos order by Id", Conexion)
            Dim ds As New DataSet
            dataadapter.Fill(ds)
            ' The same DataView is reused on every search, and its table is replaced each time.
            dv.Table = ds.Tables(0)
            dgvDatos.DataSource = dv
            FormatoGrilla()
        Catch ex1 As OleDbException
            MessageBox.Show(ex1.ToString)
        End Try
        ' Runs after the Try, so it also runs when the query fails; SumarTotal then sums whatever
        ' the grid still holds.
        Desconectar()
        SumarTotal()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Converts every row's third cell to Double and adds it up. For example, values 1200.5 and 300
    ''' give 1500.50. Because "#" drops leading zeros, a zero total shows as ".00".
    ''' </summary>
    Private Sub SumarTotal()
        Total = 0
        For Each Rows As DataGridViewRow In dgvDatos.Rows
            Total += Convert.ToDouble(Rows.Cells(2).Value)
        Next
        txtValor.Text = Total.ToString("##.00")
    End Sub

    Private Sub FormatoGrilla()
        With dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Nombre"
            .Columns(2).HeaderText = "Valor"

            ' The "0.00" format only changes how values are displayed; the cell values stay
            ' numeric, which is what SumarTotal reads.
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(2).DefaultCellStyle.Format = "0.00"

            .Columns(0).Width = 100
            .Columns(1).Width = 400
            .Columns(2).Width = 100
        End With
    End Sub

    ' Export to Excel
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos en lista.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ExportarReporteExell()
        End If
    End Sub

    Public Sub ExportarReporteExell()
        Dim aplicacion As New Microsoft.Office.Interop.Excel.Application
        Try
            Dim libros_trabajo As Microsoft.Office.Interop.Excel.Workbook
            libros_trabajo = aplicacion.Workbooks.Add
            Dim hoja_trabajo As Microsoft.Office.Interop.Excel.Worksheet
            hoja_trabajo = libros_trabajo.Worksheets.Item("Hoja1")
            ' Excel cells are 1-based and row 1 holds the headers, so grid cell (row j, column k)
            ' goes to sheet cell (j+2, k+1). For example, grid row 0, column 2 lands in cell
            ' (2,3). The headers are taken from column Name, not HeaderText.
            Dim count_col As Integer = dgvDatos.ColumnCount
            Dim count_row As Integer = dgvDatos.RowCount

            For i As Integer = 1 To count_col
                hoja_trabajo.Cells.Item(1, i) = dgvDatos.Columns(i - 1).Name.ToString()
            Next
            For j As Integer = 0 To count_row - 1
                For k As Integer = 0 To count_col - 1
                    hoja_trabajo.Cells.Item(j + 2, k + 1).NumberFormat = "@" 'esto le da formato de texto a las celdas, para renglones iniciales numero de control que se inicia con cero
                    hoja_trabajo.Cells.Item(j + 2, k + 1) = dgvDatos.Rows(j).Cells(k).Value 'llenado de la hoja
                    ' Shows the zero-based index of the row being written, so it ends at count_row
                    ' - 1.
                    lblRowCount.Text = CStr(j)
                Next
            Next
            hoja_trabajo.Rows.Item(1).Font.Bold = 1
            hoja_trabajo.Rows.Item(1).HorizontalAlignment = 3
            hoja_trabajo.Columns.AutoFit()
            ' Excel is left open and visible for the user, with only the local references cleared;
            ' Quit is called only in the Catch.
            aplicacion.Application.Visible = True
            hoja_trabajo = Nothing
            libros_trabajo = Nothing
            aplicacion = Nothing
        Catch ex As Exception
            aplicacion.Quit()
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly, "Error al exportar a Excel")
        End Try
    End Sub

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        ' Preview button
        ' Validations
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos en lista.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If Me.SetupThePrinting() Then
                Dim MyPrintPreviewDialog As New PrintPreviewDialog
                MyPrintPreviewDialog.Document = MyPrintDocument
                MyPrintPreviewDialog.ShowDialog()
            End If
        End If
    End Sub

    ' Print
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Print button
        ' Validations
        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos en lista.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If Me.SetupThePrinting() Then MyPrintDocument.Print()
        End If
    End Sub

    Private Function SetupThePrinting() As Boolean
        Dim MyPrintDialog As PrintDialog = New PrintDialog()

        MyPrintDialog.AllowCurrentPage = False
        MyPrintDialog.AllowPrintToFile = False
        MyPrintDialog.AllowSelection = False
        MyPrintDialog.AllowSomePages = False
        MyPrintDialog.PrintToFile = False
        MyPrintDialog.ShowHelp = False
        MyPrintDialog.ShowNetwork = False

        ' A cancelled dialog returns False, and both callers then neither preview nor print.
        If MyPrintDialog.ShowDialog <> DialogResult.OK Then Return False

        MyPrintDocument.DocumentName = "Reporte Activos"
        MyPrintDocument.PrinterSettings = MyPrintDialog.PrinterSettings
        MyPrintDocument.DefaultPageSettings = MyPrintDialog.PrinterSettings.DefaultPageSettings
        ' PrintDocument margins are measured in hundredths of an inch.
        MyPrintDocument.DefaultPageSettings.Margins = New Margins(10, 10, 10, 10)

        ' Center Horizontally ?
        If MessageBox.Show("¿Quieres que el informe esté centrado en la página?", "InvoiceManager - Centrar en la página", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            MyDataGridViewPrinter = New DataGridViewPrinter(dgvDatos, MyPrintDocument, True, True, "Reporte Activos", New Font("Tahoma", 18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True)
        Else
            MyDataGridViewPrinter = New DataGridViewPrinter(dgvDatos, MyPrintDocument, False, True, "Reporte Activos", New Font("Tahoma", 18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True)
        End If

        Return True
    End Function

    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        ' Call our method that will draw the DataGridView
        Dim HasMorePages As Boolean

        ' PrintPage is raised again while e.HasMorePages is True; HasMorePages is only set when
        ' more pages remain, so it otherwise stays False and printing ends.
        HasMorePages = MyDataGridViewPrinter.DrawDataGridView(e.Graphics)
        If HasMorePages = True Then e.HasMorePages = True
    End Sub
End Class
