Public Class MembreciaTests
    Const Socios = "INSERT INTO socios (Idsoc, nombre) VALUES (1, 'Ana Mora'), (2, 'Luis Soto')"
    Const Precios = "UPDATE membrecias SET precio = 20000 WHERE Idmen = 4"

    <Fact>
    Public Sub BuscarSocio_LlenaElSocioYSusMembrecias()
        BaseNueva(Socios, "INSERT INTO membrecia_socio (idsocio, id_membrecia, fecha_inicio, fecha_final, precio, abono, saldo, estado) VALUES " &
                  "(2, 4, '2024-03-01 00:00:00', '2024-03-31 00:00:00', 20000, 0, 20000, 'Sin Pagar'), (1, 1, '2024-03-01 00:00:00', '2024-03-02 00:00:00', 3000, 3000, 0, 'Pagada')")
        Dim id = "", nombre = "", fila As New List(Of String)
        Dim d As New Dialogos
        d.Luego(Of frmCreaMembrecia)(Sub(f) f.btnBuscarSocio.PerformClick()) _
         .Luego(Of frmListaSocios)(Sub(f) DobleClick(f.dgvSocios, 1)) _
         .Luego(Of frmCreaMembrecia)(Sub(f)
                                         id = f.lblIDsocio.Text
                                         nombre = f.lblNombre.Text
                                         Assert.Equal(1, f.dgvMembrecias.RowCount)
                                         fila = f.dgvMembrecias.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.FormattedValue.ToString).ToList()
                                         f.Close()
                                     End Sub)
        Abrir(d, Function(p) p.mnuCreaMembrecia)
        Assert.Equal("2", id)
        Assert.Equal("Luis Soto", nombre)
        Assert.Equal({"1", "01/03/2024", "31/03/2024", "Mensual", "20000,00", "Sin Pagar"}, fila)
    End Sub

End Class
