Public Class InicioTests

    <Fact>
    Public Sub Inicio_CargaLaEmpresaYAbreLaVentana()
        BaseNueva("INSERT INTO empresa (Id, Codigo, nombre_comercial, cedula, codigo_actividad) VALUES (1, 1, 'Gimnasio Vida', '3-101-555', '930101')")
        Dim d As New Dialogos
        Dim principal As New frmPrincipal
        d.Correr(Sub() principal.Show())
        Assert.Equal("Gimnasio Vida", principal.Text)
        Assert.Equal("3-101-555", CedulaEmisor)
        Assert.Equal("930101", CodigoActividad)
        Assert.Empty(d.Mensajes)
        principal.Close()
    End Sub

End Class
