''' <summary>
''' Main window. On load it reads the connection file, loads the company and header data, and puts
''' the trade name from NombreComercialEmisor in the title. Each menu item creates a new instance of
''' its screen and shows it modally, so the main window waits until that screen closes.
''' </summary>
Public Class frmPrincipal

    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LeerArchivoConexion()
        CargarDatosDeEmpresa()
        CargarDatosEncabezado()
        ' The title takes the trade name only once, after CargarDatosDeEmpresa has filled it;
        ' later changes to NombreComercialEmisor don't reach it.
        Me.Text = NombreComercialEmisor
    End Sub

    Private Sub mnuCreaMembrecia_Click(sender As Object, e As EventArgs) Handles mnuCreaMembrecia.Click
        Dim Membrecia As New frmCreaMembrecia
        ' A new instance each time means every opening starts from a freshly built form.
        Membrecia.ShowDialog()
    End Sub

    Private Sub mnuListaEvaluaciones_Click(sender As Object, e As EventArgs) Handles mnuListaEvaluaciones.Click
        Dim Evaluaciones As New frmListaEvaluaciones
        Evaluaciones.ShowDialog()
    End Sub

    Private Sub mnuListaSociosActivos_Click(sender As Object, e As EventArgs) Handles mnuListaSociosActivos.Click
        Dim Socios As New frmListaSociosActivos
        Socios.ShowDialog()
    End Sub

    Private Sub mnuReporteActivos_Click(sender As Object, e As EventArgs) Handles mnuReporteActivos.Click
        Dim Reporte As New frmReporteActivos
        Reporte.ShowDialog()
    End Sub

    Private Sub mnuReporteLimpieza_Click(sender As Object, e As EventArgs) Handles mnuReporteLimpieza.Click
        Dim Reporte As New frmReporteLimpieza
        Reporte.ShowDialog()
    End Sub

    Private Sub mnuReporteProtocolo_Click(sender As Object, e As EventArgs) Handles mnuReporteProtocolo.Click
        Dim Reporte As New frmReporteProtocoloMantenimiento
        Reporte.ShowDialog()
    End Sub
End Class
