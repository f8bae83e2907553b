' Stand-in for System.Data.OleDb and the Access engine, which Mono leaves unimplemented.
' It hands the program's SQL on to SQLite through Mono.Data.Sqlite, with only the members that
' ObdeVio calls, and keeps the Access behaviour the screens rest on: a missing database file is
' an error, ? marks take the parameters by position, dates are stored as sortable text
' (yyyy-MM-dd HH:mm:ss) and come back as Date, also through Max(), text written into a date
' column is read as a date in the current culture, and every engine error is an OleDbException.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Date] = 7
    End Enum

    Public Class OleDbException
        Inherits Common.DbException

        Public Sub New(mensaje As String, interna As Exception)
            MyBase.New(mensaje, interna)
        End Sub

        Friend Shared Function Envolver(Of T)(accion As Func(Of T)) As T
            Try
                Return accion()
            Catch ex As Exception When Not TypeOf ex Is OleDbException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function
    End Class

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection
        Private ReadOnly archivo As String

        Public Sub New(cadena As String)
            Dim partes As New Common.DbConnectionStringBuilder With {.ConnectionString = cadena}
            If partes.ContainsKey("Data Source") Then archivo = partes("Data Source").ToString
            Sqlite = New SqliteConnection("Data Source=" & archivo & ";FailIfMissing=True")
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            If Not File.Exists(archivo) Then
                Throw New OleDbException("No se encuentra el archivo '" & archivo & "'.", Nothing)
            End If
            OleDbException.Envolver(Function()
                                        Sqlite.Open()
                                        Return True
                                    End Function)
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Lista As New List(Of OleDbParameter)

        Public Function AddWithValue(nombre As String, valor As Object) As OleDbParameter
            Dim parametro As New OleDbParameter With {.Value = valor}
            Lista.Add(parametro)
            Return parametro
        End Function

        ''' <summary>
        ''' The type is dropped here and the parameter carries only its value, unlike OleDb, where
        ''' Add sets the parameter's OleDbType.
        ''' </summary>
        Public Function Add(nombre As String, tipo As OleDbType) As OleDbParameter
            Return AddWithValue(nombre, Nothing)
        End Function
    End Class

    Public Class OleDbCommand
        Private ReadOnly sql As String
        Private ReadOnly conexion As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(sql As String, conexion As OleDbConnection)
            Me.sql = sql
            Me.conexion = conexion
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return OleDbException.Envolver(Function() New OleDbDataReader(Preparar().ExecuteReader()))
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return OleDbException.Envolver(Function() Preparar().ExecuteNonQuery())
        End Function

        Private Function Preparar() As SqliteCommand
            Dim comando As New SqliteCommand(sql, conexion.Sqlite)
            Dim fechas = ColumnasDeFecha()
            For i = 0 To Parameters.Lista.Count - 1
                Dim valor = Parameters.Lista(i).Value
                If TypeOf valor Is String AndAlso i < fechas.Count AndAlso fechas(i) Then
                    valor = Date.Parse(valor, CultureInfo.CurrentCulture)
                End If
                If TypeOf valor Is Date Then valor = CDate(valor).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                comando.Parameters.Add(New SqliteParameter With {.Value = If(valor, DBNull.Value)})
            Next
            Return comando
        End Function

        ' For an INSERT INTO tabla (campos), whether each ? goes into a date column.
        Private Function ColumnasDeFecha() As List(Of Boolean)
            Dim resultado As New List(Of Boolean)
            Dim insercion = Regex.Match(sql, "^\s*INSERT\s+INTO\s+\[?(\w+)\]?\s*\(([^)]*)\)", RegexOptions.IgnoreCase)
            If Not insercion.Success Then Return resultado
            Dim tipos As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using info As New SqliteCommand("PRAGMA table_info(" & insercion.Groups(1).Value & ")", conexion.Sqlite)
                Using dr = info.ExecuteReader()
                    While dr.Read()
                        tipos(dr("name").ToString) = dr("type").ToString.ToUpperInvariant
                    End While
                End Using
            End Using
            For Each campo In insercion.Groups(2).Value.Split(","c)
                Dim tipo As String = Nothing
                tipos.TryGetValue(campo.Trim(" "c, "["c, "]"c), tipo)
                resultado.Add(tipo IsNot Nothing AndAlso (tipo.Contains("DATE") OrElse tipo.Contains("TIME")))
            Next
            Return resultado
        End Function
    End Class

    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly lector As SqliteDataReader

        Friend Sub New(lector As SqliteDataReader)
            Me.lector = lector
        End Sub

        Public Function Read() As Boolean
            Return OleDbException.Envolver(Function() lector.Read())
        End Function

        Public ReadOnly Property FieldCount As Integer
            Get
                Return lector.FieldCount
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return lector.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(indice As Integer) As Object
            Get
                Return OleDbException.Envolver(Function() ComoFecha(lector.GetValue(indice)))
            End Get
        End Property

        Default Public ReadOnly Property Item(nombre As String) As Object
            Get
                Return Item(lector.GetOrdinal(nombre))
            End Get
        End Property

        ' SQLite names a column of a parenthesized join "Id:1" where the join repeats it; Access, "Id".
        Friend Function GetName(indice As Integer) As String
            Return Regex.Replace(lector.GetName(indice), ":\d+$", "")
        End Function

        Friend Function GetFieldType(indice As Integer) As Type
            Return lector.GetFieldType(indice)
        End Function

        Public Sub Close()
            lector.Close()
        End Sub

        Private Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ' SQLite gives an aggregate such as Max() of a date column back as text.
        Private Shared Function ComoFecha(valor As Object) As Object
            Dim fecha As Date
            If TypeOf valor Is String AndAlso Date.TryParseExact(valor, {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"}, CultureInfo.InvariantCulture, DateTimeStyles.None, fecha) Then
                Return fecha
            End If
            Return valor
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New(sql As String, conexion As OleDbConnection)
            SelectCommand = New OleDbCommand(sql, conexion)
        End Sub

        Public Function Fill(ds As DataSet) As Integer
            ' Each call adds a new table with the collection's default name, whereas
            ' OleDbDataAdapter.Fill writes into a table named Table and reuses it if the set
            ' already has one.
            Dim tabla = ds.Tables.Add()
            ' The connection must already be open here, whereas OleDbDataAdapter.Fill opens a
            ' closed connection itself and closes it again afterwards.
            Using dr = SelectCommand.ExecuteReader()
                For i = 0 To dr.FieldCount - 1
                    Dim nombre = dr.GetName(i)
                    Dim n = 1
                    While tabla.Columns.Contains(nombre)
                        nombre = dr.GetName(i) & n
                        n += 1
                    End While
                    tabla.Columns.Add(nombre, dr.GetFieldType(i))
                Next
                While dr.Read()
                    Dim valores(dr.FieldCount - 1) As Object
                    For i = 0 To dr.FieldCount - 1
                        valores(i) = dr(i)
                    Next
                    tabla.Rows.Add(valores)
                End While
            End Using
            Return tabla.Rows.Count
        End Function
    End Class

End Namespace
