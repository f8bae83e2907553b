Imports System.Drawing.Printing

''' <summary>
''' Dibuja un DataGridView en las paginas de un PrintDocument: el titulo en la primera pagina,
''' los encabezados de columna y las filas que caben en cada pagina.
''' </summary>
Public Class DataGridViewPrinter
    Private Const PixelesPorPulgada As Single = 96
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
        ' La vista previa de Mono deja en el documento su propio controlador, con el que otra
        ' impresion solo volveria a la vista previa
        documento.PrintController = New StandardPrintController()
    End Sub

    ''' <summary>
    ''' Dibuja una pagina; devuelve True mientras queden filas para otra pagina
    ''' </summary>
    Public Function DrawDataGridView(ByVal g As Graphics) As Boolean
        ' Mono no lleva el texto por PageUnit: lo ubica en unidades del dispositivo, con la fuente a su
        ' tamaño en pixeles de pantalla, y solo la transformacion lo mueve y lo escala. Por eso la unidad
        ' es la del dispositivo, puntos en la impresora y centesimas de pulgada en la imagen de la vista
        ' previa, y una transformacion lleva a ella los pixeles de pantalla, los de las columnas.
        Dim vistaPrevia As Boolean = documento.PrintController.IsPreview
        g.PageUnit = If(vistaPrevia, GraphicsUnit.Pixel, GraphicsUnit.Point)
        Dim aDispositivo As Single = If(vistaPrevia, 100, 72) / PixelesPorPulgada
        Dim pag As PageSettings = documento.DefaultPageSettings
        Dim fuente As Font = grilla.Font
        Dim fuenteEncabezado As New Font(fuente, FontStyle.Bold)
        Dim alto As Single = fuente.GetHeight(PixelesPorPulgada) + 6

        ' La grilla, con su texto, se reduce hasta caber en el ancho de la pagina
        Dim columnas = grilla.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
        Dim anchoGrilla As Single = columnas.Sum(Function(c) c.Width)
        Dim centesima As Single = PixelesPorPulgada / 100 'pixeles por centesima de pulgada
        Dim anchoPagina As Single = (pag.Bounds.Width - pag.Margins.Left - pag.Margins.Right) * centesima
        Dim escala As Single = Math.Min(1, anchoPagina / anchoGrilla)
        ' La imagen de la vista previa sube la fuente a pixeles enteros: la escala baja hasta que la de
        ' la grilla los tenga, para que su texto no crezca mas que sus celdas.
        Dim pixeles As Single = fuente.SizeInPoints / 72 * PixelesPorPulgada * aDispositivo
        If vistaPrevia Then escala = CSng(Math.Floor(pixeles * escala) / pixeles)
        g.ScaleTransform(aDispositivo * escala, aDispositivo * escala)
        ' Desde aqui la pagina va en pixeles de la grilla reducida
        centesima /= escala
        anchoPagina /= escala
        Dim izquierda As Single = pag.Margins.Left * centesima
        Dim y As Single = pag.Margins.Top * centesima
        Dim fondo As Single = (pag.Bounds.Height - pag.Margins.Bottom) * centesima
        If centrar Then izquierda += (anchoPagina - anchoGrilla) / 2

        pagina += 1
        If conPaginas Then fondo -= alto
        If conTitulo AndAlso pagina = 1 Then
            Dim altoTitulo As Single = fuenteTitulo.GetHeight(PixelesPorPulgada)
            Escribir(g, titulo, fuenteTitulo, New SolidBrush(colorTitulo), New RectangleF(izquierda, y, anchoGrilla, altoTitulo), DataGridViewContentAlignment.MiddleCenter)
            y += altoTitulo + 10
        End If

        'Encabezados de columna
        Dim x As Single = izquierda
        For Each col In columnas
            Dim celda As New RectangleF(x, y, col.Width, alto)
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
                Dim celda As New RectangleF(x, y, col.Width, alto)
                g.DrawRectangle(Pens.Black, celda.X, celda.Y, celda.Width, celda.Height)
                Escribir(g, Convert.ToString(grilla.Rows(filaActual).Cells(col.Index).FormattedValue), fuente, Brushes.Black, celda, col.DefaultCellStyle.Alignment)
                x += celda.Width
            Next
            y += alto
            filaActual += 1
        End While

        If conPaginas Then
            Escribir(g, "Página " & pagina, fuente, Brushes.Black, New RectangleF(pag.Margins.Left * centesima, fondo, anchoPagina, alto), DataGridViewContentAlignment.MiddleCenter)
        End If

        If filaActual < grilla.Rows.Count Then Return True
        'Listo, para que otra impresion empiece de nuevo
        filaActual = 0
        pagina = 0
        Return False
    End Function

    ''' <summary>
    ''' Texto dentro de la celda, recortado a su ancho y alineado como la columna. Se recorta aqui y
    ''' se dibuja desde un punto: al imprimir, Mono no recorta el texto que se le da en un rectangulo.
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
        g.DrawString(texto, fuente, brocha, x, celda.Y + (celda.Height - fuente.GetHeight(PixelesPorPulgada)) / 2)
    End Sub
End Class
