''' <summary>
''' Module-level state shared by the forms: the issuing company's data, and what the search lists
''' hand back. A list sets BuscarCodigo to True along with CodigoSocio and NombreSocio, or
''' PasaCodigo, NombreMembrecia and PrecioMembrecia. frmPagoMembrecia also reads PasaCodigo as the
''' Id_mem to pay.
''' </summary>
Module modVariables
    'Datos de la empresa, los carga CargarDatosDeEmpresa
    Public NombreComercialEmisor As String
    Public NombreEmisor As String
    Public CedulaEmisor As String
    Public TipoCedulaEmisor As String
    Public DireccionEmisor1 As String
    Public DireccionEmisor2 As String
    Public TelefonoEmisor As String
    Public CelularEmisor As String
    Public CorreoEmisor As String
    Public CodigoBarrioEmisor As String
    Public CodigoDistritoEmisor As String
    Public CodigoCantonEmisor As String
    Public CodigoProvinciaEmisor As String
    Public CodigoPais As String
    Public CasaMatriz As String
    Public Terminal As String
    Public CodigoActividad As String

    'Lo que devuelven las listas de busqueda
    Public BuscarCodigo As Boolean
    Public CodigoSocio As String
    Public NombreSocio As String
    Public PasaCodigo As String
    Public NombreMembrecia As String
    Public PrecioMembrecia As Double
End Module
