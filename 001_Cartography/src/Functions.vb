Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Math
Imports Cartography.XsdConversionUnits
Imports Cartography.XsdDatums
Imports Cartography.XsdGpxStyle
Imports Cartography.XsdMap
Imports datumType = Cartography.XsdDatums.datumType

''' <summary>
''' This module contains some useful pure "core" functions used in the application
''' </summary>
Public Module Functions
    ''' <summary>
    ''' Calculate the arc sine of Radiant. If Radiant is >1 or <-1 routine return 90° or -90°
    ''' </summary>
    Public Function Asinz(ByVal Radiant As Double) As Double
        ' Calculate the arc sine of Radiant. If Radiant is >1 or <-1 routine return π/2 or -π/2
        If Abs(Radiant) > 1 Then
            ' Rounding can push a sine just past ±1, where Asin returns NaN. Clamping turns
            ' 1.0000000000000002 into PI/2.
            Radiant = IIf(Radiant > 1, 1, -1)
        End If
        Return Asin(Radiant)
    End Function

    ''' <summary>
    ''' Truncate a double number
    ''' </summary>
    Public Function Truncate(ByVal Number As Double) As Double
        ' Math.Round goes to the nearest integer, with midpoints to even, then steps one toward
        ' zero if it overshot. For example, 2.7 goes 3 to 2, -2.7 goes -3 to -2, and 2.5 rounds to
        ' 2 and is kept.
        Dim lVal As Double = Math.Round(Number)
        Return IIf(Number >= 0,
                   IIf(lVal > Number, lVal - 1, lVal),
                   IIf(lVal < Number, lVal + 1, lVal))
    End Function

    ''' <summary>
    ''' Truncate a single number
    ''' </summary>
    Public Function Truncate(ByVal Number As Single) As Single
        ' Same round-then-step toward zero as the Double overload, computed in Double.
        Dim lVal As Double = Math.Round(CSng(Number))
        Return IIf(Number >= 0,
                   IIf(lVal > Number, lVal - 1, lVal),
                   IIf(lVal < Number, lVal + 1, lVal))
    End Function

    ''' <summary>
    ''' Calculate the Matrix determinant
    ''' </summary>
    ''' <param name="Matrix">Input matrix</param>
    ''' <returns>The determinant of Matrix</returns>
    Public Function Determinant(ByVal Matrix(,) As Double) As Double
        Dim i As Integer, j As Integer, k As Integer, m As Double
        Dim MatrixRows As Integer
        Dim MatrixCols As Integer
        Dim lDeterminant As Double
        Dim lContinue As Boolean
        Dim lReturnValue As Double

        lDeterminant = 1
        ' UBound gives the highest index, so a 3x3 matrix yields 2 here, and every loop runs 0 To
        ' MatrixRows inclusive.
        MatrixRows = UBound(Matrix, 1)
        MatrixCols = UBound(Matrix, 2)
        If MatrixRows <> MatrixCols Then
            Throw New Exception(My.Resources.Messages.MatrixMustBeNxN)
        Else
            Dim Mat(MatrixRows, MatrixCols) As Double
            ' Elimination works on a copy, so the caller's matrix is left untouched. Array.Copy
            ' treats both same-shaped arrays as flat row-major sequences.
            Array.Copy(Matrix, Mat, (MatrixRows + 1) * (MatrixCols + 1))
            For i = 0 To MatrixRows
                ' With a zero pivot, row i is searched to the right for a non-zero entry. The two
                ' columns are then swapped, which flips the determinant's sign.
                If Mat(i, i) = 0.0 Then
                    j = i
                    Do
                        lContinue = True
                        If Mat(i, j) = 0.0 Then
                            ' When row i has no non-zero entry from column i on, the matrix is
                            ' singular and 0 is returned at once.
                            If j = MatrixRows Then
                                lReturnValue = 0.0
                                GoTo Determinant_Exit
                            End If
                            lContinue = False
                            j = j + 1
                        End If
                        If Mat(i, j) <> 0.0 Then
                            ' Only rows i and below are swapped, because rows above i are never
                            ' read again.
                            For k = i To MatrixRows
                                m = Mat(k, j)
                                Mat(k, j) = Mat(k, i)
                                Mat(k, i) = m
                            Next
                            lDeterminant = -lDeterminant
                            lContinue = True
                        End If
                    Loop Until lContinue
                End If
                lDeterminant = lDeterminant * Mat(i, i)
                If (i - MatrixRows) < 0 Then
                    Dim lStartRow As Integer = i + 1
                    For k = lStartRow To MatrixRows
                        For j = lStartRow To MatrixRows
                            ' Only entries right of and below the pivot are updated. Column i is
                            ' never overwritten, so Mat(k, i) keeps its value for the whole inner
                            ' loop. Example: [[2,1],[4,3]] gives Mat(1,1) = 3 - 4*1/2 = 1, so the
                            ' determinant is 2*1 = 2.
                            Mat(k, j) = Mat(k, j) - Mat(k, i) * Mat(i, j) / Mat(i, i)
                        Next j
                    Next k
                End If
            Next i
        End If
        lReturnValue = lDeterminant
Determinant_Exit:
        Return lReturnValue
    End Function

    ''' <summary>
    ''' Solve the system of linear equations:  AX=B
    ''' </summary>
    ''' <param name="Matrix">Matrix of known coefficients A</param>
    ''' <param name="KnowValues">Vector of known values B</param>
    ''' <returns>Value of unknowns X</returns>
    Public Function LinearEqSystem(ByVal Matrix(,) As Double, ByVal KnowValues() As Double) As Double()
        ' Solve the system of linear equations:  AX=B
        ' Input parameters:
        ' Matrix, the matrix of known coefficients (A)
        ' KnowValues, the vector of the values (B)
        ' The function also uses the Determinant function
        ' Return an array of double values, the values of unknowns (X)
        Dim MatrixRows As Integer, MatrixCols As Integer, MatrixRankK As Integer
        Dim i As Integer, j As Integer
        Dim MatrixDeterminant As Double
        Dim VectUnknowns(), TemporaryMatrix(,) As Double

        MatrixRows = UBound(Matrix, 1)
        MatrixCols = UBound(Matrix, 2)
        MatrixRankK = UBound(KnowValues, 1)
        If MatrixRows <> MatrixCols Then
            Throw New Exception(My.Resources.Messages.MatrixMustBeNxN)
        End If
        If MatrixCols <> MatrixRankK Then
            Throw New Exception(My.Resources.Messages.KValSameRank)
        Else
            MatrixDeterminant = Determinant(Matrix)
            ' Only an exactly zero determinant is rejected. Nearly singular systems are solved,
            ' and their results can be very large.
            If MatrixDeterminant = 0.0 Then
                Throw New Exception(My.Resources.Messages.MatrixDet0)
            Else
                ReDim VectUnknowns(MatrixRows)
                For i = 0 To MatrixRows
                    ' A fresh copy of A is made for every unknown, because the previous pass
                    ' overwrote column i - 1.
                    ReDim TemporaryMatrix(MatrixRows, MatrixRows)
                    Array.Copy(Matrix, TemporaryMatrix, CInt(Pow(MatrixRows + 1, 2)))
                    For j = 0 To MatrixRows
                        ' Cramer's rule: column i is replaced by B, and x(i) = det(A_i) / det(A).
                        ' Example: A = [[2,1],[4,3]] and B = [3,7] give det(A) = 2, det(A_0) = 2
                        ' and det(A_1) = 2, so X = [1,1].
                        TemporaryMatrix(j, i) = KnowValues(j)
                    Next j
                    VectUnknowns(i) = Determinant(TemporaryMatrix) / MatrixDeterminant
                Next i
            End If
        End If
        Return VectUnknowns
    End Function

    ''' <summary>
    ''' Adjust a radiant angle using a scale factor (example: Radiant [rad], MaxRadiant [Pi], ..., 2Pi).
    ''' </summary>
    ''' <param name="Radiant">Angle to be adjusted (radiant)</param>
    ''' <param name="MaxRadiant">Maximum angle value for scale</param>
    ''' <returns>Adjusted angle (radiant)</returns>
    Public Function AdjustRad(ByVal Radiant As Double, ByVal MaxRadiant As Double) As Double
        ' Use Truncate function to calculate the reminder of the division of Radiant/MaxRadiant             |
        ' -MaxRadiant<=RadiantAdjusted<=MaxRadiant                                                           |
        '                                                                                                    |
        ' Limits of double variables:                                                                        |
        ' Integer 			   -2,147,483,648		2,147,483,647                                               |
        ' Long               -9,223,372,036,854,775,808         9,223,372,036,854,775,807                    |
        ' Single             -3,40282347E+38                               -1,45E-45 for negative values    |
        '                      1,40E-45                               3,40282347E+38 for positive values    |
        '  Double    -1,79769313486231570E+308                     -4,94E-324 for negative values           |
        '   4,94E-324                        1,79769313486231570E+308 for positive values
        ' ----------------------------------------------------------------------------------------------------

        Const cMaxCycle As Long = 4
        Dim i As Long

        For i = 0 To cMaxCycle
            If Abs(Radiant) <= MaxRadiant Then
                Return Radiant
            End If
            ' Between one and two half-ranges, a single full period 2*MaxRadiant is subtracted.
            ' For example, with MaxRadiant = PI, 4 becomes 4 - 2*PI = -2.283.
            If Abs(Truncate(Radiant / MaxRadiant)) < 2.0 Then
                Radiant = Radiant - Sign(Radiant) * (MaxRadiant * 2.0)
                Continue For
            End If
            ' Whole periods are removed in one step. For example, 10 with MaxRadiant = PI loses
            ' one period, giving 3.717, and the next pass brings it to -2.566.
            If Abs(Truncate(Radiant / (MaxRadiant * 2.0))) < Integer.MaxValue Then
                Radiant = Radiant - Truncate(Radiant / (MaxRadiant * 2.0)) * (MaxRadiant * 2.0)
                Continue For
            End If
            ' Values too large for an Integer count of periods are first reduced in blocks of
            ' Integer.MaxValue periods, and then Long.MaxValue periods below.
            If Abs(Truncate(Radiant / ((Integer.MaxValue * (MaxRadiant * 2.0))))) < Integer.MaxValue Then
                Radiant = Radiant -
                          Truncate(Radiant / ((Integer.MaxValue * (MaxRadiant * 2.0)))) *
                          (MaxRadiant * 2.0 * Integer.MaxValue)
                Continue For
            End If
            If Abs(Truncate(Radiant / ((Long.MaxValue * (MaxRadiant * 2.0))))) < Integer.MaxValue Then
                Radiant = Radiant -
                          Truncate(Radiant / ((Long.MaxValue * (MaxRadiant * 2.0)))) *
                          (MaxRadiant * 2.0 * Long.MaxValue)
                Continue For
            End If
            Radiant = Radiant - Sign(Radiant) * (MaxRadiant * 2.0)
        Next i
        ' After five passes the value is returned as it is, even if it is still outside
        ' [-MaxRadiant, MaxRadiant].
        Return Radiant
    End Function

    ''' <summary>
    ''' Adjust a degrees angle [°] to keep it within [0,360) scale
    ''' </summary>
    ''' <param name="Degrees">Degree angle to be adjusted</param>
    ''' <returns>Angle adjusted</returns>
    Public Function AdjustDeg(ByVal Degrees As Double) As Double
        Dim lReturnValue As Double = Degrees
        ' Each pass moves by one turn, so the result is in [0, 360). For example, -30 gives 330
        ' and 720 gives 0.
        Do While lReturnValue >= 360
            lReturnValue -= 360
        Loop
        Do While lReturnValue < 0
            lReturnValue += 360
        Loop
        Return lReturnValue
    End Function

    ''' <summary>
    ''' Given an angle expressed in a scale [°°] (for example [0,360), [-180,180),...)
    ''' verify if it is included between MinDeg and MaxDeg on the same scale
    ''' </summary>
    ''' <param name="Degrees">Degree angle to be controlled</param>
    ''' <param name="MinDeg">Degree angle lower limit</param>
    ''' <param name="MaxDeg">Degree angle upper limit</param>
    ''' <returns>True: value is inside bounds
    ''' False: value is outside bounds</returns>
    Public Function InDeg(ByVal Degrees As Double, ByVal MinDeg As Double, ByVal MaxDeg As Double) As Boolean
        If MinDeg <= MaxDeg Then
            Return Degrees >= MinDeg And
                   Degrees <= MaxDeg
        End If
        ' MinDeg > MaxDeg means the range wraps past the end of the scale. For example, with 350 and
        ' 10, 355, 359.5 and 5 are inside and 180 is not; with 170 and -170, -175 is inside.
        Return Degrees >= MinDeg Or
               Degrees <= MaxDeg
    End Function

    ''' <summary>
    ''' Convert a distance [m] to measurement unit
    ''' </summary>
    ''' <param name="DistanceMt">Distance [m]</param>
    ''' <param name="ConversionIdUnit">Measurement unit id</param>
    ''' <returns>Distance expressed in measurement unit</returns>
    Public Function MtToXXX(ByVal DistanceMt As Double, ByVal ConversionIdUnit As Integer) As Double
        ' ConversionId and conversion units values can be found on the file schema XSD
        Dim lConvFact As conversionUnitType = GetConversionUnitById(gConversionUnits, ConversionIdUnit, "length")
        ' scale is meters per unit, the inverse of XXXToMt. With a scale of 1000, 2500 m gives
        ' 2.5.
        Return DistanceMt / lConvFact.scale
    End Function

    ''' <summary>
    ''' Convert a distance from measurement unit to meters
    ''' </summary>
    ''' <param name="DistanceXXX">Distance expressed in measurement unit</param>
    ''' <param name="ConversionIdUnit">Measurement unit id</param>
    ''' <returns>Distance [m]</returns>
    Public Function XXXToMt(ByVal DistanceXXX As Double, ByVal ConversionIdUnit As Integer) As Double
        ' ConversionId and conversion units values can be found on the file schema XSD
        Dim lConvFact As conversionUnitType = GetConversionUnitById(gConversionUnits, ConversionIdUnit, "length")
        Return DistanceXXX * lConvFact.scale
    End Function

    ''' <summary>
    ''' Convert from radiant to degree
    ''' </summary>
    ''' <param name="Radiant">Input angle (radiant)</param>
    ''' <returns>Output angle (degree)</returns>
    Public Function RadToDeg(ByVal Radiant As Double) As Double
        Return Radiant * 180.0 / PI
    End Function

    ''' <summary>
    ''' Convert from degree to radiant
    ''' </summary>
    ''' <param name="Degree">Input angle (degree)</param>
    ''' <returns>Output angle (radiant)</returns>
    Public Function DegToRad(ByVal Degree As Double) As Double
        Return Degree * PI / 180.0
    End Function

    ''' <summary>
    ''' Convert from decimal degrees (dd.dd°) to degrees and decimal minutes (°d mm.mmmm')
    ''' </summary>
    ''' <param name="Degree">Angle in degree [°]</param>
    ''' <param name="DecimalMin">Number of significant digits</param>
    ''' <returns>Degree and minute (°d mm.mmmm')</returns>
    Public Function DegToDmm(ByVal Degree As Double, ByVal DecimalMin As Integer) As CoordDMM
        ' The sign is kept apart from degrees and minutes, which are always non-negative, so -0.5°
        ' is stored as sign -1, 0°, 30'. Zero gets sign +1.
        Dim lSign As Integer = CInt(IIf(Sign(Degree) = 0, 1, Sign(Degree)))
        Dim lDegree As Integer = Abs(CInt(Truncate(Degree)))
        ' Rounding to DecimalMin places can reach 60. For example, 10.99999° with 2 decimals gives
        ' 59.9994', which rounds to 60.00', and the next lines carry it to 11° 0'.
        Dim lMinutes As Double = Math.Round((Abs(Degree) - lDegree) * 60.0, DecimalMin)
        If lMinutes >= 60.0 Then
            lMinutes = 0.0
            lDegree += 1
        End If
        Return New CoordDMM(lSign, lDegree, lMinutes)
    End Function

    ''' <summary>
    ''' Convert from degree and minute (°d mm.mmmm') to decimal degrees (dd.dd°) 
    ''' </summary>
    ''' <param name="Degmin">Angle in degree and minute (°d mm.mmmm')</param>
    ''' <returns>Angle [°]</returns>
    Public Function DmmToDeg(ByVal Degmin As CoordDMM) As Double
        ' Degree is taken as Abs, so only Sign sets the hemisphere. For example, sign -1, 12°, 30'
        ' gives -12.5°.
        Return (Abs(Degmin.Degree) + Degmin.Minutes / 60.0) * Degmin.Sign
    End Function

    ''' <summary>
    ''' Convert from decimal degrees (dd.dd°) to degrees, minutes and decimal seconds (°d' ss.ssss")
    ''' </summary>
    ''' <param name="Degree">Angle in degree [°]</param>
    ''' <param name="DecimalSec">Number of significant digits</param>
    ''' <returns>Degree, minutes and second (°d' ss.ssss")</returns>
    Public Function DegToDms(ByVal Degree As Double, ByVal DecimalSec As Integer) As CoordDMS
        Dim lSign As Integer = CInt(IIf(Sign(Degree) = 0, 1, Sign(Degree)))
        Dim lDegree As Integer = Abs(CInt(Truncate(Degree)))
        ' Example: 45.7625° gives 45°, 45.75 minutes, then 45' and 45.0".
        Dim lMinutes As Double = (Abs(Degree) - lDegree) * 60.0
        Dim lInteger As Integer = CInt(Truncate(lMinutes))
        Dim lSeconds As Double = Math.Round((lMinutes - lInteger) * 60.0, DecimalSec)
        ' Rounded seconds of 60 carry into minutes, and 60 minutes carry into degrees.
        If lSeconds >= 60.0 Then
            lSeconds = 0.0
            lInteger += 1
            If lInteger = 60 Then
                lInteger = 0
                lDegree += 1
            End If
        End If
        Return New CoordDMS(lSign, lDegree, lInteger, lSeconds)
    End Function

    ''' <summary>
    ''' Convert from degrees, minutes and decimal seconds (°d' ss.ssss") to decimal degrees (dd.dd°)
    ''' </summary>
    ''' <param name="Degminsec">
    ''' Angle in degree, minutes and second (°d' ss.ssss")
    ''' </param>
    ''' <returns>Angle [°]</returns>
    Public Function DmsToDeg(ByVal Degminsec As CoordDMS) As Double
        ' Example: sign -1, 10°, 30', 36" gives -(10 + 0.5 + 0.01) = -10.51°.
        Return (Abs(Degminsec.Degree) + Degminsec.Minutes / 60.0 + Degminsec.Seconds / 3600.0) * Degminsec.Sign
    End Function

    ''' <summary>
    ''' Convert from radiant to degrees, minutes and decimal seconds (°d' ss.ssss")
    ''' </summary>
    ''' <param name="Radiant">Angle [rad]</param>
    ''' <param name="DecimalSec">Number of significant digits</param>
    ''' <returns>Degree, minutes and second (°d' ss.ssss")</returns>
    Public Function RadToDms(ByVal Radiant As Double, ByVal DecimalSec As Integer) As CoordDMS
        Return DegToDms(RadToDeg(Radiant), DecimalSec)
    End Function

    ''' <summary>
    ''' Convert from degree, minutes and decimal seconds (°d' ss.ssss") to radiant
    ''' </summary>
    ''' <param name="Degminsec">Angle in degree, minutes and second (°d' ss.ssss")</param>
    ''' <returns>Angle [rad]</returns>
    Public Function DmsToRad(ByVal Degminsec As CoordDMS) As Double
        Return DegToRad(DmsToDeg(Degminsec))
    End Function

    ''' <summary>
    ''' Convert from radiant to degrees and decimal minutes (°d mm.mmmm')
    ''' </summary>
    ''' <param name="Radiant">Angle [rad]</param>
    ''' <param name="DecimalMin">Number of significant digits</param>
    ''' <returns>Degree and minute (°d mm.mmmm')</returns>
    Public Function RadToDmm(ByVal Radiant As Double, ByVal DecimalMin As Integer) As CoordDMM
        Return DegToDmm(RadToDeg(Radiant), DecimalMin)
    End Function

    ''' <summary>
    ''' Convert from degree and decimal minutes (°d mm.mmmm') to radiant
    ''' </summary>
    ''' <param name="Degmin">Angle in degree and minute (°d mm.mmmm')</param>
    ''' <returns>Angle [rad]</returns>
    Public Function DmmToRad(ByVal Degmin As CoordDMM) As Double
        Return DegToRad(DmmToDeg(Degmin))
    End Function

    ''' <summary>
    ''' Converts an angle [rad] to the opposite longitude value moving in [-180,180).
    ''' If East will return West and viceversa
    ''' </summary>
    ''' <param name="Radiant">Angle to be adjusted [rad]</param>
    ''' <returns>Adjusted angle in [-180,180) scale [rad]</returns>
    Public Function OppositeLonRad(ByVal Radiant As Double) As Double
        ' Adjust Radiant between [-PI,PI)
        Return Sign(-Radiant) * PI + Radiant
    End Function

    ''' <summary>
    ''' Converts an angle [rad] to the opposite latitude value [rad] moving in [-PI/2,PI/2).
    ''' If North will return South and viceversa
    ''' </summary>
    ''' <param name="Radiant">Angle to be adjusted [rad]</param>
    ''' <returns>Adjusted angle in [-PI/2,PI/2) scale [rad]</returns>
    Public Function OppositeLatRad(ByVal Radiant As Double) As Double
        ' Adjust Radiant between [-PI/2,PI/2)
        Return Sign(-Radiant) * PI / 2 + Radiant
    End Function

    ''' <summary>
    ''' Converts an angle [°] to the opposite longitude value moving in [-180,180).
    ''' If East will return West and viceversa
    ''' </summary>
    ''' <param name="Degrees">Angle to be adjusted [°]</param>
    ''' <returns>Adjusted angle in [-180,180) scale [°]</returns>
    Public Function OppositeLonDeg(ByVal Degrees As Double) As Double
        ' Adjust Degrees between [-180,180)
        Return Sign(-Degrees) * 180 + Degrees
    End Function

    ''' <summary>
    ''' Converts an angle [°] to the opposite latitude value [°] moving in [-90,90).
    ''' If North will return South and viceversa
    ''' </summary>
    ''' <param name="Degrees">Angle to be adjusted [°]</param>
    ''' <returns>Adjusted angle in [-90,90) scale [°]</returns>
    Public Function OppositeLatDeg(ByVal Degrees As Double) As Double
        ' Adjust Degree between [-90,90)
        Return Sign(-Degrees) * 90 + Degrees
    End Function

    ''' <summary>
    ''' Convert from a datum reference system to another one
    ''' </summary>
    ''' <param name="FromGeoCoordRad">Original geographic coordinates in radiants</param>
    ''' <param name="FromDatum">Original datum</param>
    ''' <param name="ToDatum">Conversion datum</param>
    ''' <returns>Conversion geographic coordinates in radiants</returns>
    Public Function ConvDatum(ByVal FromGeoCoordRad As GeoCoordRad,
                              ByVal FromDatum As datumType, ByVal ToDatum As datumType) As GeoCoordRad
        ' Convert from a reference system (Datum_Ref) to another one (Datum_Conv)
        ' Input parameters:
        ' FromGeoCoordRad = GeographicCoordinates in radiands (WGS84)
        ' FromDatum = original Datum
        ' ToDatum = final datum

        If FromDatum.name = ToDatum.name Then
            ' Datums are compared by name only. Equal names return the input unchanged, with no
            ' ECEF round trip.
            Return FromGeoCoordRad
        End If
        ' Shift from WGS84 to selected datum
        Dim ShiftedGeoCoordRad As GeoCoordRad = New GeoCoordRad(
            FromGeoCoordRad.Longitude + DegToRad(FromDatum.greenwichLon),
            FromGeoCoordRad.Latitude, FromGeoCoordRad.Height)
        ' Perform conversion and then re-shift from selected datum to WGS84
        Dim lNewGeoCoordRad As GeoCoordRad = ShiftedGeoCoordRad.ToGeoCoordECEF(FromDatum).ConvDatum(FromDatum, ToDatum).
            ToGeoCoordRad(ToDatum)
        ' Shift from selected datum to standard WGS84
        Return New GeoCoordRad(lNewGeoCoordRad.Longitude - DegToRad(ToDatum.greenwichLon),
                               lNewGeoCoordRad.Latitude, lNewGeoCoordRad.Height)
    End Function

    ''' <summary>
    ''' Compute the orthodromic distance between two points expressed in geographic coordinates.
    ''' Both points must refer on the same datum, see ConvDatum routine
    ''' </summary>
    ''' <param name="FromPoint">Start point (GeoCoordRad) [rad]</param>
    ''' <param name="ToPoint">End point (GeoCoordRad) [rad]</param>
    ''' <param name="Datum">Datum used</param>
    ''' <returns>Orthodromic distance [m]</returns>
    Public Function OrthodromicDistance(ByVal FromPoint As GeoCoordRad, ByVal ToPoint As GeoCoordRad,
                                        ByVal Datum As datumType) As Double
        ' Compute the orthodromic distance between two points expressed in geographic coordinates.
        ' Input parameters:
        ' FromPoint = start point (GeoCoordRad)
        ' ToPoint = end point
        ' Both points must refer on the same Datum, see ConvDatum routine
        ' Datum = datum of the points
        ' Return value: orthodromic distance
        Dim lConversionFactor As conversionUnitType = GetConversionUnitById(gConversionUnits, Datum.idUnit, "length")
        ' Datum radii are stored in the datum's own length unit. Scaling them by the unit's scale
        ' makes every returned distance meters.
        Dim rMajor As Double = Datum.rMajor * lConversionFactor.scale
        Dim rMinor As Double = Datum.rMinor * lConversionFactor.scale

        ' Since datum can be sphere with rMajor = rMinor and flattening = 0.0
        If Datum.eccentricity = 0.0 Then
            ' With datum data (rMajor = rMinor) and flattening = 0.0 functions would end up with built-in errors
            ' We treat the datum as sphere

            Dim dLat As Double = FromPoint.Latitude - ToPoint.Latitude
            Dim dLon As Double = FromPoint.Longitude - ToPoint.Longitude

            Dim a As Double = Sin(dLat / 2.0) * Sin(dLat / 2.0) +
                              Cos(FromPoint.Latitude) * Cos(ToPoint.Latitude) *
                              Sin(dLon / 2.0) * Sin(dLon / 2.0)

            ' This is the haversine form, 2R * atan(sqrt(a) / sqrt(1 - a)). For two equator points
            ' 90° apart, a = 0.5 and the result is R * PI/2. For antipodal points a = 1, the
            ' quotient is +Infinity, Atan gives PI/2, and the result is PI * R.
            Return (2.0 * rMajor * Atan(Sqrt(a) / Sqrt(1.0 - a)))
        End If
        ' Computation of orthodromic distance for assigned datum
        Const CIterationMax As Integer = 100
        Const cEpsilon As Double = 0.00000000000005
        Dim f As Double = Datum.flattening
        Dim g As Double = 1.0 - f
        ' From here SinB1 and SinB2 hold the tangents of the reduced latitudes, tan = (1 - f) *
        ' tan(latitude), and not sines. The next two lines turn them into cosines with 1 /
        ' Sqrt(tan^2 + 1).
        Dim SinB1 As Double = g * Sin(FromPoint.Latitude) / Cos(FromPoint.Latitude)
        Dim SinB2 As Double = g * Sin(ToPoint.Latitude) / Cos(ToPoint.Latitude)
        Dim CosB1 As Double = 1.0 / Sqrt(SinB1 * SinB1 + 1.0)
        Dim CosB2 As Double = 1.0 / Sqrt(SinB2 * SinB2 + 1.0)
        ' These products hold sin of the first reduced latitude, the product of both cosines, cos1
        ' * sin2 and sin1 * sin2. The loop reuses them on every pass, and the final series
        ' overwrites SinB2Cos.
        Dim SinB1Cos As Double = CosB1 * SinB1
        Dim SinB2Cos As Double = CosB1 * CosB2
        Dim SinB1Sin As Double = SinB2Cos * SinB2
        Dim sint1bcosb1 As Double = SinB1Sin * SinB1
        Dim COEF As Double, Dv As Double, COEFF As Double, COEFF1 As Double, COEFF2 As Double, COEFF3 As Double
        Dim A1 As Double, SD As Double
        ' The longitude difference on the auxiliary sphere starts equal to the plain difference.
        ' Each pass corrects it until two successive values differ by at most cEpsilon.
        Dim DL As Double = ToPoint.Longitude - FromPoint.Longitude
        Dim z As Integer
        For z = 0 To CIterationMax
            COEF = Sin(DL)
            Dv = Cos(DL)
            SinB1 = CosB2 * COEF
            SinB2 = SinB1Sin - SinB1Cos * CosB2 * Dv
            ' SD is the sine and A1 the angle of the arc between the points on the auxiliary
            ' sphere. Atan2 keeps the arc in [0, PI] even when COEFF1 is negative.
            SD = Sqrt((SinB1 ^ 2) + (SinB2 ^ 2))
            COEFF1 = SinB2Cos * Dv + sint1bcosb1
            ' Angular distance
            A1 = Atan2(SD, COEFF1)
            COEFF = SinB2Cos * COEF / SD
            COEFF2 = 1.0 - COEFF * COEFF
            Dv = sint1bcosb1 + sint1bcosb1
            ' When the squared cosine of the azimuth at the equator is 0, both points lie on the
            ' equator. The division is skipped and Dv keeps 2 * sin1 * sin2, which is 0 there.
            If COEFF2 > 0.0# Then Dv = -Dv / COEFF2 + COEFF1
            COEFF3 = Dv * Dv * 2.0 - 1.0
            Dim B As Double = ((-3.0 * COEFF2 + 4.0) * f + 4.0) * COEFF2 * f / 16.0
            Dim D As Double = DL
            DL = ((COEFF3 * COEFF1 * B + Dv) * SD * B + A1) * COEFF
            ' Correction of longitude difference
            DL = ((1.0 - B) * DL * f + ToPoint.Longitude) - FromPoint.Longitude
            If Abs(D - DL) <= cEpsilon Then
                ' After convergence the length comes from a series in the second eccentricity.
                ' 1/g^2 - 1 equals e'^2, and g * rMajor is the minor semi-axis derived from the
                ' flattening.
                DL = Sqrt((1 / (g * g) - 1.0) * COEFF2 + 1.0) + 1.0
                DL = (DL - 2.0) / DL
                B = 1.0 - DL
                B = (DL * DL / 4.0 + 1.0) / B
                D = (0.375 * DL * DL - 1.0) * DL
                DL = COEFF3 * COEFF1
                SinB2Cos = 1.0 - 2.0 * COEFF3
                SinB2Cos =
                    ((((SD * SD * 4.0 - 3.0) * SinB2Cos * Dv * D / 6.0 - DL) * D / 4.0 + Dv) * SD * D + A1) * B * g *
                    rMajor
                Return SinB2Cos
            End If
        Next z
        ' If numerical differences arise or the coordinates are too close the algorithm fails.
        ' In these cases the routine will return a simplified version of orthodromic distance
        If Abs(FromPoint.Longitude - ToPoint.Longitude) <= 0.0000000001 And
           Abs(FromPoint.Latitude - ToPoint.Latitude) <= 0.0000000001 Then
            Return 0.0
        End If
        ' Case both points are on the equator then the orthodromic distance
        ' can be solved as the arc of the equator (difference in longitude)
        If (Abs(FromPoint.Latitude) <= 0.0000000001) And (Abs(ToPoint.Latitude) <= 0.0000000001) Then
            Return Abs(FromPoint.Longitude - ToPoint.Longitude) * rMajor
        End If
        ' Any other pair that does not converge also yields 0.0, the same value as coincident
        ' points.
        Return 0.0
    End Function

    ''' <summary>
    ''' Compute the orthodromic azimuth between two points expressed in geographic coordinates.
    ''' Both points must refer on the same datum, see ConvDatum routine.
    ''' </summary>
    ''' <param name="FromPoint">Start point (GeoCoordRad) [rad]</param>
    ''' <param name="ToPoint">End point (GeoCoordRad) [rad]</param>
    ''' <param name="Datum">Datum of computation</param>
    ''' <returns>Azimuth [rad]</returns>
    Public Function ComputeAzimuth(ByVal FromPoint As GeoCoordRad, ByVal ToPoint As GeoCoordRad,
                                   ByVal Datum As datumType) As Double
        ' Compute the orthodromic azimuth between two points expressed in geographic coordinates.
        ' Input parameters:
        ' FromPoint = start point (GeoCoordRad)
        ' ToPoint = end point
        ' Both points must refer on the same Datum, see ConvDatum routine
        ' Datum = datum of the computation 
        ' Return value: azimuth from P1 to P2

        Dim lConversionFactor As conversionUnitType = GetConversionUnitById(gConversionUnits, Datum.idUnit, "length")
        Dim a As Double = Datum.rMajor * lConversionFactor.scale
        Dim b As Double = Datum.rMinor * lConversionFactor.scale
        Dim fi As Double = (a - b) / a
        Dim g As Double = 1.0 - fi
        Dim u As Double = fi * fi
        Dim y As Double = fi * u
        Dim fi4 As Double = fi * y
        Dim e2 As Double = fi * (2.0 - fi)
        Dim n As Double = e2
        Dim n2 As Double = n * n
        Dim n3 As Double = n2 * n
        Dim n4 As Double = n3 * n
        Dim n5 As Double = n4 * n
        Dim A0 As Double = 1.0 + 0.75 * n + 0.703125 * n2 + 0.68359375 * n3 + 0.67291259765625 * n4 +
                           0.6661834716796875 * n5

        Dim DELT As Double, Azimuth As Double
        Dim ALFA1 As Double = 1.0
        Dim ALFA2 As Double = -0.25 * fi * (1.0 + fi + u)
        Dim ALFA3 As Double = 0.1875 * u * (1.0 + 2.25 * fi)
        Dim ALFA4 As Double = 0.1953125 * y
        Dim BETA1 As Double = y * (1.0 + 2.25 * fi)
        Dim BETA2 As Double = -u * (1.0 + fi + u) / 4.0
        Dim BETA3 As Double = 0.1875 * BETA1
        Dim BETA4 As Double = -0.1953125 * fi4
        Dim ND1 As Double = -BETA2
        Dim ND2 As Double = -0.25 * BETA1
        Dim ND3 As Double = 0.29296875 * fi4
        Dim ND4 As Double = 0.03125 * BETA1
        Dim ND5 As Double = 0.05859375 * fi4
        Dim ND6 As Double = 5.0 * fi4 / 768.0
        ' The longitude difference is wrapped to [-PI, PI), so crossing the antimeridian takes the
        ' short way round.
        Dim ALFA As Double =
                castToAngleRange(ToPoint.Longitude - FromPoint.Longitude)
        ' Points on the same meridian get 0 (north) when the target is north, and PI otherwise,
        ' including equal latitudes.
        If Abs(ALFA) < 0.00000000000005 Then
            getMeridianArcLengthRadians(FromPoint.Latitude, ToPoint.Latitude, Datum)
            Azimuth = IIf(ToPoint.Latitude > FromPoint.Latitude, 0.0, PI)
            Return Azimuth
        End If

        ' Variable preset    
        Dim TGBETA0 As Double = e2 / (1 - e2)
        Dim ALFAL As Double = PI * g

        ' Start computation
        Dim TAU As Double, TAU1 As Double, SINSI As Double, i As Integer
        Dim A1 As Double, U2POL As Double, A2SO4 As Double, A3SO6 As Double, A4SO8 As Double
        Dim SIG1 As Double, D6TG1M As Double
        ' This is the near-antipodal case on the equator: |delta longitude| >= PI * (1 - f) and
        ' both latitudes within 0.007 rad (about 0.4°). The usual iteration does not settle there.
        If Abs(ALFA) >= ALFAL And FromPoint.Latitude < 0.007 And FromPoint.Latitude > -0.007 And
           ToPoint.Latitude < 0.007 And ToPoint.Latitude > -0.007 Then
            Dim COSSIG As Double = (PI - Abs(ALFA)) / (PI * fi)
            Dim SIG As Double = Asin(COSSIG)
            Dim SIG1K As Double
            i = 0
            DELT = Double.MaxValue
            Do While DELT >= 0.0000000000005
                i += 1
                ' More than 8 passes returns 0.0, which cannot be told apart from a true north
                ' azimuth.
                If i > 8 Then
                    Return 0.0
                End If
                D6TG1M = Cos(SIG)
                TAU1 = D6TG1M * D6TG1M
                TAU = ALFA1 + ALFA2 * TAU1 +
                      ALFA3 * TAU1 * TAU1 +
                      ALFA4 * TAU1 * TAU1 * TAU1
                D6TG1M = Asin(COSSIG / TAU)
                SIG1K = SIG
                SIG = D6TG1M
                DELT = Abs(D6TG1M - SIG1K)
            Loop
            ' A negative longitude difference mirrors the angle to 2*PI minus it, so westward
            ' targets get azimuths above PI.
            SIG1 = IIf(ALFA < 0.0#, 2.0 * PI - D6TG1M, D6TG1M)
            SINSI = castToAngleRange(SIG1)
            If SINSI < 0.0# Then
                SINSI += 2.0 * PI
            End If
            D6TG1M = Cos(SIG1)
            U2POL = TGBETA0 * D6TG1M * D6TG1M
            A2SO4 = U2POL * U2POL
            A3SO6 = A2SO4 * U2POL
            A4SO8 = A3SO6 * U2POL
            Dim TAUPOL As Double =
                1.0 + 0.25 * U2POL + 0.046875 * A2SO4 + 0.01953125 * A3SO6 - 0.01068115234375 * A4SO8
            D6TG1M = Sin(SIG1)
            A1 = a * PI * (1 - fi * Abs(D6TG1M) * TAU - TAUPOL * g)
            Return SINSI
        Else
            ' Normal Case
            Dim COSPHI0 As Double = Atan(g * Sin(FromPoint.Latitude) / Cos(FromPoint.Latitude))
            Dim COSPHI2 As Double = Atan(g * Sin(ToPoint.Latitude) / Cos(ToPoint.Latitude))
            Dim SINPHI0 As Double = Sin(COSPHI0)
            Dim Tv As Double = Cos(COSPHI0)
            Dim U2 As Double = Sin(COSPHI2)
            Dim D6 As Double = Cos(COSPHI2)
            Dim omegaint As Double = ALFA
            Dim COS2A As Double
            i = 0
            DELT = Double.MaxValue
            Do While DELT >= 0.00000000000005
                i += 1
                If i > 8 Then
                    Return 0.0
                End If
                A4SO8 = Cos(omegaint)
                A3SO6 = Sin(omegaint)
                Dim COSSIG As Double = SINPHI0 * U2 + Tv * D6 * A4SO8
                A1 = Sqrt(A3SO6 * D6 * A3SO6 * D6 + (U2 * Tv - SINPHI0 * D6 * A4SO8) * (U2 * Tv - SINPHI0 * D6 * A4SO8))
                U2POL = Atan2(A1, COSSIG)
                A2SO4 = Tv * D6 * A3SO6 / A1
                COS2A = 1.0 - A2SO4 * A2SO4
                Dim COS4A As Double = COS2A * COS2A
                Dim COS6A As Double = COS2A * COS4A
                Dim C1 As Double = fi + BETA2 * COS2A + BETA3 * COS4A + BETA4 * COS6A
                Dim C2 As Double = ND1 * COS2A + ND2 * COS4A + ND3 * COS6A
                Dim C3 As Double = ND4 * COS4A + ND5 * COS6A
                Dim C4 As Double = ND6 * COS6A
                Dim pol2 As Double = 0.0
                ' Near the equator the squared cosine is about 0, so this term stays 0 instead of
                ' dividing by almost nothing.
                If COS2A > 0.000000000000005 Then
                    pol2 = -2.0 * SINPHI0 * U2 / COS2A
                End If
                TAU = COSSIG + pol2
                Dim CS2 As Double = 2.0 * TAU * TAU - 1.0
                Dim CS3 As Double = TAU * (4.0 * TAU * TAU - 3.0)
                Dim SIN2S As Double = 2.0 * A1 * COSSIG
                Dim SIN3S As Double = A1 * (3.0 - 4.0 * A1 * A1)
                Dim DELTOM As Double = A2SO4 * (C1 * U2POL + C2 * A1 * TAU + C3 * SIN2S * CS2 + C4 * SIN3S * CS3)
                DELT = Abs(ALFA + DELTOM - omegaint)
                omegaint = ALFA + DELTOM
            Loop
            ' arc length computation
            Dim T2 As Double = TGBETA0 * COS2A
            Dim SIGPL As Double = 1.0 + T2 * (0.25 +
                                              T2 * (-0.046875 +
                                                    T2 * (0.01953125 -
                                                          T2 *
                                                          0.01068115234375)))
            Dim DEL4So6 As Double = T2 * (-0.25 + T2 * (0.0625 + T2 * (-0.029296875 + T2 * 0.01708984375)))
            Dim CO4s8 As Double = T2 * T2 * (-0.0078125 + T2 * (0.005859375 - T2 * 0.0042724609375))
            Dim CO8sl0 As Double = T2 * T2 * T2 * (-0.0006510416666666666 + T2 * 0.0008138020833333334)
            ' Azimuth angle
            Azimuth = IIf(ALFA < 0.0#, 1.5 * PI, PI / 2)
            If Abs(SINPHI0) >= 0.000000000000005 Or
               Abs(U2) >= 0.000000000000005 Then
                ' Atan2 returns the angle whose tangent is OM1OV11, with the quadrant taken from
                ' the signs of both arguments.
                Dim OM1OV11 As Double = A3SO6 * D6 / (U2 * Tv - A4SO8 * SINPHI0 * D6)
                Dim ARG2 As Double = A2SO4 / Tv
                Azimuth = Atan2(ARG2, ARG2 / OM1OV11)
            End If
            ' The result is moved into [0, 2*PI). For example, -PI/4 becomes 7*PI/4.
            Azimuth = castToAngleRange(Azimuth)
            If Azimuth < 0.0# Then
                Azimuth += 2.0 * PI
            End If
            Return Azimuth
        End If
    End Function

    ''' <summary>
    ''' Compute the geographic coordinates of a destination point of given azimuth and arc measured
    ''' from an assigned start point expressed in geographic coordinates.
    ''' This routine is also know as "function DIRECT of Sodano"
    ''' </summary>
    ''' <param name="FromPoint">Start point (GeoCoordRad) [rad]</param>
    ''' <param name="Azimuth">Angle from North [0,2PI) [rad]</param>
    ''' <param name="Distance">Arc length [m]</param>
    ''' <param name="Datum">Datum of computation</param>
    ''' <returns>Destination point (GeoCoordRad) [rad]</returns>
    Public Function ComputeDestination(ByVal FromPoint As GeoCoordRad, ByVal Azimuth As Double, ByVal Distance As Double,
                                       ByVal Datum As datumType) As GeoCoordRad
        ' Compute the geographic coordinates of a destination point of given azimuth and arc measured
        ' from an assigned start point expressed in geographic coordinates.
        ' Input parameters:
        ' FromPoint = start point (GeoCoordRad)
        ' Azimuth = angle from North [0, 2*PI)
        ' Distance = arc length
        ' Datum = datum of the computation
        ' Return value: destination point

        Dim lConversionFactor As conversionUnitType = GetConversionUnitById(gConversionUnits, Datum.idUnit, "length")
        Dim a As Double = Datum.rMajor * lConversionFactor.scale
        Dim b As Double = Datum.rMinor * lConversionFactor.scale
        Dim fi As Double = (a - b) / a
        Dim g As Double = 1 - fi

        Dim U As Double = g * Sin(FromPoint.Latitude) / Cos(FromPoint.Latitude)
        Dim v As Double = Sin(Azimuth)
        Dim u2 As Double = Cos(Azimuth)
        ' COSPSI first holds twice the angle from the equator crossing to the start point on the
        ' auxiliary sphere. When the azimuth is due east or west (cosine exactly 0) it is 0.
        Dim COSPSI As Double = IIf(Not (u2 = 0.0#), Atan2(U, u2) * 2.0, 0.0)
        Dim E As Double = 1 / Sqrt(U * U + 1.0)
        Dim SinU1 As Double = U * E
        Dim SinAlpha As Double = E * v
        Dim H As Double = 1.0 - SinAlpha * SinAlpha
        ' These lines give the series parameter k1 = (sqrt(1 + e'^2 * cos^2 alpha) - 1) /
        ' (sqrt(...) + 1). D then becomes the series factor (1 + k1^2/4) / (1 - k1).
        Dim x As Double = Sqrt((1.0 / g / g - 1.0) * H + 1.0) + 1.0
        x = (x - 2.0) / x
        Dim D As Double = 1.0 - x
        D = (x * x / 4.0 + 1.0) / D
        Dim AL As Double = (0.375 * x * x - 1.0) * x
        ' U is reused as the first estimate of the arc on the auxiliary sphere: distance / (b *
        ' D), where b = g * a.
        U = Distance / g / a / D

        ' init destination values computation
        Dim SA As Double, ca As Double, co As Double, COSSIG As Double
        Dim omegaint As Double = U
        Dim lDelta As Double = Double.MaxValue
        ' The loop repeats until two successive arc values differ by at most 5e-14.
        Do While lDelta > 0.00000000000005
            SA = Sin(omegaint)
            ca = Cos(omegaint)
            ' co is the cosine of twice the arc midpoint, measured from the equator crossing.
            co = Cos(COSPSI + omegaint)
            COSSIG = co * co * 2.0 - 1.0
            D = omegaint
            x = COSSIG * ca
            omegaint = COSSIG + COSSIG - 1.0
            omegaint = (((SA * SA * 4.0 - 3.0) * omegaint * co * AL / 6.0 + x) * AL / 4.0 - co) * SA * AL + U
            lDelta = Abs(omegaint - D)
        Loop

        COSPSI = E * ca * u2 - SinU1 * SA
        D = g * Sqrt(SinAlpha * SinAlpha + COSPSI * COSPSI)
        Dim F As Double = SinU1 * ca + E * SA * u2
        ' Destination point latitude 
        Dim lLatRad As Double = Atan2(F, D)
        ' Destination point longitude
        D = E * ca - SinU1 * SA * u2
        x = Atan2(SA * v, D)
        ' Calculation of differential longitude
        D = ((-3.0 * H + 4.0) * fi + 4.0) * H * fi / 16.0
        F = ((COSSIG * ca * D + co) * SA * D + omegaint) * SinAlpha
        ' The final longitude is the start longitude plus the auxiliary-sphere difference minus
        ' the flattening correction. It is then wrapped by castToAngleRange.
        Dim lLonRad As Double = FromPoint.Longitude + x - (1.0 - D) * F * fi
        ' Projection onto unit sphere [-PI,PI)
        lLonRad = castToAngleRange(lLonRad)
        ' Height is always 0.0, whatever the start point's height.
        Return New GeoCoordRad(lLonRad, lLatRad, 0.0)
    End Function

    ''' <summary>
    ''' Adjust an angle to keep it in [-PI, PI) scale [rad]
    ''' </summary>
    ''' <param name="alpha">Input angle</param>
    ''' <returns>Adjusted angle [rad]</returns>
    Private Function castToAngleRange(alpha As Double) As Double
        ' The result is in [-PI, PI). For example, 3*PI/2 gives -PI/2, PI gives -PI, and -PI stays
        ' -PI.
        Return alpha - 2.0 * PI * Floor(alpha / (2.0 * PI) + 0.5)
    End Function

    ''' <summary>
    ''' Compute the arc of meridian on ellipsoid between two points.
    ''' </summary>
    ''' <param name="P1">Latitude of first point [rad]</param>
    ''' <param name="P2">Latitude of second point [rad]</param>
    ''' <param name="Datum">Datum of reference: according to it the shape of ellipsoid will change</param>
    ''' <returns>Length of the arc of meridian [m]</returns>
    Private Function getMeridianArcLengthRadians(P1 As Double, P2 As Double, Datum As datumType) As Double
        Dim lConversionFactor As conversionUnitType = GetConversionUnitById(gConversionUnits, Datum.idUnit, "length")
        Dim _a As Double = Datum.rMajor * lConversionFactor.scale
        Dim _b As Double = Datum.rMinor * lConversionFactor.scale
        Dim _f As Double = (_a - _b) / _a
        Dim _f2 As Double = _f * _f
        Dim _f3 As Double = _f * _f2
        ' _n here is the squared eccentricity e^2 = f * (2 - f), and the meridian series
        ' coefficients are powers of it.
        Dim _e2 As Double = _f * (2 - _f)
        Dim _n As Double = _e2
        Dim _n2 As Double = _n * _n
        Dim _n3 As Double = _n2 * _n
        Dim _n4 As Double = _n3 * _n
        Dim _n5 As Double = _n4 * _n
        Dim _A0 As Double = 1 + 0.75 * _n + 0.703125 * _n2 + 0.68359375 * _n3 + 0.67291259765625 * _n4 +
                            0.6661834716796875 * _n5
        Dim _A1 As Double = 0.75 * _n + 0.9375 * _n2 + 1.025390625 * _n3 + 1.07666015625 * _n4 +
                            1.1103057861328125 * _n5
        Dim _A2 As Double = 0.234375 * _n2 + 0.41015625 * _n3 + 0.538330078125 * _n4 + 0.63446044921875 * _n5
        Dim _A3 As Double = 0.068359375 * _n3 + 0.15380859375 * _n4 + 0.23792266845703125 * _n5
        Dim _A4 As Double = 0.01922607421875 * _n4 + 0.0528717041015625 * _n5
        Dim _A5 As Double = 0.00528717041015625 * _n5
        ' -----------------
        Dim P1U As Double = Abs(P1) ' arc computed from equator
        Dim P2U As Double = Abs(P2) ' arc computed from equator
        Dim DP12 As Double = P2 - P1 ' delta of lat

        Dim lArcMet As Double
        Dim sum_part As Double
        If P1U > 0.000000000000005 Or P2U <= PI / 2 - 0.000000000000005 Or P2U >= PI / 2 + 0.000000000000005 Then
            sum_part = Sin(P2 * 2) - Sin(P1 * 2)
            lArcMet = Sin(P2 * 4) - Sin(P1 * 4)
            Dim sum_part2 As Double = Sin(P2 * 6) - Sin(P1 * 6)
            Dim sum_part3 As Double = Sin(P2 * 8) - Sin(P1 * 8)
            Dim sum_part4 As Double = Sin(P2 * 10) - Sin(P1 * 10)
            P2U = -sum_part * _A1 / 2 + lArcMet * _A2 / 4 - sum_part2 * _A3 / 6 + sum_part3 * _A4 / 8 -
                  sum_part4 * _A5 / 10
        End If
        P1U = DP12 * _A0
        ' Abs makes the length independent of the order of P1 and P2.
        Return Abs(_a * (1 - _e2) * (P1U + P2U))
    End Function

    Public Function InverseAzimuth(AzimuthRad As Double) As Double
        ' Example: PI/2 gives 3*PI/2 and 3*PI/2 gives PI/2. An input in [0, 2*PI) stays in that
        ' range.
        Return If(AzimuthRad >= PI, AzimuthRad - PI, AzimuthRad + PI)
    End Function

    ''' <summary>
    ''' Convert from pixel coordinates to distances using the current map shift and scrolling
    ''' </summary>
    ''' <param name="ScaleFact">Scale factor of graphic map</param>
    ''' <param name="VectShift">Vectorial shift of the of cartographic origin from the cartesian origin of the vector map (coincident with left bottom corner)</param>
    ''' <param name="VectMapScrollPix">Current scrolling of vector map [pixel] measured from maximum left and top sides of the vector map</param>
    ''' <param name="CartPixel">Pixel coordinates (absolute refers the left and top sides of the VectorPictureBox,
    ''' relative refers to the current scroll set on the R.H.S. of vector map)</param>
    ''' <returns>Cartesian coordinates [m] from Projection origin</returns>
    Public Function PixToDist(ByVal ScaleFact As Double, ByVal VectShift As CartMeters,
                              ByVal VectMapScrollPix As Point, ByVal CartPixel As Point) As CartMeters
        ' Screen Y grows downward and map Y upward, hence the minus sign. Example: scale 2, scroll
        ' (100,50), pixel (10,20) and shift (500,1000) give (-280, 860).
        Dim X As Double = ((CartPixel.X + VectMapScrollPix.X) * ScaleFact) - VectShift.X
        Dim Y As Double = (-(CartPixel.Y + VectMapScrollPix.Y) * ScaleFact) + VectShift.Y
        Return New CartMeters(X, Y, 0.0)
    End Function

    ''' <summary>
    ''' Convert from distances [m] to pixel coordinates using current map shift and scrolling
    ''' </summary>
    ''' <param name="ScaleFact">Scale factor of graphic map</param>
    ''' <param name="VectShift">Vectorial shift of the of cartographic origin from the cartesian origin of the vector map (coincident with left bottom corner)</param>
    ''' <param name="VectMapScrollPix">Current scrolling of vector map [pixel] measured from maximum left and top sides of the vector map</param>
    ''' <param name="PointDist">Input distance coordinates</param>
    ''' <returns>Output pixel coordinate</returns>
    Public Function DistToPix(ByVal ScaleFact As Double, ByVal VectShift As CartMeters,
                              ByVal VectMapScrollPix As Point, ByVal PointDist As CartMeters) As Point
        ' An overflow in CInt, for example from a zero ScaleFact giving an infinite quotient,
        ' yields Point (0,0).
        Try
            ' This is the inverse of PixToDist: (-280 + 500) / 2 - 100 = 10. CInt rounds midpoints
            ' to even.
            Dim lX As Integer = CInt(((PointDist.X + VectShift.X) / ScaleFact) - VectMapScrollPix.X)
            Dim lY As Integer = CInt(((-PointDist.Y + VectShift.Y) / ScaleFact) - VectMapScrollPix.Y)
            Return New Point(lX, lY)
        Catch ex As Exception
            Return New Point
        End Try
    End Function

    ''' <summary>
    ''' Convert from pixel to distances from the cartographic origin taking into account rotation and
    ''' translation from the cartesian origin
    ''' </summary>
    ''' <param name="MousePix">Input pixel coordinates</param>
    ''' <param name="Map">Ancking data of the map</param>
    ''' <returns>Cartesian coordinates [m] from Projection origin</returns>
    Public Function PixToDist(ByVal MousePix As Point, Map As map) As CartMeters
        ' Zoom 1 and no scroll map straight onto the raster image pixels.
        Return PixToDist(1, MousePix, New Point(0, 0), Map)
    End Function

    ''' <summary>
    ''' Convert from pixel to distances from the cartographic origin taking into account rotation and
    ''' translation from the cartesian origin (Map anchoring) and also dealing with the current scrolling of the raster map shape
    ''' </summary>
    ''' <param name="ZoomFact">Zoom factor of rastr map shape</param>
    ''' <param name="MousePix">Pixel input coordinates</param>
    ''' <param name="RastMapScrollPix">Current scrolling of raster map shape from lat and left of RasterPictureBox</param>
    ''' <param name="Map">Anchoring data of the map</param>
    ''' <returns>Cartesian coordinates [m] from Projection origin</returns>
    Public Function PixToDist(ByVal ZoomFact As Double, ByVal MousePix As Point, RastMapScrollPix As Point,
                              Map As map) As CartMeters
        ' Pixels are taken relative to the image centre before the georeference coefficients are
        ' applied.
        Dim x0Pix As Double = ((MousePix.X + RastMapScrollPix.X) / ZoomFact) - (Map.size.width / 2)
        Dim y0Pix As Double = ((MousePix.Y + RastMapScrollPix.Y) / ZoomFact) - (Map.size.height / 2)
        ' Four coefficients describe rotation, uniform scale and translation, with Y mirrored
        ' because image Y points down. Six describe a full affine transform.
        Select Case Map.gref.forCoeffCollection.Count
            Case 4
                Dim X As Double =
                        (Map.gref.forCoeffCollection(0)*x0Pix) + (Map.gref.forCoeffCollection(2)*y0Pix) +
                        Map.gref.forCoeffCollection(1)
                Dim Y As Double =
                        (Map.gref.forCoeffCollection(2)*x0Pix) - (Map.gref.forCoeffCollection(0)*y0Pix) +
                        Map.gref.forCoeffCollection(3)
                Return New CartMeters(X, Y, 0.0)
            Case 6
                Dim X As Double =
                        (Map.gref.forCoeffCollection(0)*x0Pix) + (Map.gref.forCoeffCollection(1)*y0Pix) +
                        Map.gref.forCoeffCollection(2)
                Dim Y As Double =
                        (Map.gref.forCoeffCollection(3)*x0Pix) + (Map.gref.forCoeffCollection(4)*y0Pix) +
                        Map.gref.forCoeffCollection(5)
                Return New CartMeters(X, Y, 0.0)
        End Select
        ' Any other coefficient count returns Nothing.
        Return Nothing
    End Function

    ''' <summary>
    ''' Convert from distances from the cartographic origin to pixel taking into account rotation and
    ''' translation from the cartesian origin
    ''' </summary>
    ''' <param name="PointDist">Input cartesian coordinates from Projection origin [m]</param>
    ''' <param name="Map">Ancking data of the map</param>
    ''' <returns>Output pixel coordinates</returns>
    Public Function DistToPix(ByVal PointDist As CartMeters, Map As map) As Point
        ' Zoom 1 and no scroll give raw raster image pixels.
        Return DistToPix(1, PointDist, New Point(0, 0), Map)
    End Function

    ''' <summary>
    ''' Convert from distances from the cartographic origin (taking into account rotation and
    ''' translation from the cartesian origin) to pixel and dealing with current scrolling of raster map shape 
    ''' </summary>
    ''' <param name="ZoomFact">Zoom factor of raster map shape</param>
    ''' <param name="PointDist">Input cartesian coordinates from Projection origin [m]</param>
    ''' <param name="RastMapScrollPix">Current scrolling of raster map shape from lat and left of RasterPictureBox</param>
    ''' <param name="Map">Anchoring data of the map</param>
    ''' <returns>Output pixel coordinates</returns>
    Public Function DistToPix(ByVal ZoomFact As Double, ByVal PointDist As CartMeters, ByVal RastMapScrollPix As Point,
                              Map As map) As Point
        ' For a coefficient count other than 4 or 6, X and Y stay 0 and the result is the zoomed
        ' image centre minus the scroll.
        Dim X, Y As Double
        Select Case Map.gref.invCoeffCollection.Count
            Case 4
                X = (Map.gref.invCoeffCollection(0)*PointDist.X) + (Map.gref.invCoeffCollection(2)*PointDist.Y) +
                    Map.gref.invCoeffCollection(1)
                Y = (Map.gref.invCoeffCollection(2)*PointDist.X) - (Map.gref.invCoeffCollection(0)*PointDist.Y) +
                    Map.gref.invCoeffCollection(3)
            Case 6
                X = (Map.gref.invCoeffCollection(0)*PointDist.X) + (Map.gref.invCoeffCollection(1)*PointDist.Y) +
                    Map.gref.invCoeffCollection(2)
                Y = (Map.gref.invCoeffCollection(3)*PointDist.X) + (Map.gref.invCoeffCollection(4)*PointDist.Y) +
                    Map.gref.invCoeffCollection(5)
        End Select
        Try
            ' Zoom factor and scrolling
            Dim lX As Integer = CInt((X + Map.size.width/2)*ZoomFact) - RastMapScrollPix.X
            Dim lY As Integer = CInt((Y + Map.size.height/2)*ZoomFact) - RastMapScrollPix.Y
            Return New Point(lX, lY)
        Catch ex As Exception
            Return New Point
        End Try
    End Function

    ''' <summary>
    ''' Convert from OpenStreetMap longitude to X pixel coordinate
    ''' </summary>
    ''' <param name="longitude">Longitude [rad]</param>
    ''' <param name="zoom">Zoom level</param>
    ''' <returns>X pixel coordinate [pixel]</returns>
    Public Function LonToX(ByVal longitude As Double, ByVal zoom As Integer) As Integer
        ' 256 << (zoom - 1) is half the world width of 256 * 2^zoom pixels. At zoom 1, longitude 0
        ' is 256 and PI/2 is 384.
        Dim _c As Double = 256 << (zoom - 1) ' half size of the map [pixel]
        ' Longitude to X
        Return _c + _c * longitude / PI
    End Function

    ''' <summary>
    ''' Convert from OpenStreetMap latitude to Y pixel coordinate
    ''' </summary>
    ''' <param name="latitude">Latitude [rad]</param>
    ''' <param name="zoom">Zoom level</param>
    ''' <returns>Y pixel coordinate [pixel]</returns>
    Public Function LatToY(ByVal latitude As Double, ByVal zoom As Integer) As Integer
        ' This is the Mercator term ln((1 + sin) / (1 - sin)) / 2, so latitude 0 maps to _c. At
        ' ±PI/2 the logarithm is infinite, so latitude must stay strictly inside the poles.
        Dim _c As Double = 256 << (zoom - 1) ' half size of the map [pixel]
        ' Latitude to Y
        Return _c - _c / PI * Log((1.0 + Sin(latitude)) / (1.0 - Sin(latitude))) / 2.0
    End Function

    ''' <summary>
    ''' Divide a comma separated sentence in single words
    ''' </summary>
    Public Function GetWords(sentence As String) As String()
        ' Eventually remove commented part of sentence
        If sentence.IndexOf("*") <> -1 Then
            ' Everything from the first "*" on is dropped. Empty fields are kept, so "A,,B*note"
            ' gives three items.
            sentence = sentence.Substring(0, sentence.IndexOf("*"))
        End If
        Return sentence.Split(New Char() {","c})
    End Function

    ''' <summary>
    ''' Routine to clone and object. Use serialization.
    ''' </summary>
    Public Function ObjectCopy(obj As Object) As Object
        Dim copy As Object
        ' create a new memory stream and a binary formatter
        Dim stream As New System.IO.MemoryStream(5000)
        ' obj and everything it references must be serializable, otherwise Serialize throws. The
        ' Clone context tells custom serializers that this is a copy.
        Dim formatter As New BinaryFormatter(Nothing,
                                             New System.Runtime.Serialization.StreamingContext(
                                                 System.Runtime.Serialization.StreamingContextStates.Clone))
        ' serialize the memory stream
        formatter.Serialize(stream, obj)
        ' rewind the stream after serialization
        stream.Seek(0, System.IO.SeekOrigin.Begin)
        ' deserialize the memory stream to create a copy of the object
        copy = formatter.Deserialize(stream)
        ' close the stream
        stream.Close()
        Return copy
    End Function

    Public Function GetShort(chars As Char(), index As Integer, big As Boolean) As Short
        Dim val As Byte() = New Byte(1) {}
        ' Each char holds one byte: ISO-8859-1 maps bytes 0-255 to chars 0-255 one to one, whatever
        ' the system code page, so Get and Put round-trip and the byte count is 2.
        val = System.Text.Encoding.GetEncoding(28591).GetBytes(chars, index, 2)
        If big Then
            ' BitConverter works little-endian on Windows, so big-endian data is reversed first.
            Array.Reverse(val)
        End If
        Return BitConverter.ToInt16(val, 0)
    End Function

    Public Function GetInteger(chars As Char(), index As Integer, big As Boolean) As Integer
        Dim val As Byte() = New Byte(3) {}
        val = System.Text.Encoding.GetEncoding(28591).GetBytes(chars, index, 4)
        If big Then
            Array.Reverse(val)
        End If
        Return BitConverter.ToInt32(val, 0)
    End Function

    Public Function GetDouble(chars As Char(), index As Integer, big As Boolean) As Double
        Dim val As Byte() = New Byte(7) {}
        val = System.Text.Encoding.GetEncoding(28591).GetBytes(chars, index, 8)
        If big Then
            Array.Reverse(val)
        End If
        Return BitConverter.ToDouble(val, 0)
    End Function

    Public Function PutShort(num As Short, chars As Char(), index As Integer, big As Boolean) As Char()
        Dim val As Byte() = BitConverter.GetBytes(num)
        If big Then
            Array.Reverse(val)
        End If
        ' The bytes overwrite chars from index on. The array is changed in place and also
        ' returned, and it must have room for every byte.
        System.Text.Encoding.GetEncoding(28591).GetChars(val).CopyTo(chars, index)
        Return chars
    End Function

    Public Function PutInteger(num As Integer, chars As Char(), index As Integer, big As Boolean) As Char()
        Dim val As Byte() = BitConverter.GetBytes(num)
        If big Then
            Array.Reverse(val)
        End If
        System.Text.Encoding.GetEncoding(28591).GetChars(val).CopyTo(chars, index)
        Return chars
    End Function

    Public Function PutDouble(num As Double, chars As Char(), index As Integer, big As Boolean) As Char()
        Dim val As Byte() = BitConverter.GetBytes(num)
        If big Then
            Array.Reverse(val)
        End If
        System.Text.Encoding.GetEncoding(28591).GetChars(val).CopyTo(chars, index)
        Return chars
    End Function

    Public Function RgbToColor(rgbValues As Byte()) As Drawing.Color
        ' Alpha is always 255. Only the first three bytes are read.
        Return Drawing.Color.FromArgb(CInt(rgbValues(0)), CInt(rgbValues(1)), CInt(rgbValues(2)))
    End Function

    Public Function ColorToRgb(col As Drawing.Color) As Byte()
        ' Alpha is dropped, so a translucent colour comes back opaque from RgbToColor.
        Return New Byte() {col.R, col.G, col.B}
    End Function

    ''' <summary>
    ''' Convert font from gpxStyleFontType to Drawing.Font
    ''' </summary>
    Public Function GpxStyleToFont(lGpxStyleFont As fontType) As Drawing.Font
        ' The style size is in millimetres. Points are mm * 72 / 25.4, so 3.5 mm gives about 9.92
        ' pt, the unit this Font constructor uses.
        Dim lSize As Single = System.Convert.ToSingle((lGpxStyleFont.size*72)/25.4D)
        Dim lStyle As Drawing.FontStyle = FontStyle.Regular
        If lGpxStyleFont.weight = weightType.bold Then
            lStyle = lStyle Or FontStyle.Bold
        End If
        If lGpxStyleFont.style = styleType.italic Then
            lStyle = lStyle Or FontStyle.Italic
        End If
        ' A named face wins over the generic family.
        If Not lGpxStyleFont.family Is Nothing AndAlso
           Not String.IsNullOrEmpty(lGpxStyleFont.family.face) Then
            Return New Font(lGpxStyleFont.family.face, lSize, lStyle)
        Else
            ' Sans serif is used when the family is missing or its generic value is none of the
            ' three handled.
            Dim lGeneric As System.Drawing.Text.GenericFontFamilies = System.Drawing.Text.GenericFontFamilies.SansSerif
            If Not lGpxStyleFont.family Is Nothing Then
                Select Case lGpxStyleFont.family.generic
                    Case genericFontFamilyType.monospace
                        lGeneric = System.Drawing.Text.GenericFontFamilies.Monospace
                    Case genericFontFamilyType.sans_serif
                        lGeneric = System.Drawing.Text.GenericFontFamilies.SansSerif
                    Case genericFontFamilyType.serif
                        lGeneric = System.Drawing.Text.GenericFontFamilies.Serif
                End Select
            End If
            Return New Font(New FontFamily(lGeneric), lSize, lStyle)
        End If
    End Function

    Public Function FontToGpxStyle(lFont As Drawing.Font) As fontType
        Dim lGpxStyleFont As New fontType
        lGpxStyleFont.family.face = lFont.Name
        ' The generic family is always written as sans serif, whatever the font.
        lGpxStyleFont.family.generic = XsdGpxStyle.genericFontFamilyType.sans_serif
        ' Points are converted back to millimetres: 12 pt gives about 4.233 mm.
        lGpxStyleFont.size = CDec(lFont.SizeInPoints * 25.4F / 72)
        ' Bold and italic are written as enum value 1, and their absence as 0.
        lGpxStyleFont.weight = CType(If((lFont.Style And FontStyle.Bold) = 0, 0, 1), XsdGpxStyle.weightType)
        lGpxStyleFont.style = CType(If((lFont.Style And FontStyle.Italic) = 0, 0, 1), XsdGpxStyle.styleType)
        Return lGpxStyleFont
    End Function

    Public Function PatternToDashStyle(lPattern As String) As System.Drawing.Drawing2D.DashStyle
        Select Case lPattern
            Case "Solid"
                Return Drawing.Drawing2D.DashStyle.Solid
            Case "Dash"
                Return Drawing.Drawing2D.DashStyle.Dash
            Case "Dot"
                Return Drawing.Drawing2D.DashStyle.Dot
            Case "DashDot"
                Return Drawing.Drawing2D.DashStyle.DashDot
            Case "DashDotDot"
                Return Drawing.Drawing2D.DashStyle.DashDotDot
            ' Any other text, including an empty one, gives a solid line.
            Case Else
                Return Drawing.Drawing2D.DashStyle.Solid
        End Select
    End Function

    Public Function TruncateTrim(lString As String, lMaxLen As Integer) As String
        ' In VB, comparing Nothing with "" is True, so a null input also returns "".
        If lString = "" Then
            Return ""
        Else
            ' The string is cut first and then trimmed, so the result can be shorter than lMaxLen.
            ' ("  abc  ", 4) gives "ab".
            Return lString.Substring(0, Math.Min(lString.Length, lMaxLen)).Trim()
        End If
    End Function

    Public Function LeftString(lString As String, lMinLen As Integer) As String
        ' Longer strings are returned whole, not cut. ("ab", 5) gives "ab   ".
        If lString.Length >= lMinLen Then
            Return lString
        Else
            Return lString + New String(" "c, lMinLen - lString.Length)
        End If
    End Function

    Public Function RightString(lString As String, lMinLen As Integer) As String
        If lString.Length >= lMinLen Then
            Return lString
        Else
            ' The padding goes on the left. ("ab", 5) gives "   ab".
            Return New String(" "c, lMinLen - lString.Length) + lString
        End If
    End Function

    ''' <summary>
    ''' Create a random name starting from the name parameter and adding random characters.
    ''' Only characters [a-z] and [0-9] are generated
    ''' </summary>
    ''' <param name="name">Name of the object</param>
    ''' <param name="randomLen">Random characters length to add to the name</param>
    ''' <returns>Random name</returns>
    Public Function GetRandName(name As String, randomLen As Integer) As String
        ' Open random generator for NAME
        Dim lRnd As New RandomKeyGenerator
        lRnd.KeyLetters = "abcdefghijklmnopqrstuvwxyz"
        lRnd.KeyNumbers = "0123456789"
        lRnd.OnlyCapitals = True
        lRnd.KeyChars = randomLen
        ' The name is kept whole, and the random characters are appended after it.
        Return name + lRnd.Generate()
    End Function

    ''' <summary>
    ''' Given a name string limit the length to nameMaxLen and add eventual random characters at the end [a-z] and [0-9] 
    ''' </summary>
    ''' <param name="name">Name of the object</param>
    ''' <param name="nameMaxLen">Maximum length of the name</param>
    ''' <returns>New object name</returns>
    Public Function GetNewName(name As String, nameMaxLen As Integer) As String
        ' Open random generator for NAME
        Dim lRnd As New RandomKeyGenerator
        lRnd.KeyLetters = "abcdefghijklmnopqrstuvwxyz"
        lRnd.KeyNumbers = "0123456789"
        lRnd.OnlyCapitals = True
        Dim lReturnValue As String = name
        ' A name longer than nameMaxLen is only cut and gets no random part. A name of exactly
        ' nameMaxLen goes to the Else branch and is halved.
        If lReturnValue.Length > nameMaxLen Then
            lReturnValue = Mid(lReturnValue, 1, nameMaxLen)
        Else
            ' At most half the limit is kept. CInt rounds the half to even, so 5 gives 2 and 7
            ' gives 4. "ABCDEFGHIJ" with 10 keeps "ABCDE".
            Dim lRealStringLen As Integer = Math.Min(lReturnValue.Length, CInt(nameMaxLen / 2))
            Dim lCoreLabel As String = Mid(lReturnValue, 1, lRealStringLen)
            ' KeyChars gets the remaining length up to nameMaxLen.
            lRnd.KeyChars = nameMaxLen - lRealStringLen
            lReturnValue = lCoreLabel & lRnd.Generate()
        End If
        Return lReturnValue
    End Function
End Module
