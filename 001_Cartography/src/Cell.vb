Imports Cartography.FunctionsCoord

''' <summary>
''' One grid cell in a cells result. Its fields are public and unchecked, and nothing here keeps the
''' clipped values consistent with Vertices.
''' </summary>
Public Class Cell

    ''' <summary>
    ''' Numero di riga all'interno della griglia.
    ''' </summary>
    Public Row As Integer
    ''' <summary>
    ''' Numero di colonna all'interno della griglia.
    ''' </summary>
    Public Column As Integer
    ''' <summary>
    ''' Vertici della cella non tagliati.
    ''' </summary>
    Public Vertices() As CartMeters
    ''' <summary>
    ''' Vertici della cella tagliati.
    ''' </summary>
    Public ClippedVertices() As CartMeters
    ''' <summary>
    ''' Centro della cella tagliata.
    ''' </summary>
    Public ClippedCenter As CartMeters
    ''' <summary>
    ''' Area della parte overlappata tra PDV e cella.
    ''' </summary>
    Public Area As Double
    ''' <summary>
    ''' Perimetro della parte overlappata tra PDV e cella.
    ''' </summary>
    Public Perimeter As Double
    ''' <summary>
    ''' Percentuale della cella che viene coperta dal PDV.
    ''' </summary>
    Public CoveragePercent As Double
    
End Class
