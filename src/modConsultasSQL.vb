' Connects, queries the Empresa row whose Codigo is 1, warns if none exists, then disconnects.
Imports System.Data.OleDb

Module modConsultasSQL

    Public Sub CargarDatosEncabezado()
        Dim dr As OleDbDataReader
        Conectar()

        dr = buscar("Empresa", "*", "where Codigo=?", "1")

        If (hayDatos(dr)) Then
            ' Advances onto the found row but reads none of its fields.
            dr.Read()

        Else
            MessageBox.Show("Registro no existe....")

        End If

        Desconectar()
    End Sub

End Module
