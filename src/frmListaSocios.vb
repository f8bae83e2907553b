''' <summary>
''' Lists the members, id and name, ordered by name. A double click returns the chosen one through
''' CodigoSocio and NombreSocio, sets BuscarCodigo and closes the form. Loading takes the same
''' connect, fill, format and disconnect steps as frmListaMembrecias.CargarGrilla, but here they are
''' written into the form.
''' </summary>
Public Class frmListaSocios
    Dim dv As New DataView

    Private Sub frmListaSocios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Conectar()
        Try
            ' The order is by name, so the ids in the grid are not in sequence.
            Dim da As New OleDb.OleDbDataAdapter("SELECT Idsoc, nombre FROM socios ORDER BY nombre", Conexion)
            Dim ds As New DataSet
            da.Fill(ds)
            dv.Table = ds.Tables(0)
            dgvSocios.DataSource = dv
            ' Columns 0 and 1 are set by position and must match Idsoc and nombre in the SELECT.
            FormatoGrilla()
        Catch ex As OleDb.OleDbException
            MessageBox.Show(ex.ToString)
        End Try
        Desconectar()
    End Sub

    Private Sub FormatoGrilla()
        With dgvSocios
            .AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Id"
            .Columns(1).HeaderText = "Nombre"
            .Columns(0).Width = 75
            .Columns(1).Width = 420
        End With
    End Sub

    'Doble click sobre el socio: lo devuelve a quien abrio la lista
    Private Sub dgvSocios_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvSocios.CellMouseDoubleClick
        ' Header clicks, which give RowIndex -1, return nothing.
        If e.RowIndex < 0 Then Exit Sub
        CodigoSocio = dgvSocios.Item(0, e.RowIndex).Value.ToString
        NombreSocio = dgvSocios.Item(1, e.RowIndex).Value.ToString
        ' Leaving through btnSalir does not touch BuscarCodigo or the returned values.
        BuscarCodigo = True
        Me.Close()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
