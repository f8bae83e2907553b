''' <summary>
''' Registers a membership plan for a gym member and lists that member's memberships. Both pickers
''' open modal list forms; afterwards the shared BuscarCodigo flag signals a selection, and the
''' chosen values are read from shared variables (CodigoSocio, NombreSocio, PasaCodigo,
''' NombreMembrecia, PrecioMembrecia). Saving derives the end date from the plan ID and inserts an
''' unpaid row whose balance equals the price, then reloads the grid. Double-clicking an unpaid row
''' passes its Id through PasaCodigo to the payment form.
''' </summary>
Public Class frmCreaMembrecia
    'Parametros Grilla
    Dim dv As New DataView

    '-------------------------------------------------------------------------------------------------------------

    Private Sub frmCreaMembrecia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The flag is read only after the modal dialog closes, then reset to False so a later
    ''' cancelled search cannot reuse the stale selection.
    ''' </summary>
    Private Sub btnBuscarSocio_Click(sender As Object, e As EventArgs) Handles btnBuscarSocio.Click
        Dim listaSocios As New frmListaSocios
        listaSocios.ShowDialog() 'Abre el Formulario 

        If BuscarCodigo Then
            lblIDsocio.Text = CodigoSocio
            lblNombre.Text = NombreSocio
            CargarGrilla()
            FormatoGrilla()
            BuscarCodigo = False
        End If
    End Sub

    ''' <summary>
    ''' The price label is formatted with two decimals (25 shows "25.00"); btnGuardar_Click parses
    ''' this text back into precio.
    ''' </summary>
    Private Sub btnBuscarMembrecia_Click(sender As Object, e As EventArgs) Handles btnBuscarMembrecia.Click
        Dim listaMembrecia As New frmListaMembrecias
        listaMembrecia.ShowDialog() 'Abre el Formulario 

        If BuscarCodigo = True Then
            lblIDmembrecia.Text = PasaCodigo
            lblNombreMembrecia.Text = NombreMembrecia
            lblPrecio.Text = PrecioMembrecia.ToString("0.00")
            BuscarCodigo = False
        End If
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Without both a member and a plan, nothing is inserted.
        If lblIDsocio.Text = "" Or lblIDmembrecia.Text = "" Then
            MsgBox("Seleccione Socio y Membrecia....!!!", vbInformation, ":::ObdeVio:::")
            Exit Sub
        End If

        Dim fecha_ini, fecha_fin As Date
        Dim precio As Double = 0
        Dim abono As Double = 0
        Dim saldo As Double = 0
        Dim estado As String = "Sin Pagar"
        Dim dias As Double = 0

        ' The label text is compared with numbers, so it is converted before each test. An ID
        ' outside 1 to 7 leaves dias at 0, which makes the end date equal the start.
        If lblIDmembrecia.Text = 1 Then
            dias = 1 'Membrecia un Dia"
        ElseIf lblIDmembrecia.Text = 2 Then
            dias = 7 'Membrecia Semana"
        ElseIf lblIDmembrecia.Text = 3 Then
            dias = 15 'Membrecia Quincenal"
        ElseIf lblIDmembrecia.Text = 4 Then
            dias = 30 'Membrecia Mensual"
        ElseIf lblIDmembrecia.Text = 5 Then
            dias = 365 'Membrecia Anual"
        ElseIf lblIDmembrecia.Text = 6 Then
            ' Plans 6 and 7 both use 36500 days, about one hundred years, as an effectively
            ' open-ended term.
            dias = 36500 'Membrecia Vitalicio"
        ElseIf lblIDmembrecia.Text = 7 Then
            dias = 36500 'Membrecia Dueño
        End If

        fecha_ini = dtpFecha.Value
        fecha_fin = fecha_ini.AddDays(dias)

        ' A new membership starts with abono 0 and saldo equal to the full price, which matches
        ' the "Sin Pagar" state.
        precio = lblPrecio.Text
        saldo = precio

        ' Dates are stored as text, day first with 24-hour time; plan 4 started at 08:00 ends
        ' thirty days later, also at 08:00.
        Dim FechaHoraInicio As String = Format(fecha_ini, "dd/MM/yyyy HH:mm:ss")
        Dim FechaHoraFin As String = Format(fecha_fin, "dd/MM/yyyy HH:mm:ss")

        Try
            Conectar()
            ' Values follow the column list order; the IDs come from the labels filled by the two
            ' search dialogs.
            agregar("membrecia_socio", "idsocio,id_membrecia,fecha_inicio,fecha_final,precio,abono,saldo,estado", CInt(lblIDsocio.Text.Trim), CInt(lblIDmembrecia.Text), FechaHoraInicio, FechaHoraFin, precio, abono, saldo, estado)
            Desconectar()
            CargarGrilla()
            MsgBox(" Registrada....!!!", vbInformation, ":::ObdeVio:::")

        Catch ex As Exception
            ' Closes the connection on failure as well before the error is shown.
            Desconectar()
            MsgBox(ex, vbInformation, ":::ObdeVio:::")

        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filters by the member ID through a positional OLE DB parameter; Val turns an empty label
    ''' into 0. The form-level dv is reused, so each call replaces the grid's rows.
    ''' </summary>
    Public Sub CargarGrilla()
        Conectar()
        dgvMembrecias.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Try
            Dim da As New OleDb.OleDbDataAdapter("SELECT membrecia_socio.[Id_mem],membrecia_socio.fecha_inicio, membrecia_socio.fecha_final, membrecias.nombre, membrecia_socio.precio, membrecia_socio.estado
            FROM membrecias INNER JOIN membrecia_socio ON membrecias.[Idmen] = membrecia_socio.[id_membrecia]
            WHERE (((membrecia_socio.idsocio)=?))ORDER BY membrecia_socio.Id_mem;", Conexion)
            da.SelectCommand.Parameters.AddWithValue("?", Val(lblIDsocio.Text.Trim))
            Dim ds As New DataSet
            da.Fill(ds)
            ' Pointing the existing view at the new table updates the grid without creating
            ' another view.
            dv.Table = ds.Tables(0)
            dgvMembrecias.DataSource = dv
        Catch ex As OleDb.OleDbException
            MessageBox.Show(ex.ToString)
        End Try
        ' Placed after the Try block, so it also runs after a caught database error.
        Desconectar()
    End Sub

    ''' <summary>
    ''' Column indexes follow the SELECT order: Id, start, end, plan name, price, state.
    ''' </summary>
    Private Sub FormatoGrilla()
        With Me.dgvMembrecias
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Fecha Creacion"
            .Columns(2).HeaderText = "Fecha Vencimiento"
            .Columns(3).HeaderText = "Membrecia"
            .Columns(4).HeaderText = "Precio"
            .Columns(5).HeaderText = "Estado"

            .Columns(0).Width = 75
            .Columns(1).Width = 130
            .Columns(2).Width = 130
            .Columns(3).Width = 230
            .Columns(4).Width = 125
            .Columns(5).Width = 100

            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(1).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(2).DefaultCellStyle.Format = "dd/MM/yyyy"

            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
    End Sub

    ''' <summary>
    ''' Column 5 holds the state. Rows already "Pagada" are refused; otherwise the row's Id in
    ''' column 0 is handed over via PasaCodigo.
    ''' </summary>
    Private Sub dgvMembrecias_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvMembrecias.CellMouseDoubleClick
        Try
            'Obtenemos el numero de la fila seleccionada
            Dim RowIndex As Integer = dgvMembrecias.CurrentRow.Index
            If dgvMembrecias(5, RowIndex).Value.ToString = "Pagada" Then
                MsgBox("Membrecia esta Pagada....!!!", vbInformation, ":::ObdeVio:::")
                Exit Sub
            End If

            PasaCodigo = dgvMembrecias.Item(0, RowIndex).Value
            Dim SepagaMembrecia As New frmPagoMembrecia
            SepagaMembrecia.ShowDialog() 'Abre el Formulario 

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the plan maintenance form modally.
    ''' </summary>
    Private Sub btnPrecios_Click(sender As Object, e As EventArgs) Handles btnPrecios.Click
        Dim Membrecia As New frmMembrecias
        Membrecia.ShowDialog()
    End Sub

End Class
