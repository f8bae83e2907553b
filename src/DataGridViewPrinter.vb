Imports System.Drawing.Printing

''' <summary>
''' Dibuja un DataGridView en las paginas de un PrintDocument: el titulo en la primera pagina,
''' los encabezados de columna y las filas que caben en cada pagina.
''' </summary>
Public Class DataGridViewPrinter
    Private Const Puntos As Single = 0.72F 'por centesima de pulgada
    Private Const PuntosPorPixel As Single = 0.75F
    Private ReadOnly grilla As DataGridView
    Private ReadOnly documento As PrintDocument
    Private ReadOnly centrar As Boolean
    Private ReadOnly conTitulo As Boolean
    Private ReadOnly titulo As String
    Private ReadOnly fuenteTitulo As Font
    Private ReadOnly colorTitulo As Color
    Private ReadOnly conPaginas As Boolean
    Private filaActual As Integer
    Private pagina As Integer

    Public Sub New(ByVal grilla As DataGridView, ByVal documento As PrintDocument, ByVal CenterOnPage As Boolean, ByVal WithTitle As Boolean,
                   ByVal TitleText As String, ByVal TitleFont As Font, ByVal TitleColor As Color, ByVal WithPaging As Boolean)
        Me.grilla = grilla
        Me.documento = documento
        centrar = CenterOnPage
        conTitulo = WithTitle
        titulo = TitleText
        fuenteTitulo = TitleFont
        colorTitulo = TitleColor
        conPaginas = WithPaging
    End Sub

    ''' <summary>
    ''' Dibuja una pagina; devuelve True mientras queden filas para otra pagina
    ''' </summary>
    Public Function DrawDataGridView(ByVal g As Graphics) As Boolean
        ' Se dibuja en puntos: al imprimir, Mono ubica el texto en puntos sea cual sea la unidad.
        ' La pagina viene en centesimas de pulgada y las columnas en pixeles.
        g.PageUnit = GraphicsUnit.Point
        Dim pag As PageSettings = documento.DefaultPageSettings
        Dim izquierda As Single = pag.Margins.Left * Puntos
        Dim y As Single = pag.Margins.Top * Puntos
        Dim anchoPagina As Single = (pag.Bounds.Width - pag.Margins.Left - pag.Margins.Right) * Puntos
        Dim fondo As Single = (pag.Bounds.Height - pag.Margins.Bottom) * Puntos
        Dim fuente As Font = grilla.Font
        Dim fuenteEncabezado As New Font(fuente, FontStyle.Bold)
        Dim alto As Single = fuente.GetHeight(g) + 6

        Dim columnas = grilla.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
        Dim anchoGrilla As Single = columnas.Sum(Function(c) c.Width)
        Dim escala As Single = Math.Min(PuntosPorPixel, anchoPagina / anchoGrilla)
        Dim anchoTabla As Single = anchoGrilla * escala
        If centrar Then izquierda += (anchoPagina - anchoTabla) / 2

        pagina += 1
        If conPaginas Then fondo -= alto
        If conTitulo AndAlso pagina = 1 Then
            Dim altoTitulo As Single = fuenteTitulo.GetHeight(g)
            Escribir(g, titulo, fuenteTitulo, New SolidBrush(colorTitulo), New RectangleF(izquierda, y, anchoTabla, altoTitulo), DataGridViewContentAlignment.MiddleCenter)
            y += altoTitulo + 10
        End If

        'Encabezados de columna
        Dim x As Single = izquierda
        For Each col In columnas
            Dim celda As New RectangleF(x, y, col.Width * escala, alto)
            g.FillRectangle(Brushes.LightGray, celda)
            g.DrawRectangle(Pens.Black, celda.X, celda.Y, celda.Width, celda.Height)
            Escribir(g, col.HeaderText, fuenteEncabezado, Brushes.Black, celda, DataGridViewContentAlignment.MiddleCenter)
            x += celda.Width
        Next
        y += alto

        'Filas que caben en esta pagina
        While filaActual < grilla.Rows.Count AndAlso y + alto <= fondo
            x = izquierda
            For Each col In columnas
                Dim celda As New RectangleF(x, y, col.Width * escala, alto)
                g.DrawRectangle(Pens.Black, celda.X, celda.Y, celda.Width, celda.Height)
                Escribir(g, Convert.ToString(grilla.Rows(filaActual).Cells(col.Index).FormattedValue), fuente, Brushes.Black, celda, col.DefaultCellStyle.Alignment)
                x += celda.Width
            Next
            y += alto
            filaActual += 1
        End While

        If conPaginas Then
            Escribir(g, "Página " & pagina, fuente, Brushes.Black, New RectangleF(pag.Margins.Left * Puntos, fondo, anchoPagina, alto), DataGridViewContentAlignment.MiddleCenter)
        End If

        If filaActual < grilla.Rows.Count Then Return True
        'Listo, para que otra impresion empiece de nuevo
        filaActual = 0
        pagina = 0
        Return False
    End Function

    ''' <summary>
    ''' Texto dentro de la celda, recortado a su ancho y alineado como la columna. Se dibuja desde un
    ''' punto: al imprimir, Mono no dibuja el texto que se le da dentro de un rectangulo.
    ''' </summary>
    Private Shared Sub Escribir(ByVal g As Graphics, ByVal texto As String, ByVal fuente As Font, ByVal brocha As Brush, ByVal celda As RectangleF, ByVal alineacion As DataGridViewContentAlignment)
        celda.Inflate(-1, 0)
        Dim ancho As Single = g.MeasureString(texto, fuente).Width
        While ancho > celda.Width AndAlso texto.Length > 0
            texto = texto.Substring(0, texto.Length - 1)
            ancho = g.MeasureString(texto, fuente).Width
        End While
        Dim x As Single = celda.X
        If alineacion.ToString.EndsWith("Right") Then
            x = celda.Right - ancho
        ElseIf alineacion.ToString.EndsWith("Center") Then
            x += (celda.Width - ancho) / 2
        End If
        g.DrawString(texto, fuente, brocha, x, celda.Y + (celda.Height - fuente.GetHeight(g)) / 2)
    End Sub
End Class
