' Stand-in for Microsoft.Office.Interop.Excel: Excel is a host program that can't be had here.
' Only what the screens' ExportarReporteExell call. A workbook holds one sheet, "Hoja1"; setting
' Application.Visible to True shows the workbook the only way it can here: each sheet's name and
' its filled cells, row by row, tab-separated, on standard output.
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public WriteOnly Property Visible As Boolean
            Set(value As Boolean)
                If Not value Then Return
                For Each libro In Workbooks.Lista
                    For Each hoja In libro.Worksheets.Lista
                        Console.WriteLine(hoja.Name)
                        For Each fila In hoja.Celdas.Keys.Select(Function(c) c.Item1).Distinct().OrderBy(Function(f) f)
                            Dim ultima = hoja.Celdas.Keys.Where(Function(c) c.Item1 = fila).Max(Function(c) c.Item2)
                            Console.WriteLine(String.Join(vbTab, Enumerable.Range(1, ultima).Select(Function(col) hoja.Texto(fila, col))))
                        Next
                    Next
                Next
            End Set
        End Property

        ' Closes the workbooks without showing them
        Public Sub Quit()
            Workbooks.Lista.Clear()
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Lista As New List(Of Workbook)

        Public Function Add() As Workbook
            Dim libro As New Workbook
            Lista.Add(libro)
            Return libro
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As New Sheets
    End Class

    Public Class Sheets
        Friend ReadOnly Lista As New List(Of Worksheet) From {New Worksheet With {.Name = "Hoja1"}}

        Default Public ReadOnly Property Item(nombre As Object) As Worksheet
            Get
                Dim hoja = Lista.FirstOrDefault(Function(h) h.Name = CStr(nombre))
                If hoja Is Nothing Then Throw New COMException("Índice no válido.")
                Return hoja
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public Property Name As String
        Friend ReadOnly Celdas As New Dictionary(Of Tuple(Of Integer, Integer), Object)

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me)
            End Get
        End Property

        Friend Function Texto(fila As Integer, columna As Integer) As String
            Dim valor As Object = Nothing
            Celdas.TryGetValue(Tuple.Create(fila, columna), valor)
            Return If(valor, "").ToString
        End Function
    End Class

    ' Cells, a row, a column or one cell of a sheet: only the values set through Item are kept.
    Public Class Range
        Private ReadOnly hoja As Worksheet
        Public Property NumberFormat As Object
        Public Property HorizontalAlignment As Object
        Public ReadOnly Property Font As New Font

        Friend Sub New(hoja As Worksheet)
            Me.hoja = hoja
        End Sub

        Default Public Property Item(fila As Object, Optional columna As Object = Nothing) As Object
            Get
                Return New Range(hoja)
            End Get
            Set(value As Object)
                hoja.Celdas(Tuple.Create(CInt(fila), CInt(columna))) = value
            End Set
        End Property

        Public Function AutoFit() As Object
            Return True
        End Function
    End Class

    Public Class Font
        Public Property Bold As Object
    End Class

End Namespace
