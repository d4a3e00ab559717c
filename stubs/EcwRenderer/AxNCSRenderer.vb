' Stands in for the ECW viewer ActiveX control AxNCSECWLib.AxNCSRenderer (the ECW SDK's renderer),
' which cannot be had here. It holds the members PictureBoxPlus calls. No ECW decoder is available,
' so Open always fails with an error saying the format can't be read; until a file is open the
' image properties are empty and the view and drawing methods refuse to run.
Namespace AxNCSECWLib

    Public Class AxNCSRenderer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New()
            ' The renderer only draws through DrawImage; it shows no window of its own.
            Visible = False
        End Sub

        Public Property OcxState As AxHost.State

        Public ReadOnly Property ImageWidth As Integer
        Public ReadOnly Property ImageHeight As Integer
        Public ReadOnly Property NumberOfBands As Integer
        Public ReadOnly Property OriginX As Double
        Public ReadOnly Property OriginY As Double
        Public ReadOnly Property CellIncrementX As Double
        Public ReadOnly Property CellIncrementY As Double
        Public ReadOnly Property Projection As String = ""
        Public ReadOnly Property Datum As String = ""
        Public ReadOnly Property GetCellUnits As Integer

        Public Sub Open(fileName As String, progressive As Boolean)
            Throw New NotSupportedException("The ECW format can't be read here: no ECW decoder is available (" & fileName & ").")
        End Sub

        Public Sub Close(freeCache As Boolean)
        End Sub

        Public Sub SetView(bandCount As Integer, bands() As Integer, width As Integer, height As Integer, worldTLX As Double, worldTLY As Double, worldBRX As Double, worldBRY As Double)
            Throw New InvalidOperationException("No ECW file is open.")
        End Sub

        Public Sub ReadImage(worldTLX As Double, worldTLY As Double, worldBRX As Double, worldBRY As Double, width As Integer, height As Integer)
            Throw New InvalidOperationException("No ECW file is open.")
        End Sub

        Public Sub DrawImage(hdc As Integer, x As Integer, y As Integer, width As Integer, height As Integer, worldTLX As Double, worldTLY As Double, worldBRX As Double, worldBRY As Double)
            Throw New InvalidOperationException("No ECW file is open.")
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
