''' <summary>
''' Opens the main window against three setups: a database with a company row, one without, and a
''' Conf.txt naming a file that does not exist. Each Show runs inside Dialogos.Correr, so any
''' MessageBox raised while loading is recorded and dismissed.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub Inicio_CargaLaEmpresaYAbreLaVentana()
        BaseNueva()
        Dim d As New Dialogos
        Dim principal As New frmPrincipal
        d.Correr(Sub() principal.Show())
        Assert.Equal("Gimnasio Vida", principal.Text)
        ' CedulaEmisor and CodigoActividad come from the company row that BaseNueva inserts.
        Assert.Equal("3-101-555", CedulaEmisor)
        Assert.Equal("930101", CodigoActividad)
        Assert.Empty(d.Mensajes)
        principal.Close()
    End Sub

    <Fact>
    Public Sub Inicio_SinEmpresaNiConfAvisaYAbreLaVentana()
        BaseNueva("DELETE FROM empresa")
        Dim d As New Dialogos
        Dim principal As New frmPrincipal
        d.Correr(Sub() principal.Show())
        ' Conf.txt is deleted only after the first window has loaded. The second window then meets
        ' the missing Conf.txt and, as the expected list shows, the same two missing-record
        ' messages again.
        File.Delete(Path.Combine(Carpeta, "Conf.txt"))
        Dim sinConf As New frmPrincipal
        d.Correr(Sub() sinConf.Show())
        Assert.True(principal.Visible AndAlso sinConf.Visible)
        Assert.Equal({"Registro de empresa no existe....", "Registro no existe....",
                      "El archivo de conexion a la base datos no existe!!", "Registro de empresa no existe....", "Registro no existe...."}, d.Mensajes)
        principal.Close()
        sinConf.Close()
    End Sub

    <Fact>
    Public Sub Inicio_ConBaseInexistenteAvisaYNoLaCrea()
        Dim archivo = Path.Combine(Path.GetTempPath(), "obdevio-no-existe.db")
        File.WriteAllText(Path.Combine(Carpeta, "Conf.txt"), archivo & vbLf)
        Dim d As New Dialogos
        Dim principal As New frmPrincipal
        d.Correr(Sub() principal.Show())
        principal.Close()
        Assert.False(File.Exists(archivo))
        ' The message about the missing database names its path, and opening the window must not
        ' create the file.
        Assert.Contains(d.Mensajes, Function(m) m.Contains(archivo))
        Assert.Equal({"Registro de empresa no existe....", "Registro no existe...."}, d.Mensajes.Where(Function(m) m.StartsWith("Registro")))
    End Sub

End Class
