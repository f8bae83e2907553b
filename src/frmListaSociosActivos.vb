''' <summary>
''' Lists each member that has at least one membership row in ListView1, marked ACTIVO or INACTIVO
''' by whether their latest end date is before today. btnBuscar picks one of three loaders from the
''' radio buttons. Each loader opens the shared connection with Conectar, runs the same grouped
''' query, and compares each row's latest fecha_final with today as yyyyMMdd integers. It adds the
''' matching rows and then calls ColrearCelda to color the status column. The loaders overwrite the
''' form-level date, balance and status fields row by row, so between searches those fields hold
''' only the last row's values.
''' </summary>
Public Class frmListaSociosActivos

    Private _enabledCerrar As Boolean = False
    ''' <summary>
    ''' Scratch fields the loaders reassign for every row read; the date and balance values come
    ''' back as strings and are converted implicitly, so a null column, which becomes an empty
    ''' string, cannot convert and raises an exception other than OleDbException.
    ''' </summary>
    Dim FechaInicio As Date
    Dim FechaFinal As Date
    Dim FechaActual As Date
    Dim Saldo As Double

    Dim EstadoMembrecia As String
    ''' <summary>
    ''' With bRevert 0, GetSystemMenu returns the window's own system menu for editing, which
    ''' RemoveMenu then changes.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer


    Private Sub frmListaSociosActivos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Remove close button 
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' Flags 0 (MF_BYCOMMAND) make nPosition a command id rather than a menu position, so this
        ' removes the Close entry (SC_CLOSE) of the window's system menu; btnSalir is then the way out.
        Dim Result As Integer = RemoveMenu(hMenu, &HF060, 0)  ' &HF060 = SC_CLOSE


    End Sub

    'Afirmativo CODIGO Activas

    Private Sub CargarActivos()


        ListView1.Items.Clear()


        Conectar()

        Dim CantidadCampos As Integer
        Dim Cont As Integer = 0
        Dim NoEncontrado As Boolean

        ' Gives one row per member with memberships: the dates are the maximums over that member's
        ' memberships and the balances are summed, so two memberships with balances 10 and 5.5
        ' yield SumaDesaldo 15.5.
        Dim ConsultaSql As String =
            "SELECT socios.Idsoc, Max(socios.nombre) AS MáxDenombre, Max(membrecia_socio.Id_mem) AS MáxDeId_mem, Max(membrecia_socio.fecha_inicio) AS MáxDefecha_inicio, Max(membrecia_socio.fecha_final) AS MáxDefecha_final, Max(membrecia_socio.estado) AS MáxDeestado, Sum(membrecia_socio.saldo) AS SumaDesaldo
                                   FROM socios INNER JOIN membrecia_socio ON socios.Idsoc = membrecia_socio.idsocio
                                   GROUP BY socios.Idsoc;"

        Dim Comando As New OleDb.OleDbCommand(ConsultaSql, Conexion)
        Dim Datos As OleDb.OleDbDataReader

        Try


            Datos = Comando.ExecuteReader

            CantidadCampos = Datos.FieldCount

            NoEncontrado = False


            Dim LstItem As New ListViewItem


            While Datos.Read()

                FechaInicio = Datos.Item("MáxDefecha_inicio").ToString
                FechaFinal = Datos.Item("MáxDefecha_final").ToString
                Saldo = Datos.Item("SumaDesaldo").ToString

                FechaActual = Date.Now

                Dim HoyYMD As Integer = 0
                ' The yyyyMMdd form turns a date into one integer (year*10000 + month*100 + day),
                ' so integer comparison orders by calendar day and ignores the time of day.
                HoyYMD = Convert.ToInt32(FechaActual.ToString("yyyyMMdd"))

                '20170102   sin las barras

                Dim FechaBDMD As Integer = 0
                FechaBDMD = Convert.ToInt32(FechaFinal.ToString("yyyyMMdd"))


                ' Because the test is >=, a membership whose last day is today still counts as
                ' ACTIVO.
                If FechaBDMD >= HoyYMD Then
                    EstadoMembrecia = "ACTIVO"

                    ' Columns are added in a fixed order (id, name, start, end, status, balance);
                    ' ColrearCelda relies on the status being sub-item index 4.
                    LstItem = Me.ListView1.Items.Add(Datos.Item("Idsoc"))
                    LstItem.SubItems.Add(Datos.Item("MáxDenombre"))
                    ' Formatting with the full pattern and keeping the first 10 characters leaves
                    ' only the dd/MM/yyyy part.
                    LstItem.SubItems.Add(Mid(Format(Datos.Item("MáxDefecha_inicio"), "dd/MM/yyyy HH:mm:ss"), 1, 10))
                    LstItem.SubItems.Add(Mid(Format(Datos.Item("MáxDefecha_final"), "dd/MM/yyyy HH:mm:ss"), 1, 10))

                    LstItem.SubItems.Add(EstadoMembrecia)
                    ' The "0.00" format always shows two decimals, so 15.5 appears as 15.50.
                    LstItem.SubItems.Add(Saldo.ToString("0.00"))

                    ' Despite its name, NoEncontrado True means at least one row was added.
                    NoEncontrado = True


                End If

            End While

            If NoEncontrado = False Then
                MsgBox("Este codigo no existe")
            End If


            Desconectar()
        Catch ex As OleDb.OleDbException
            MsgBox(ex.Message)
        Finally
            ' Finally runs after both the normal path and the OleDbException handler, so the
            ' connection is released either way.
            Desconectar()
            Comando = Nothing
            Datos = Nothing
        End Try

        Desconectar()

        ' Runs after every reload, because clearing and refilling the list discards the earlier
        ' colors.
        ColrearCelda()

    End Sub

    'NO AFIRMATIVO INACTIVO
    Private Sub CargarInactivos()


        ListView1.Items.Clear()


        Conectar()

        Dim CantidadCampos As Integer
        Dim Cont As Integer = 0
        Dim NoEncontrado As Boolean

        ' The query is identical in all three loaders; the active or inactive filter is applied
        ' row by row in code, not in SQL.
        Dim ConsultaSql As String =
            "SELECT socios.Idsoc, Max(socios.nombre) AS MáxDenombre, Max(membrecia_socio.Id_mem) AS MáxDeId_mem, Max(membrecia_socio.fecha_inicio) AS MáxDefecha_inicio, Max(membrecia_socio.fecha_final) AS MáxDefecha_final, Max(membrecia_socio.estado) AS MáxDeestado, Sum(membrecia_socio.saldo) AS SumaDesaldo
                                   FROM socios INNER JOIN membrecia_socio ON socios.Idsoc = membrecia_socio.idsocio
                                   GROUP BY socios.Idsoc;"

        Dim Comando As New OleDb.OleDbCommand(ConsultaSql, Conexion)
        Dim Datos As OleDb.OleDbDataReader

        Try


            Datos = Comando.ExecuteReader

            CantidadCampos = Datos.FieldCount

            NoEncontrado = False


            Dim LstItem As New ListViewItem

            While Datos.Read()

                FechaInicio = Datos.Item("MáxDefecha_inicio").ToString
                FechaFinal = Datos.Item("MáxDefecha_final").ToString
                Saldo = Datos.Item("SumaDesaldo").ToString

                FechaActual = Date.Now

                Dim HoyYMD As Integer = 0
                HoyYMD = Convert.ToInt32(FechaActual.ToString("yyyyMMdd"))

                '20170102   sin las barras

                Dim FechaBDMD As Integer = 0
                FechaBDMD = Convert.ToInt32(FechaFinal.ToString("yyyyMMdd"))


                ' Strictly earlier than today, the exact complement of the >= test in
                ' CargarActivos, so each member shows up in one of those two lists and never in
                ' both.
                If FechaBDMD < HoyYMD Then
                    EstadoMembrecia = "INACTIVO"

                    LstItem = Me.ListView1.Items.Add(Datos.Item("Idsoc"))
                    LstItem.SubItems.Add(Datos.Item("MáxDenombre"))
                    LstItem.SubItems.Add(Mid(Format(Datos.Item("MáxDefecha_inicio"), "dd/MM/yyyy HH:mm:ss"), 1, 10))
                    LstItem.SubItems.Add(Mid(Format(Datos.Item("MáxDefecha_final"), "dd/MM/yyyy HH:mm:ss"), 1, 10))

                    LstItem.SubItems.Add(EstadoMembrecia)
                    LstItem.SubItems.Add(Saldo.ToString("0.00"))

                    NoEncontrado = True


                End If

            End While

            If NoEncontrado = False Then
                MsgBox("Este codigo no existe")
            End If


            Desconectar()
        Catch ex As OleDb.OleDbException
            MsgBox(ex.Message)
        Finally
            Desconectar()
            Comando = Nothing
            Datos = Nothing
        End Try

        Desconectar()

        ColrearCelda()

    End Sub

    Private Sub CargarTodos()


        ListView1.Items.Clear()


        Conectar()

        Dim CantidadCampos As Integer
        Dim Cont As Integer = 0
        Dim NoEncontrado As Boolean

        Dim ConsultaSql As String =
            "SELECT socios.Idsoc, Max(socios.nombre) AS MáxDenombre, Max(membrecia_socio.Id_mem) AS MáxDeId_mem, Max(membrecia_socio.fecha_inicio) AS MáxDefecha_inicio, Max(membrecia_socio.fecha_final) AS MáxDefecha_final, Max(membrecia_socio.estado) AS MáxDeestado, Sum(membrecia_socio.saldo) AS SumaDesaldo
                                   FROM socios INNER JOIN membrecia_socio ON socios.Idsoc = membrecia_socio.idsocio
                                   GROUP BY socios.Idsoc;"

        Dim Comando As New OleDb.OleDbCommand(ConsultaSql, Conexion)
        Dim Datos As OleDb.OleDbDataReader

        Try


            Datos = Comando.ExecuteReader

            CantidadCampos = Datos.FieldCount

            NoEncontrado = False


            Dim lstItem As New ListViewItem

            While Datos.Read()

                FechaInicio = Datos.Item("MáxDefecha_inicio").ToString
                FechaFinal = Datos.Item("MáxDefecha_final").ToString
                Saldo = Datos.Item("SumaDesaldo").ToString

                FechaActual = Date.Now

                Dim HoyYMD As Integer = 0
                HoyYMD = Convert.ToInt32(FechaActual.ToString("yyyyMMdd"))

                '20170102   sin las barras

                Dim FechaBDMD As Integer = 0
                FechaBDMD = Convert.ToInt32(FechaFinal.ToString("yyyyMMdd"))


                ' Uses the same boundary as the filtered loaders, so a member's status here
                ' matches the list they appear in under the other two options.
                If HoyYMD > FechaBDMD Then
                    EstadoMembrecia = "INACTIVO"
                Else
                    EstadoMembrecia = "ACTIVO"
                End If

                lstItem = Me.ListView1.Items.Add(Datos.Item("Idsoc"))
                lstItem.SubItems.Add(Datos.Item("MáxDenombre"))
                lstItem.SubItems.Add(Mid(Format(Datos.Item("MáxDefecha_inicio"), "dd/MM/yyyy HH:mm:ss"), 1, 10))
                lstItem.SubItems.Add(Mid(Format(Datos.Item("MáxDefecha_final"), "dd/MM/yyyy HH:mm:ss"), 1, 10))

                lstItem.SubItems.Add(EstadoMembrecia)
                lstItem.SubItems.Add(Saldo.ToString("0.00"))

                ' Every row read is added here, so the not-found message below appears only when
                ' the query returns no rows at all.
                NoEncontrado = True


            End While

            If NoEncontrado = False Then
                MsgBox("Este codigo no existe")
            End If


            Desconectar()
        Catch ex As OleDb.OleDbException
            MsgBox(ex.Message)
        Finally
            Desconectar()
            Comando = Nothing
            Datos = Nothing
        End Try

        Desconectar()

        ColrearCelda()

    End Sub

    ''' <summary>
    ''' Alternates row backgrounds: Int(i/2)*2 equals i only for even i, e.g. i = 3 gives Int(1.5)*2
    ''' = 2, so odd rows get LightCyan.
    ''' </summary>
    Sub ColorearListView()

        Dim i As Integer

        For i = 0 To ListView1.Items.Count - 1
            'Use Is Interger Value
            If i = Int(i / 2) * 2 Then

                ListView1.Items.Item(i).BackColor = Color.White

            Else
                ListView1.Items.Item(i).BackColor = Color.LightCyan

            End If
        Next
        ListView1.FullRowSelect = True

    End Sub


    Sub ColrearCelda()

        For x = 0 To ListView1.Items.Count - 1
            ' Without this, the item's own style overrides sub-item colors and the ForeColor set
            ' below would not show.
            ListView1.Items.Item(x).UseItemStyleForSubItems = False

            ' Only the exact texts INACTIVO (red) and ACTIVO (green) are colored; any other text
            ' in column 4 keeps the default color.
            If ListView1.Items.Item(x).SubItems(4).Text = "INACTIVO" Then

                With ListView1.Items.Item(x)
                    .SubItems(4).ForeColor = Color.Red
                End With

            ElseIf ListView1.Items.Item(x).SubItems(4).Text = "ACTIVO" Then

                With ListView1.Items.Item(x)
                    .SubItems(4).ForeColor = Color.Green
                End With
            End If

        Next

    End Sub


    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click

        Me.Close()

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        ' The options are checked in order, and if no radio button is selected the list is left
        ' unchanged.
        If RadioButton1.Checked Then
            CargarTodos()
        ElseIf RadioButton2.Checked Then
            CargarActivos()
        ElseIf RadioButton3.Checked Then
            CargarInactivos()
        End If


    End Sub
End Class
