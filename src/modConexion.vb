Imports System.Data.OleDb

Module modConexion
    Public Conexion As OleDbConnection
    ' Primera linea de Conf.txt
    Public PathBaseDatos As String
    Public EstadoConexion As Boolean

    ''' <summary>
    ''' Abre la conexion a la base de datos Access que indica PathBaseDatos
    ''' </summary>
    Public Sub Conectar()
        Conexion = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & PathBaseDatos)
        Try
            Conexion.Open()
        Catch ex As OleDbException
            MessageBox.Show(ex.Message, ":::ObdeVio:::", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub Desconectar()
        If Conexion IsNot Nothing AndAlso Conexion.State = ConnectionState.Open Then
            Conexion.Close()
        End If
    End Sub

    ''' <summary>
    ''' SELECT campos FROM tabla condicion, con los valores en el orden de sus ?
    ''' </summary>
    Public Function buscar(tabla As String, campos As String, condicion As String, ParamArray valores() As Object) As OleDbDataReader
        Try
            Return Comando("SELECT " & campos & " FROM " & tabla & " " & condicion, valores).ExecuteReader()
        Catch ex As OleDbException
            MessageBox.Show(ex.Message, ":::ObdeVio:::", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Public Function hayDatos(dr As OleDbDataReader) As Boolean
        Return dr IsNot Nothing AndAlso dr.HasRows
    End Function

    ''' <summary>
    ''' Inserta una fila en tabla, un ? por valor
    ''' </summary>
    Public Sub agregar(tabla As String, campos As String, ParamArray valores() As Object)
        Dim marcas As String = String.Join(",", Enumerable.Repeat("?", valores.Length))
        Comando("INSERT INTO " & tabla & " (" & campos & ") VALUES (" & marcas & ")", valores).ExecuteNonQuery()
    End Sub

    Public Function Comando(sql As String, ParamArray valores() As Object) As OleDbCommand
        Dim cmd As New OleDbCommand(sql, Conexion)
        For Each valor In valores
            cmd.Parameters.AddWithValue("?", valor)
        Next
        Return cmd
    End Function

End Module
