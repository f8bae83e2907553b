''' <summary>
''' Checks the active-members list, which shows one row per member with their latest membership
''' dates, a state of ACTIVO or INACTIVO coloured green or red, and a balance. Dates are built
''' relative to today, so states depend on the run date rather than a fixed one. The first test also
''' creates a membership through the membership window before opening the list.
''' </summary>
Public Class SociosActivosTests
    Const Membrecia = "INSERT INTO membrecia_socio (idsocio, id_membrecia, fecha_inicio, fecha_final, precio, abono, saldo, estado) VALUES "

    ''' <summary>
    ''' Today at midnight plus dias, in the text format the fixture rows store.
    ''' </summary>
    Private Shared Function Fecha(dias As Integer) As String
        Return Date.Today.AddDays(dias).ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    Private Shared Function Dia(dias As Integer) As String
        ' The dd/MM/yyyy text the list shows for that same day.
        Return Date.Today.AddDays(dias).ToString("dd/MM/yyyy")
    End Function

    Private Shared Function Lista(f As frmListaSociosActivos) As List(Of String)
        ' Each item becomes its subitem texts joined with "|", plus the colour name of subitem 4,
        ' the state, for example "...|ACTIVO|0,00|Green".
        Return f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)) & "|" & i.SubItems(4).ForeColor.Name).ToList()
    End Function

    <Fact>
    Public Sub Todos_UnaFilaPorSocioConSuUltimaFechaEstadoYSaldo()
        ' Ana's membership ended yesterday with 500 owed, and Luis's ends today fully paid. Marta
        ' owes 1000 on a membership that runs until five days from now.
        BaseNueva("INSERT INTO socios (Idsoc, nombre) VALUES (1, 'Ana Mora'), (2, 'Luis Soto'), (3, 'Marta Vega')",
                  "UPDATE membrecias SET precio = 8000 WHERE Idmen = 3",
                  Membrecia & "(1, 4, '" & Fecha(-31) & "', '" & Fecha(-1) & "', 20000, 0, 500, 'Sin Pagar'), " &
                  "(2, 4, '" & Fecha(-30) & "', '" & Fecha(0) & "', 20000, 20000, 0, 'Pagada'), (3, 2, '" & Fecha(-2) & "', '" & Fecha(5) & "', 5000, 4000, 1000, 'Sin Pagar')")
        ' Marta compra una quincena en Crea Membrecia, que guarda las fechas como texto dd/MM/yyyy
        Dim d As New Dialogos
        d.Luego(Of frmCreaMembrecia)(Sub(f) f.btnBuscarSocio.PerformClick()) _
         .Luego(Of frmListaSocios)(Sub(f) DobleClick(f.dgvSocios, 2)) _
         .Luego(Of frmCreaMembrecia)(Sub(f) f.btnBuscarMembrecia.PerformClick()) _
         .Luego(Of frmListaMembrecias)(Sub(f) DobleClick(f.dgvMembrecias, 2)) _
         .Luego(Of frmCreaMembrecia)(Sub(f)
                                         f.dtpFecha.Value = Date.Today
                                         f.btnGuardar.PerformClick()
                                         f.Close()
                                     End Sub)
        Abrir(d, Function(p) p.mnuCreaMembrecia)

        Dim filas As List(Of String) = Nothing
        d = New Dialogos
        d.Luego(Of frmListaSociosActivos)(Sub(f)
                                              f.btnBuscar.PerformClick()
                                              filas = Lista(f)
                                              f.Close()
                                          End Sub)
        Abrir(d, Function(p) p.mnuListaSociosActivos)
        ' Ending yesterday gives INACTIVO, while ending today still counts as ACTIVO. Marta shows
        ' the new membership's dates, today to 15 days on, but her balance sums both memberships:
        ' 1000 + 8000 = 9000.
        Assert.Equal({"1|Ana Mora|" & Dia(-31) & "|" & Dia(-1) & "|INACTIVO|500,00|Red",
                      "2|Luis Soto|" & Dia(-30) & "|" & Dia(0) & "|ACTIVO|0,00|Green",
                      "3|Marta Vega|" & Dia(0) & "|" & Dia(15) & "|ACTIVO|9000,00|Green"}, filas)
    End Sub

    <Fact>
    Public Sub ActivosEInactivos_SeparanLosSociosYAvisanSiNoHay()
        Dim base = BaseNueva("INSERT INTO socios (Idsoc, nombre) VALUES (1, 'Ana Mora'), (2, 'Luis Soto')",
                             Membrecia & "(1, 4, '" & Fecha(-31) & "', '" & Fecha(-1) & "', 20000, 0, 0, 'Pagada'), (2, 4, '" & Fecha(-30) & "', '" & Fecha(0) & "', 20000, 0, 0, 'Pagada')")
        Dim activos, inactivos, ninguno As List(Of String)
        activos = Nothing : inactivos = Nothing : ninguno = Nothing
        Dim d As New Dialogos
        d.Luego(Of frmListaSociosActivos)(Sub(f)
                                              ' RadioButton2 limits the search to active members
                                              ' and RadioButton3 to inactive ones.
                                              f.RadioButton2.Checked = True
                                              f.btnBuscar.PerformClick()
                                              activos = Lista(f)
                                              f.RadioButton3.Checked = True
                                              f.btnBuscar.PerformClick()
                                              inactivos = Lista(f)
                                              ' Deleting Ana's membership while the window is open
                                              ' leaves no inactive member, so the next search
                                              ' lists nothing.
                                              Ejecutar(base, "DELETE FROM membrecia_socio WHERE idsocio = 1")
                                              f.btnBuscar.PerformClick()
                                              ninguno = Lista(f)
                                              f.Close()
                                          End Sub)
        Abrir(d, Function(p) p.mnuListaSociosActivos)
        Assert.Equal({"2|Luis Soto|" & Dia(-30) & "|" & Dia(0) & "|ACTIVO|0,00|Green"}, activos)
        Assert.Equal({"1|Ana Mora|" & Dia(-31) & "|" & Dia(-1) & "|INACTIVO|0,00|Red"}, inactivos)
        Assert.Empty(ninguno)
        ' Only the empty search raises a message.
        Assert.Equal({"Este codigo no existe"}, d.Mensajes)
    End Sub

End Class
