Imports System.Data.OleDb

''' <summary>
''' Records a payment on one member's membership, the membrecia_socio row whose Id_mem is
''' PasaCodigo. Load reads its name, price, amount paid and balance, and keeps the last two in Abono
''' and Saldo. Pagar checks the amount against Saldo and writes the new abono, saldo and estado in
''' one UPDATE, then closes only if that succeeds.
''' </summary>
Public Class frmPagoMembrecia
    'La membrecia a pagar llega en PasaCodigo (Id_mem)
    Dim Abono As Double
    ''' <summary>
    ''' Both stay 0 when Load finds no row. Any positive amount is then greater than Saldo and is
    ''' rejected.
    ''' </summary>
    Dim Saldo As Double

    Private Sub frmPagoMembrecia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dr As OleDbDataReader
        Conectar()
        dr = buscar("membrecias INNER JOIN membrecia_socio ON membrecias.Idmen = membrecia_socio.id_membrecia",
                    "membrecias.nombre, membrecia_socio.precio, membrecia_socio.abono, membrecia_socio.saldo", "where membrecia_socio.Id_mem=?", PasaCodigo)
        ' hayDatos is False both when buscar failed and returned Nothing and when no row matches.
        If hayDatos(dr) Then
            dr.Read()
            Abono = dr.Item("abono")
            Saldo = dr.Item("saldo")
            lblMembrecia.Text = dr.Item("nombre").ToString
            lblPrecio.Text = Format(dr.Item("precio"), "0.00")
            lblAbono.Text = Abono.ToString("0.00")
            lblSaldo.Text = Saldo.ToString("0.00")
        End If
        Desconectar()
    End Sub

    Private Sub btnPagar_Click(sender As Object, e As EventArgs) Handles btnPagar.Click
        ' OrElse means CDbl runs only on numeric text. Zero and negative amounts are rejected.
        If Not IsNumeric(txtMonto.Text) OrElse CDbl(txtMonto.Text) <= 0 Then
            MsgBox("Digite un monto valido....!!!", vbInformation, ":::ObdeVio:::")
            Exit Sub
        End If
        Dim monto As Double = CDbl(txtMonto.Text)
        If monto > Saldo Then
            MsgBox("El monto es mayor que el saldo....!!!", vbInformation, ":::ObdeVio:::")
            Exit Sub
        End If

        ' Al quedar en 0 el saldo la membrecia queda Pagada
        Dim nuevoSaldo As Double = Math.Round(Saldo - monto, 2)
        ' Rounding to 2 decimals makes the zero test exact: a tiny remainder such as 0.0000000001
        ' left by Double subtraction becomes 0 and marks the membership Pagada.
        Dim estado As String = If(nuevoSaldo = 0, "Pagada", "Sin Pagar")
        Try
            Conectar()
            ' The values bind in ? order: abono, saldo, estado, id. Abono + monto is the running
            ' total, so 200 already paid plus 50 writes 250. A non-numeric PasaCodigo makes CInt
            ' throw, and the catch below handles it.
            Comando("UPDATE membrecia_socio SET abono=?, saldo=?, estado=? WHERE Id_mem=?", Abono + monto, nuevoSaldo, estado, CInt(PasaCodigo)).ExecuteNonQuery()
            Desconectar()
            MsgBox(" Pago Registrado....!!!", vbInformation, ":::ObdeVio:::")
            ' The form closes only on success. After an error it stays open with the same balance,
            ' so the payment can be tried again.
            Me.Close()
        Catch ex As Exception
            Desconectar()
            MsgBox(ex.Message, vbInformation, ":::ObdeVio:::")
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
