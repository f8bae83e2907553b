''' <summary>
''' Loads the membership types with their prices into a grid through the shared CargarGrilla, which
''' frmMembrecias also calls. A double click on a row hands its id, name and price back through
''' PasaCodigo, NombreMembrecia and PrecioMembrecia, sets BuscarCodigo to True and closes, so the
''' opener reads the choice from those module variables once the list is gone.
''' </summary>
Public Class frmListaMembrecias
    ''' <summary>
    ''' The view outlives each load: CargarGrilla swaps its Table for a fresh one and rebinds the
    ''' grid to it.
    ''' </summary>
    Dim dv As New DataView

    Private Sub frmListaMembrecias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarGrilla(dgvMembrecias, dv)
    End Sub

    ''' <summary>
    ''' Los tipos de membrecia con su precio; frmMembrecias muestra la misma grilla
    ''' </summary>
    Friend Shared Sub CargarGrilla(grilla As DataGridView, dv As DataView)
        ' Conectar replaces Conexion with a new connection, which the adapter below uses.
        ' Desconectar still runs after an OleDbException, because the catch only shows it.
        Conectar()
        Try
            Dim da As New OleDb.OleDbDataAdapter("SELECT Idmen, nombre, precio FROM membrecias ORDER BY Idmen", Conexion)
            Dim ds As New DataSet
            da.Fill(ds)
            dv.Table = ds.Tables(0)
            grilla.DataSource = dv
            ' FormatoGrilla addresses columns 0 to 2 by position, so it relies on the SELECT
            ' keeping Idmen, nombre and precio in that order.
            FormatoGrilla(grilla)
        Catch ex As OleDb.OleDbException
            MessageBox.Show(ex.ToString)
        End Try
        Desconectar()
    End Sub

    Private Shared Sub FormatoGrilla(grilla As DataGridView)
        With grilla
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Membrecia"
            .Columns(2).HeaderText = "Precio"
            .Columns(0).Width = 75
            .Columns(1).Width = 300
            .Columns(2).Width = 120
            ' A price of 1500 shows as 1500.00.
            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
    End Sub

    'Doble click sobre la membrecia: la devuelve a quien abrio la lista
    Private Sub dgvMembrecias_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvMembrecias.CellMouseDoubleClick
        ' A click on the header row gives RowIndex -1 and returns nothing.
        If e.RowIndex < 0 Then Exit Sub
        PasaCodigo = dgvMembrecias.Item(0, e.RowIndex).Value.ToString
        NombreMembrecia = dgvMembrecias.Item(1, e.RowIndex).Value.ToString
        ' PrecioMembrecia is a Double, so the cell's value is converted on assignment.
        PrecioMembrecia = dgvMembrecias.Item(2, e.RowIndex).Value
        ' Only a double click on a data row sets this; leaving through btnSalir leaves it as it
        ' was.
        BuscarCodigo = True
        Me.Close()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
