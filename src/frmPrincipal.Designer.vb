<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuMembrecias = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCreaMembrecia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuListaEvaluaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuListaSociosActivos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReporteActivos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReporteLimpieza = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReporteProtocolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMembrecias, Me.mnuReportes})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 28)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuMembrecias
        '
        Me.mnuMembrecias.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCreaMembrecia, Me.mnuListaEvaluaciones, Me.mnuListaSociosActivos})
        Me.mnuMembrecias.Name = "mnuMembrecias"
        Me.mnuMembrecias.Text = "Socios"
        '
        'mnuCreaMembrecia
        '
        Me.mnuCreaMembrecia.Name = "mnuCreaMembrecia"
        Me.mnuCreaMembrecia.Text = "Crea Membrecia"
        '
        'mnuListaEvaluaciones
        '
        Me.mnuListaEvaluaciones.Name = "mnuListaEvaluaciones"
        Me.mnuListaEvaluaciones.Text = "Lista Evaluaciones"
        '
        'mnuListaSociosActivos
        '
        Me.mnuListaSociosActivos.Name = "mnuListaSociosActivos"
        Me.mnuListaSociosActivos.Text = "Lista Socios Activos"
        '
        'mnuReportes
        '
        Me.mnuReportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReporteActivos, Me.mnuReporteLimpieza, Me.mnuReporteProtocolo})
        Me.mnuReportes.Name = "mnuReportes"
        Me.mnuReportes.Text = "Reportes"
        '
        'mnuReporteActivos
        '
        Me.mnuReporteActivos.Name = "mnuReporteActivos"
        Me.mnuReporteActivos.Text = "Reporte Activos"
        '
        'mnuReporteLimpieza
        '
        Me.mnuReporteLimpieza.Name = "mnuReporteLimpieza"
        Me.mnuReporteLimpieza.Text = "Reporte Limpieza"
        '
        'mnuReporteProtocolo
        '
        Me.mnuReporteProtocolo.Name = "mnuReporteProtocolo"
        Me.mnuReporteProtocolo.Text = "Reporte Protocolo Mantenimiento"
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ":::ObdeVio:::"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents mnuMembrecias As ToolStripMenuItem
    Friend WithEvents mnuCreaMembrecia As ToolStripMenuItem
    Friend WithEvents mnuListaEvaluaciones As ToolStripMenuItem
    Friend WithEvents mnuListaSociosActivos As ToolStripMenuItem
    Friend WithEvents mnuReportes As ToolStripMenuItem
    Friend WithEvents mnuReporteActivos As ToolStripMenuItem
    Friend WithEvents mnuReporteLimpieza As ToolStripMenuItem
    Friend WithEvents mnuReporteProtocolo As ToolStripMenuItem
End Class
