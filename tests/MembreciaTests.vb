''' <summary>
''' Exercises the membership window reached from the main menu: picking a member and a membership
''' from their lists, saving a new membership, paying it off and editing prices. Each list returns
''' its choice to the window that opened it, so the queued Dialogos steps alternate between
''' frmCreaMembrecia and the list or payment window it opens. Results are read from labels and the
''' grid inside the last step and checked after Abrir returns. The stored row is also read straight
''' from the database file.
''' </summary>
Public Class MembreciaTests
    Const Socios = "INSERT INTO socios (Idsoc, nombre) VALUES (1, 'Ana Mora'), (2, 'Luis Soto')"
    ''' <summary>
    ''' Membership 4, shown as "Mensual", gets a price of 20000 so that expected amounts have a
    ''' known base.
    ''' </summary>
    Const Precios = "UPDATE membrecias SET precio = 20000 WHERE Idmen = 4"
    ''' <summary>
    ''' Ana Mora owes the full 20000 of a March 2024 monthly membership. With nothing paid, abono is
    ''' 0 and saldo equals precio.
    ''' </summary>
    Const Debe = "INSERT INTO membrecia_socio (idsocio, id_membrecia, fecha_inicio, fecha_final, precio, abono, saldo, estado) VALUES (1, 4, '2024-03-01 00:00:00', '2024-03-31 00:00:00', 20000, 0, 20000, 'Sin Pagar')"

    <Fact>
    Public Sub BuscarSocio_LlenaElSocioYSusMembrecias()
        ' Replace moves the unpaid March membership to Luis Soto, leaving Ana only a paid one, so
        ' the grid must list just the chosen member's row.
        BaseNueva(Socios, Debe.Replace("(1, 4", "(2, 4"), "INSERT INTO membrecia_socio (idsocio, id_membrecia, fecha_inicio, fecha_final, precio, abono, saldo, estado) VALUES (1, 1, '2024-03-01 00:00:00', '2024-03-02 00:00:00', 3000, 3000, 0, 'Pagada')")
        Dim id = "", nombre = "", filas = 0, fila As List(Of String) = Nothing
        Dim d As New Dialogos
        d.Luego(Of frmCreaMembrecia)(Sub(f) f.btnBuscarSocio.PerformClick()) _
         .Luego(Of frmListaSocios)(Sub(f) DobleClick(f.dgvSocios, 1)) _
         .Luego(Of frmCreaMembrecia)(Sub(f)
                                         id = f.lblIDsocio.Text
                                         nombre = f.lblNombre.Text
                                         filas = f.dgvMembrecias.RowCount
                                         fila = Celdas(f.dgvMembrecias, 0)
                                         f.Close()
                                     End Sub)
        Abrir(d, Function(p) p.mnuCreaMembrecia)
        Assert.Equal("2", id)
        Assert.Equal("Luis Soto", nombre)
        Assert.Equal(1, filas)
        ' The first cell is the membrecia_socio id, which is 1 because that row is inserted first.
        ' The price shows with two decimals.
        Assert.Equal({"1", "01/03/2024", "31/03/2024", "Mensual", "20000,00", "Sin Pagar"}, fila)
    End Sub

    <Fact>
    Public Sub BuscarMembrecia_LlenaIdNombreYPrecio()
        BaseNueva(Precios)
        Dim datos As String() = Nothing
        Dim d As New Dialogos
        d.Luego(Of frmCreaMembrecia)(Sub(f) f.btnBuscarMembrecia.PerformClick()) _
         .Luego(Of frmListaMembrecias)(Sub(f) DobleClick(f.dgvMembrecias, 3)) _
         .Luego(Of frmCreaMembrecia)(Sub(f)
                                         datos = {f.lblIDmembrecia.Text, f.lblNombreMembrecia.Text, f.lblPrecio.Text}
                                         f.Close()
                                     End Sub)
        Abrir(d, Function(p) p.mnuCreaMembrecia)
        Assert.Equal({"4", "Mensual", "20000,00"}, datos)
    End Sub

    <Fact>
    Public Sub Guardar_PideSocioYMembreciaYRegistraConSuVencimiento()
        Dim base = BaseNueva(Socios, Precios)
        Dim fila As List(Of String) = Nothing
        Dim d As New Dialogos
        ' Saving before choosing a member and a membership must only warn, and the same window
        ' stays open for the next step.
        d.Luego(Of frmCreaMembrecia)(Sub(f) f.btnGuardar.PerformClick()) _
         .Luego(Of frmCreaMembrecia)(Sub(f) f.btnBuscarSocio.PerformClick()) _
         .Luego(Of frmListaSocios)(Sub(f) DobleClick(f.dgvSocios, 0)) _
         .Luego(Of frmCreaMembrecia)(Sub(f) f.btnBuscarMembrecia.PerformClick()) _
         .Luego(Of frmListaMembrecias)(Sub(f) DobleClick(f.dgvMembrecias, 3)) _
         .Luego(Of frmCreaMembrecia)(Sub(f)
                                         ' Starting on 2024-03-01, the monthly membership is
                                         ' expected to end on 2024-03-31, as both the grid and the
                                         ' stored row show.
                                         f.dtpFecha.Value = New Date(2024, 3, 1)
                                         f.btnGuardar.PerformClick()
                                         fila = Celdas(f.dgvMembrecias, 0)
                                         f.Close()
                                     End Sub)
        Abrir(d, Function(p) p.mnuCreaMembrecia)
        Assert.Equal({"Seleccione Socio y Membrecia....!!!", " Registrada....!!!"}, d.Mensajes)
        Assert.Equal({"1", "01/03/2024", "31/03/2024", "Mensual", "20000,00", "Sin Pagar"}, fila)
        ' SQLite renders the stored reals with ".0" when concatenated, so saldo 20000 and abono 0
        ' read as "20000.0" and "0.0".
        Assert.Equal("2024-03-31 00:00:00|20000.0|0.0", Ejecutar(base, "SELECT fecha_final || '|' || saldo || '|' || abono FROM membrecia_socio"))
    End Sub

    <Fact>
    Public Sub Pago_RechazaMontosMalosYTerminaPagada()
        Dim base = BaseNueva(Socios, Debe)
        Dim saldo = ""
        Dim d As New Dialogos
        ' Only queues the two steps that pick Ana Mora. The order of calls to elegirSocio and
        ' pagar is therefore the order in which the windows must appear.
        Dim elegirSocio = Sub()
                              d.Luego(Of frmCreaMembrecia)(Sub(f) f.btnBuscarSocio.PerformClick()) _
                               .Luego(Of frmListaSocios)(Sub(f) DobleClick(f.dgvSocios, 0))
                          End Sub
        ' Queues a double-click on the membership row, which opens the payment window, then types
        ' each amount and presses Pagar. No step closes the payment window; the next queued step
        ' waits until frmCreaMembrecia is again the newest visible window.
        Dim pagar = Sub(montos As String())
                        d.Luego(Of frmCreaMembrecia)(Sub(f) DobleClick(f.dgvMembrecias, 0))
                        d.Luego(Of frmPagoMembrecia)(Sub(f)
                                                         saldo = f.lblSaldo.Text
                                                         For Each monto In montos
                                                             f.txtMonto.Text = monto
                                                             f.btnPagar.PerformClick()
                                                         Next
                                                     End Sub)
                    End Sub
        elegirSocio()
        ' Empty and "abc" are rejected as invalid, and "20000,01" exceeds the 20000 balance by one
        ' cent. The 5000 payment is accepted, leaving 15000.
        pagar({"", "abc", "20000,01", "5000"})
        ' The second payment window reads the balance left by the first, so saldo ends as
        ' "15000,00". Paying 15000 then brings the balance to 0.
        pagar({"15000"})
        elegirSocio()
        ' With saldo 0, the double-click only shows the paid message and opens no payment window,
        ' so this step closes the membership window itself.
        d.Luego(Of frmCreaMembrecia)(Sub(f)
                                         DobleClick(f.dgvMembrecias, 0)
                                         f.Close()
                                     End Sub)
        Abrir(d, Function(p) p.mnuCreaMembrecia)
        Assert.Equal("15000,00", saldo)
        Assert.Equal({"Digite un monto valido....!!!", "Digite un monto valido....!!!", "El monto es mayor que el saldo....!!!",
                      " Pago Registrado....!!!", " Pago Registrado....!!!", "Membrecia esta Pagada....!!!"}, d.Mensajes)
        ' The two payments, 5000 and 15000, add up to abono 20000.
        Assert.Equal("20000.0|0.0|Pagada", Ejecutar(base, "SELECT abono || '|' || saldo || '|' || estado FROM membrecia_socio"))
    End Sub

    <Fact>
    Public Sub EditarPrecios_CambiaElPrecioDeLaMembrecia()
        BaseNueva()
        Dim precio = ""
        Dim d As New Dialogos
        d.Luego(Of frmCreaMembrecia)(Sub(f) f.btnPrecios.PerformClick()) _
         .Luego(Of frmMembrecias)(Sub(f)
                                      ' Row 3 is membership 4, and setting CurrentCell selects it
                                      ' before the price is typed.
                                      f.dgvMembrecias.CurrentCell = f.dgvMembrecias(0, 3)
                                      ' "abc" must be refused without saving, then "25000,50"
                                      ' saved, giving the two messages in that order.
                                      For Each nuevo In {"abc", "25000,50"}
                                          f.txtPrecio.Text = nuevo
                                          f.btnGuardar.PerformClick()
                                      Next
                                      f.Close()
                                  End Sub) _
         .Luego(Of frmCreaMembrecia)(Sub(f) f.btnBuscarMembrecia.PerformClick()) _
         .Luego(Of frmListaMembrecias)(Sub(f) DobleClick(f.dgvMembrecias, 3)) _
         .Luego(Of frmCreaMembrecia)(Sub(f)
                                         precio = f.lblPrecio.Text
                                         f.Close()
                                     End Sub)
        Abrir(d, Function(p) p.mnuCreaMembrecia)
        Assert.Equal({"Digite un precio valido....!!!", " Precio Actualizado....!!!"}, d.Mensajes)
        ' The new price is read back through the memberships list, so it shows what the save
        ' stored.
        Assert.Equal("25000,50", precio)
    End Sub

End Class
