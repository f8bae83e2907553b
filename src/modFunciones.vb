Imports System.Data.OleDb
Imports System.IO

Module modFunciones
    ''' <summary>
    ''' Subrutina para cargar los datos de nuestras empresas, variables globales
    ''' </summary>
    Public Sub CargarDatosDeEmpresa()

        Dim dr As OleDbDataReader
        Conectar()

        ' Only the company row with Id 1 is loaded; any other rows are never read.
        dr = buscar("empresa", "*", "where Id=?", 1)
        If hayDatos(dr) = True Then
            dr.Read()

            ' EstadoConexion is set only when that row exists; otherwise it keeps its previous
            ' value.
            EstadoConexion = True
            ' Null columns come back as empty strings through DBNull.ToString.
            NombreComercialEmisor = dr.Item("nombre_comercial").ToString
            NombreEmisor = dr.Item("nombre").ToString
            CedulaEmisor = dr.Item("cedula").ToString
            TipoCedulaEmisor = dr.Item("tipo_cedula").ToString
            DireccionEmisor1 = dr.Item("direccion1").ToString
            DireccionEmisor2 = dr.Item("direccion2").ToString
            TelefonoEmisor = dr.Item("telefono").ToString
            CelularEmisor = dr.Item("celular").ToString
            CorreoEmisor = dr.Item("correo_electronico").ToString
            CodigoBarrioEmisor = dr.Item("codigo_barrio").ToString
            CodigoDistritoEmisor = dr.Item("codigo_distrito").ToString
            CodigoCantonEmisor = dr.Item("codigo_canton").ToString
            CodigoProvinciaEmisor = dr.Item("codigo_provincia").ToString
            CodigoPais = dr.Item("codigo_pais").ToString
            CasaMatriz = dr.Item("casa_matriz").ToString
            Terminal = dr.Item("terminal").ToString
            CodigoActividad = dr.Item("codigo_actividad").ToString
        Else
            MessageBox.Show("Registro de empresa no existe....")
        End If
        ' Runs on both branches, so the connection is closed even when the row is missing.
        Desconectar()

    End Sub

    ''' <summary>
    ''' Funcion para leer el archivo para la configuracion del formless
    ''' </summary>
    Public Sub LeerArchivoConexion()
        If File.Exists(My.Application.Info.DirectoryPath & "\Conf.txt") Then
            Dim babyfile As TextReader = New StreamReader(My.Application.Info.DirectoryPath & "\Conf.txt")

            'Cada linea del archivo sera un valor que debemos configurar
            'Para configurar parcial o total el archivo de conexion

            'Myarray contiene los valores para configurar la conexion :
            'Myarray(0) = No VAriabre
            'Myarray(1) = Path de la Base de datos

            Dim myarray() As String
            Dim vlen As Integer
            ' The loop starts at 1, so only the first line of Conf.txt is read and becomes the
            ' database path. An empty file gives Nothing.
            vlen = 2
            ReDim myarray(vlen - 1)
            For c As Integer = 1 To vlen - 1
                myarray(c) = babyfile.ReadLine
                PathBaseDatos = myarray(1)
            Next c

            'Cerramos el archivo de configuracion
            babyfile.Close()

        Else
            ' When Conf.txt is missing, PathBaseDatos keeps its previous value.
            MessageBox.Show("El archivo de conexion a la base datos no existe!!", ":::ObdeVio:::",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If

    End Sub

End Module
