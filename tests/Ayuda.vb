' Ayudas de las pruebas: una base de datos nueva con el Conf.txt que la nombra, y quien atiende
' los dialogos modales mientras la pantalla los espera.
Imports System.Reflection
Imports Mono.Data.Sqlite

Module Ayuda
    Public Const Empresa = "INSERT INTO empresa (Id, Codigo, nombre_comercial, cedula, codigo_actividad) VALUES (1, 1, 'Gimnasio Vida', '3-101-555', '930101')"

    Public ReadOnly Property Carpeta As String
        Get
            Return ObdeVio.My.Application.Info.DirectoryPath
        End Get
    End Property

    ''' <summary>Base nueva desde ObdeVio.sql con la empresa y las filas dadas; Conf.txt la nombra.</summary>
    Public Function BaseNueva(ParamArray filas() As String) As String
        Dim archivo = Path.Combine(Path.GetTempPath(), "obdevio-" & Guid.NewGuid().ToString("N") & ".db")
        Ejecutar(archivo, File.ReadAllText(Path.Combine(Carpeta, "ObdeVio.sql")) & Empresa & ";" & String.Join(";" & vbLf, filas))
        File.WriteAllText(Path.Combine(Carpeta, "Conf.txt"), archivo & vbLf)
        Return archivo
    End Function

    ''' <summary>Arranca el programa y abre una pantalla desde su menu, con los dialogos en d.</summary>
    Public Sub Abrir(d As Dialogos, menu As Func(Of frmPrincipal, ToolStripMenuItem))
        Dim principal As New frmPrincipal
        Try
            d.Correr(Sub()
                         principal.Show()
                         menu(principal).PerformClick()
                     End Sub)
        Finally
            principal.Close()
        End Try
    End Sub

    ''' <summary>Las lineas que el sustituto de Excel muestra al hacerse visible</summary>
    Public Function Excel(accion As Action) As String()
        Dim salida As New StringWriter, antes = Console.Out
        Console.SetOut(salida)
        Try
            accion()
        Finally
            Console.SetOut(antes)
        End Try
        Return salida.ToString().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Public Function Ejecutar(archivo As String, sql As String) As Object
        Using cn As New SqliteConnection("Data Source=" & archivo)
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Los valores de una fila como la grilla los muestra</summary>
    Public Function Celdas(grilla As DataGridView, fila As Integer) As List(Of String)
        Return grilla.Rows(fila).Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.FormattedValue)).ToList()
    End Function

    ''' <summary>Pulsa un boton de la ventana, tambien los que el formulario tiene como Private</summary>
    Public Sub Pulsar(f As Form, boton As String)
        CType(f.Controls.Find(boton, True)(0), Button).PerformClick()
    End Sub

    Public Sub DobleClick(grilla As DataGridView, fila As Integer)
        grilla.CurrentCell = grilla(0, fila)
        Evento(grilla, "OnCellMouseDoubleClick", New DataGridViewCellMouseEventArgs(0, fila, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
    End Sub

    Public Sub Click(grilla As DataGridView, fila As Integer)
        grilla.CurrentCell = grilla(0, fila)
        Evento(grilla, "OnCellClick", New DataGridViewCellEventArgs(0, fila))
    End Sub

    Private Sub Evento(grilla As DataGridView, metodo As String, args As EventArgs)
        GetType(DataGridView).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grilla, {args})
    End Sub

    Public Function Campo(objeto As Object, nombre As String) As Object
        Return objeto.GetType().GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objeto)
    End Function
End Module

''' <summary>
''' Mientras corre una accion que abre ventanas modales, atiende la mas nueva: corre el paso que
''' espera su tipo, anota y cierra los MessageBox con su primer boton, y acepta el PrintDialog.
''' </summary>
Public Class Dialogos
    Public ReadOnly Mensajes As New List(Of String)
    Private ReadOnly pasos As New Queue(Of Tuple(Of Type, Action(Of Form)))
    Private fallo As Exception
    Private limite As Date

    Public Function Luego(Of T As Form)(accion As Action(Of T)) As Dialogos
        pasos.Enqueue(Tuple.Create(GetType(T), New Action(Of Form)(Sub(f) accion(CType(f, T)))))
        Return Me
    End Function

    Public Sub Correr(accion As Action)
        limite = Date.Now.AddSeconds(60)
        Using reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick, AddressOf Atender
            reloj.Start()
            accion()
            reloj.Stop()
        End Using
        If fallo IsNot Nothing Then Throw New Exception("Fallo en un dialogo", fallo)
        Assert.Empty(pasos)
    End Sub

    Private Sub Atender(sender As Object, e As EventArgs)
        Dim f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(v) v.Visible)
        If f IsNot Nothing Then Proteger(Sub() Atender(f))
    End Sub

    Private Sub Atender(f As Form)
        If Date.Now > limite Then Throw New TimeoutException("Nadie atendio " & f.GetType().Name)
        If TypeOf f Is ThreadExceptionDialog Then Throw New Exception("La pantalla fallo: " & f.Controls.OfType(Of TextBox).FirstOrDefault()?.Text)
        If pasos.Count > 0 AndAlso pasos.Peek().Item1.IsInstanceOfType(f) Then
            ' Corre despues del Tick, para que el reloj siga atendiendo los dialogos que el paso abra
            Dim paso = pasos.Dequeue().Item2
            f.BeginInvoke(New MethodInvoker(Sub() Proteger(Sub() paso(f))))
        ElseIf f.GetType().Name = "MessageBoxForm" Then
            Mensajes.Add(Campo(f, "msgbox_text").ToString)
            CType(Campo(f, "buttons"), Button())(0).PerformClick()
        ElseIf f.GetType().Assembly Is GetType(Form).Assembly AndAlso f.AcceptButton IsNot Nothing Then
            CType(f.AcceptButton, Button).PerformClick()
        End If
    End Sub

    ' Un fallo cierra las ventanas abiertas y se lanza al terminar Correr
    Private Sub Proteger(accion As Action)
        Try
            accion()
        Catch ex As Exception
            If fallo Is Nothing Then fallo = ex
            For Each v In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                If Not TypeOf v Is frmPrincipal Then v.Close()
            Next
        End Try
    End Sub
End Class
