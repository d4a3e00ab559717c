Partial Class frmNavSatellitesMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Satellites1 As Cartography.Satellites
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNavSatellitesMap))
        Me.Satellites1 = New Cartography.Satellites()
        Me.SuspendLayout()
        '
        'Satellites1
        '
        resources.ApplyResources(Me.Satellites1, "Satellites1")
        Me.Satellites1.BackgroundColor1 = System.Drawing.Color.WhiteSmoke
        Me.Satellites1.BackgroundColor2 = System.Drawing.Color.DeepSkyBlue
        Me.Satellites1.CardinalPointsColor = System.Drawing.Color.Black
        Me.Satellites1.CardinalPointsFont = New System.Drawing.Font("Arial", 8.0!)
        Me.Satellites1.Name = "Satellites1"
        Me.Satellites1.SatellitesNumColor = System.Drawing.Color.Black
        Me.Satellites1.SatellitesNumFont = New System.Drawing.Font("Arial", 8.0!)
        '
        'frmNavSatellitesMap
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Satellites1)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.Name = "frmNavSatellitesMap"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.ResumeLayout(False)

    End Sub

End Class
