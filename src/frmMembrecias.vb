''' <summary>
''' Edits the price of a membership type. Selecting a row copies its id, name and price into the
''' labels and the text box. Guardar checks those fields, writes the price with an UPDATE, and then
''' reloads the grid through frmListaMembrecias.CargarGrilla into the same DataView.
''' </summary>
Public Class frmMembrecias
    Dim dv As New DataView

    Private Sub frmMembrecias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frmListaMembrecias.CargarGrilla(dgvMembrecias, dv)
    End Sub

    'La membrecia seleccionada pasa a los campos para editar su precio
    Private Sub dgvMembrecias_SelectionChanged(sender As Object, e As EventArgs) Handles dgvMembrecias.SelectionChanged
        ' CurrentRow is Nothing while the grid has no current row, and the fields then keep their
        ' old values.
        If dgvMembrecias.CurrentRow Is Nothing Then Exit Sub
        lblIDmembrecia.Text = dgvMembrecias.CurrentRow.Cells(0).Value.ToString
        lblNombre.Text = dgvMembrecias.CurrentRow.Cells(1).Value.ToString
        ' The text box gets two decimals, so 1500 shows as "1500.00".
        txtPrecio.Text = Format(dgvMembrecias.CurrentRow.Cells(2).Value, "0.00")
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' The label stays empty until a row has been selected.
        If lblIDmembrecia.Text = "" Then
            MsgBox("Seleccione una Membrecia....!!!", vbInformation, ":::ObdeVio:::")
            Exit Sub
        End If
        If Not IsNumeric(txtPrecio.Text) Then
            MsgBox("Digite un precio valido....!!!", vbInformation, ":::ObdeVio:::")
            Exit Sub
        End If

        Try
            Conectar()
            ' The ? marks bind by position, price first and then id. CDbl reads the text with the
            ' current culture's decimal separator.
            Comando("UPDATE membrecias SET precio=? WHERE Idmen=?", CDbl(txtPrecio.Text), CInt(lblIDmembrecia.Text)).ExecuteNonQuery()
            Desconectar()
            ' The reload comes after Desconectar because CargarGrilla opens its own connection and
            ' closes it, replacing Conexion.
            frmListaMembrecias.CargarGrilla(dgvMembrecias, dv)
            MsgBox(" Precio Actualizado....!!!", vbInformation, ":::ObdeVio:::")
        Catch ex As Exception
            ' Desconectar closes only an open connection, so it can run here wherever the failure
            ' happened.
            Desconectar()
            MsgBox(ex.Message, vbInformation, ":::ObdeVio:::")
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
