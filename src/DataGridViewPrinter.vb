Imports System.Drawing.Printing

''' <summary>
''' Dibuja un DataGridView en las paginas de un PrintDocument: el titulo en la primera pagina,
''' los encabezados de columna y las filas que caben en cada pagina.
''' </summary>
Public Class DataGridViewPrinter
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
        Dim pag As PageSettings = documento.DefaultPageSettings
        Dim izquierda As Single = pag.Margins.Left
        Dim y As Single = pag.Margins.Top
        Dim anchoPagina As Single = pag.Bounds.Width - pag.Margins.Left - pag.Margins.Right
        Dim fondo As Single = pag.Bounds.Height - pag.Margins.Bottom
        Dim fuente As Font = grilla.Font
        Dim fuenteEncabezado As New Font(fuente, FontStyle.Bold)
        Dim alto As Single = fuente.GetHeight(g) + 6

        Dim columnas = grilla.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
        Dim anchoTabla As Single = columnas.Sum(Function(c) c.Width)
        Dim escala As Single = Math.Min(1, anchoPagina / anchoTabla)
        anchoTabla *= escala
        If centrar Then izquierda += (anchoPagina - anchoTabla) / 2

        pagina += 1
        If conPaginas Then fondo -= alto
        If conTitulo AndAlso pagina = 1 Then
            Dim formatoTitulo As New StringFormat With {.Alignment = StringAlignment.Center}
            Dim altoTitulo As Single = fuenteTitulo.GetHeight(g)
            g.DrawString(titulo, fuenteTitulo, New SolidBrush(colorTitulo), New RectangleF(izquierda, y, anchoTabla, altoTitulo), formatoTitulo)
            y += altoTitulo + 10
        End If

        'Encabezados de columna
        Dim x As Single = izquierda
        For Each col In columnas
            Dim celda As New RectangleF(x, y, col.Width * escala, alto)
            g.FillRectangle(Brushes.LightGray, celda)
            g.DrawRectangle(Pens.Black, celda.X, celda.Y, celda.Width, celda.Height)
            g.DrawString(col.HeaderText, fuenteEncabezado, Brushes.Black, celda, Formato(DataGridViewContentAlignment.MiddleCenter))
            x += celda.Width
        Next
        y += alto

        'Filas que caben en esta pagina
        While filaActual < grilla.Rows.Count AndAlso y + alto <= fondo
            x = izquierda
            For Each col In columnas
                Dim celda As New RectangleF(x, y, col.Width * escala, alto)
                g.DrawRectangle(Pens.Black, celda.X, celda.Y, celda.Width, celda.Height)
                g.DrawString(Convert.ToString(grilla.Rows(filaActual).Cells(col.Index).FormattedValue), fuente, Brushes.Black, celda, Formato(col.DefaultCellStyle.Alignment))
                x += celda.Width
            Next
            y += alto
            filaActual += 1
        End While

        If conPaginas Then
            g.DrawString("Página " & pagina, fuente, Brushes.Black, New RectangleF(pag.Margins.Left, fondo, anchoPagina, alto), Formato(DataGridViewContentAlignment.MiddleCenter))
        End If

        If filaActual < grilla.Rows.Count Then Return True
        'Listo, para que otra impresion empiece de nuevo
        filaActual = 0
        pagina = 0
        Return False
    End Function

    Private Shared Function Formato(ByVal alineacion As DataGridViewContentAlignment) As StringFormat
        Dim f As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
        If alineacion.ToString.EndsWith("Right") Then
            f.Alignment = StringAlignment.Far
        ElseIf alineacion.ToString.EndsWith("Center") Then
            f.Alignment = StringAlignment.Center
        End If
        Return f
    End Function
End Class
