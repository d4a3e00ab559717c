' Reads and writes coordinate-system definitions in the bracketed WKT text format, and maps them
' to and from the datum, projection-preset, projection and conversion-unit tables held in App.
' ReadFile fills the public fields mCoordSystem, mDatum and mProjectionPreset. WriteFile builds
' text from those same fields, so ReadFile or direct assignment must come before it. Both
' directions pass through WKTWellFormed, which puts each keyword on its own line and indents it
' four spaces for each open bracket. WKTGetKey finds a dotted path such as PROJCS.GEOGCS.UNIT by
' matching exactly that depth, and returns the values of the matching lines as one flat string
' array.
Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Math

Public Class FunctionsWkt
  ''' <summary>
  ''' Spaces per nesting level. WKTWellFormed indents with it and WKTGetKey divides leading space
  ''' counts by it, so both depend on this single value.
  ''' </summary>
  Private Const cNumSpaceLevel As Integer = 4

  ''' <summary>
  ''' Stays Geographic unless ReadFile finds a PROJCS key. WriteFile picks its output branch from
  ''' it.
  ''' </summary>
  Public mCoordSystem As CoordSystemType
  ''' <summary>
  ''' A copy of a record from App.gDatums. WriteFile uses only its idDatum, to look the full record
  ''' up again.
  ''' </summary>
  Public mDatum As XsdMap.datumType
  ''' <summary>
  ''' Set only for projected files. ReadFile leaves it Nothing when no PROJCS key is present.
  ''' </summary>
  Public mProjectionPreset As XsdMap.projectionPresetType

  Public Enum CoordSystemType
    Geographic = 0
    Projected = 1
  End Enum

  ''' <summary>
  ''' With an empty filename the fields keep their defaults (Geographic, Nothing), so the caller
  ''' must call ReadFile or assign them before WriteFile.
  ''' </summary>
  Sub New(Optional ByVal Filename As String = "")
    If Filename <> "" Then
      Call ReadFile(Filename)
    End If
  End Sub

  ''' <summary>
  ''' Each lookup falls back from an EPSG authority code to a name, then to numeric values, and an
  ''' Exit Sub ends the search at the first hit. A missing required element throws
  ''' UnableParseWktFile naming the key, and an unmatched datum throws WktUnrecognizedDatum.
  ''' </summary>
  Public Sub ReadFile(ByVal Filename As String)
    Dim lWkt As String
    Dim lKey As String
    Dim lValue() As String
    Dim lProjKey As String
    Dim lDatumName As String
    Dim lSpheroid As String
    Dim lRMajor As Double
    Dim lRMinor As Double
    Dim lDx As Double
    Dim lDy As Double
    Dim lDz As Double
    Dim lRx As Double
    Dim lRy As Double
    Dim lRz As Double
    Dim lScale As Double
    Dim lDatum As XsdDatums.datumType

    ' Resets state first so values from an earlier read never carry over into this file's result.
    mCoordSystem = CoordSystemType.Geographic
    mDatum = Nothing
    mProjectionPreset = Nothing
    ' FileMode.Open throws if the file does not exist.
    Using lStream As New FileStream(Filename, FileMode.Open, IO.FileAccess.Read)
      Using lReader As New StreamReader(New StreamReader(lStream).BaseStream, System.Text.Encoding.Default)

        ' Encoding.Default is the system ANSI code page on .NET Framework, UTF-8 under Mono.
        ' WriteFile writes UTF-8 with no byte-order mark; WKT is ASCII, so both read it back.
        lWkt = lReader.ReadToEnd

        'Chek for projection definition
        lProjKey = ""
        ' A single-part key returns the PROJCS line's own values, so a non-Nothing result marks
        ' the file as projected, with lValue(0) holding its quoted name.
        lKey = "PROJCS"
        lValue = WKTGetKey(lWkt, lKey)
        If Not IsNothing(lValue) Then
          Me.mCoordSystem = CoordSystemType.Projected
          ' This prefix makes every later GEOGCS key start under PROJCS, because in projected WKT
          ' the geographic block sits one level deeper.
          lProjKey = "PROJCS."

          'Check if projection preset can be looked up by id or name
          Dim lProjectionPreset As XsdProjectionPresets.projectionPresetType = Nothing
          ' AUTHORITY["EPSG","32648"] directly under PROJCS comes back as {"EPSG","32648"}, so
          ' lValue(1) gives preset id 32648. Deeper AUTHORITY entries are skipped because of their
          ' indentation.
          lKey = "PROJCS.AUTHORITY"
          lValue = WKTGetKey(lWkt, lKey)
          If Not IsNothing(lValue) Then
            lProjectionPreset = FunctionsXml.GetProjectionPresetByIdProjectionPreset(App.gProjectionPresets, CInt(lValue(1)))
          End If
          If IsNothing(lProjectionPreset) Then
            lKey = "PROJCS"
            lValue = WKTGetKey(lWkt, lKey)
            If Not IsNothing(lValue) Then
              lProjectionPreset = FunctionsXml.GetProjectionPresetByName(App.gProjectionPresets, lValue(0))
            End If
          End If

          ' On a preset match the datum comes from the preset's idDatum and the file's GEOGCS
          ' block is never read. Exit Sub still leaves through both Using blocks, which closes the
          ' file.
          If Not IsNothing(lProjectionPreset) Then
            mProjectionPreset = FunctionsMap.CopyProjectionPreset(lProjectionPreset)
            mDatum = FunctionsMap.CopyDatum(FunctionsXml.GetDatumById(App.gDatums, lProjectionPreset.idDatum))
            Exit Sub
          End If

          ' Create a new projection preset
          mProjectionPreset = FunctionsMap.SetProjectionPresetDefault
          Dim lProjection As XsdProjections.projectionType = Nothing
          lKey = "PROJCS.PROJECTION"
          lValue = WKTGetKey(lWkt, lKey)
          If Not IsNothing(lValue) Then
            lProjection = FunctionsXml.GetProjectionByWktProjection(App.gProjections, lValue(0))
          End If
          If IsNothing(lProjection) Then
            ' An unknown projection name is fatal, because idProjection is needed before any
            ' parameter has meaning.
            Throw New Exception(My.Resources.Messages.UnableParseWktFile.Replace("{0}", lKey))
          End If

          mProjectionPreset.projection.name = lProjection.name
          mProjectionPreset.projection.idProjection = lProjection.idProjection

          'Parse remaining projection parameters
          lKey = "PROJCS.PARAMETER"

          ' All PARAMETER lines directly under PROJCS are joined into one array.
          ' PARAMETER["latitude_of_origin",0] and PARAMETER["central_meridian",105] give
          ' {"latitude_of_origin","0","central_meridian","105"}, which is why the loop below steps
          ' by 2.
          lValue = WKTGetKey(lWkt, lKey)
          If Not IsNothing(lValue) Then
            Dim lParameters() As String = lValue
            Dim lAngularUnit As XsdConversionUnits.conversionUnitType = Nothing
            ' The angular unit for angle parameters is resolved by authority code, then name, then
            ' scale value, and falls back to id 9102.
            lKey = "PROJCS.GEOGCS.UNIT.AUTHORITY"
            lValue = WKTGetKey(lWkt, lKey)
            If Not IsNothing(lValue) Then
              lAngularUnit = FunctionsXml.GetConversionUnitById(App.gConversionUnits, CInt(lValue(1)), "angle")
            End If
            If IsNothing(lAngularUnit) Then
              lKey = "PROJCS.GEOGCS.UNIT"
              lValue = WKTGetKey(lWkt, lKey)
              If Not IsNothing(lValue) Then
                lAngularUnit = FunctionsXml.GetConversionUnitByName(App.gConversionUnits, lValue(0), "angle")
              End If
            End If
            If IsNothing(lAngularUnit) Then
              lKey = "PROJCS.GEOGCS.UNIT"
              lValue = WKTGetKey(lWkt, lKey)
              If Not IsNothing(lValue) Then
                lAngularUnit = FunctionsXml.GetConversionUnitByScale(App.gConversionUnits, System.Double.Parse(lValue(1), App.gAppUSCultureInfo), "angle")
              End If
            End If
            If IsNothing(lAngularUnit) Then
              lAngularUnit = FunctionsXml.GetConversionUnitById(App.gConversionUnits, 9102, "angle")
            End If

            ' Names sit at even indexes and values at the next index. Names are lowercased so they
            ' match regardless of case, and names not listed below are ignored.
            For i As Integer = 0 To lParameters.Length - 1 Step 2
              Dim lName As String = lParameters(i).ToLower
              Select Case lName
                Case "longitude_of_center", "central_meridian"
                  ' The raw value is multiplied by the angular unit's scale and the product is
                  ' passed to Functions.RadToDeg. With scale 0.0174532925199433, a
                  ' central_meridian of 105 becomes about 1.8326 before that call.
                  mProjectionPreset.projection.centerLon = Functions.RadToDeg(System.Double.Parse(lParameters(i + 1), App.gAppUSCultureInfo) * lAngularUnit.scale)
                Case "latitude_of_center", "latitude_of_origin"
                  mProjectionPreset.projection.centerLat = Functions.RadToDeg(System.Double.Parse(lParameters(i + 1), App.gAppUSCultureInfo) * lAngularUnit.scale)
                Case "false_easting"
                  ' False easting and northing are stored unscaled, in the file's linear unit.
                  ' That unit is recorded separately in idUnit and unit below.
                  mProjectionPreset.projection.falseEasting = System.Decimal.Parse(lParameters(i + 1), App.gAppUSCultureInfo)
                Case "false_northing"
                  mProjectionPreset.projection.falseNorthing = System.Decimal.Parse(lParameters(i + 1), App.gAppUSCultureInfo)
                Case "scale_factor"
                  ' A single scale factor is applied to both axes.
                  mProjectionPreset.projection.scaleX = System.Decimal.Parse(lParameters(i + 1), App.gAppUSCultureInfo)
                  mProjectionPreset.projection.scaleY = System.Decimal.Parse(lParameters(i + 1), App.gAppUSCultureInfo)
                Case "standard_parallel_1"
                  mProjectionPreset.projection.firstStdLat = Functions.RadToDeg(System.Double.Parse(lParameters(i + 1), App.gAppUSCultureInfo) * lAngularUnit.scale)
                Case "standard_parallel_2"
                  mProjectionPreset.projection.secondStdLat = Functions.RadToDeg(System.Double.Parse(lParameters(i + 1), App.gAppUSCultureInfo) * lAngularUnit.scale)
                Case "azimuth_of_initial_line"
                  mProjectionPreset.projection.centerLineAzimuth = Functions.RadToDeg(System.Double.Parse(lParameters(i + 1), App.gAppUSCultureInfo) * lAngularUnit.scale)
                Case "angle_from_rectified_to_skew_grid"
                  mProjectionPreset.projection.centerLineBearing = Functions.RadToDeg(System.Double.Parse(lParameters(i + 1), App.gAppUSCultureInfo) * lAngularUnit.scale)
              End Select
            Next
          End If

          Dim lLinearUnit As XsdConversionUnits.conversionUnitType = Nothing
          ' The linear unit follows the same authority, name, scale chain under PROJCS.UNIT. The
          ' angular UNIT inside GEOGCS sits one level deeper, so it never matches here.
          lKey = "PROJCS.UNIT.AUTHORITY"
          lValue = WKTGetKey(lWkt, lKey)
          If Not IsNothing(lValue) Then
            lLinearUnit = FunctionsXml.GetConversionUnitById(App.gConversionUnits, CInt(lValue(1)), "length")
          End If
          If IsNothing(lLinearUnit) Then
            lKey = "PROJCS.UNIT"
            lValue = WKTGetKey(lWkt, lKey)
            If Not IsNothing(lValue) Then
              lLinearUnit = FunctionsXml.GetConversionUnitByName(App.gConversionUnits, lValue(0), "length")
            End If
          End If

          If IsNothing(lLinearUnit) Then
            lKey = "PROJCS.UNIT"
            lValue = WKTGetKey(lWkt, lKey)
            If Not IsNothing(lValue) Then
              lLinearUnit = FunctionsXml.GetConversionUnitByScale(App.gConversionUnits, System.Double.Parse(lValue(1), App.gAppUSCultureInfo), "length")
            End If
          End If

          ' Falls back to length unit id 9001 when none of the lookups found a unit.
          If IsNothing(lLinearUnit) Then lLinearUnit = FunctionsXml.GetConversionUnitById(App.gConversionUnits, 9001, "length")
          mProjectionPreset.projection.idUnit = lLinearUnit.idUnit
          mProjectionPreset.projection.unit = lLinearUnit.nick
        Else
          mCoordSystem = CoordSystemType.Geographic
        End If


        'Check for geographic definitions
        'Look for datum by AUTHORITY
        lDatum = Nothing
        ' With lProjKey empty this is GEOGCS.DATUM.AUTHORITY; for projected files it is
        ' PROJCS.GEOGCS.DATUM.AUTHORITY. The second value is the datum id.
        lKey = lProjKey & "GEOGCS.DATUM.AUTHORITY"
        lValue = WKTGetKey(lWkt, lKey)
        If Not IsNothing(lValue) Then
          lDatum = FunctionsXml.GetDatumById(App.gDatums, CInt(lValue(1)))
        End If
        If Not IsNothing(lDatum) Then
          mDatum = FunctionsMap.CopyDatum(lDatum)
          Exit Sub
        End If

        ' Look for datum by Name
        lKey = lProjKey & "GEOGCS.DATUM"
        lValue = WKTGetKey(lWkt, lKey)
        ' The datum name stays empty when DATUM is absent, and is passed on to the value match
        ' below either way.
        lDatumName = ""
        If Not IsNothing(lValue) Then
          lDatumName = lValue(0)
          lDatum = FunctionsXml.GetDatumByName(App.gDatums, lDatumName)
        End If
        If Not IsNothing(lDatum) Then
          mDatum = FunctionsMap.CopyDatum(lDatum)
          Exit Sub
        End If

        'Look for datum by values
        'SPHEROID["WGS84",6378137.0,298.25722356339514]
        lKey = lProjKey & "GEOGCS.DATUM.SPHEROID"
        ' SPHEROID["WGS84",6378137.0,298.25722356339514] yields the name in lValue(0), the major
        ' radius in lValue(1) and the third number in lValue(2). Without a SPHEROID the datum
        ' cannot be matched by values, so the read throws.
        lValue = WKTGetKey(lWkt, lKey)
        If IsNothing(lValue) Then
          Throw New Exception(My.Resources.Messages.UnableParseWktFile.Replace("{0}", lKey))
        End If
        lSpheroid = ""
        lRMajor = 0
        lRMinor = 0
        ' A parse error or a missing value is rethrown as the parse message naming the SPHEROID
        ' key.
        Try
          lSpheroid = lValue(0)
          lRMajor = System.Double.Parse(lValue(1), App.gAppUSCultureInfo)
          lRMinor = System.Double.Parse(lValue(2), App.gAppUSCultureInfo)
        Catch ex As Exception
          Throw New Exception(My.Resources.Messages.UnableParseWktFile.Replace("{0}", lKey))
        End Try
        'TOWGS84["-143","-90","-294","0","0","0","0"]
        lKey = lProjKey & "GEOGCS.DATUM.TOWGS84"
        lValue = WKTGetKey(lWkt, lKey)
        ' TOWGS84 is optional, and all seven shift values default to 0 without it.
        lDx = 0 : lDy = 0 : lDz = 0
        lRx = 0 : lRy = 0 : lRz = 0 : lScale = 0
        If Not IsNothing(lValue) Then
          ' Errors are swallowed, so values parsed before a failure keep their numbers and the
          ' rest stay 0. With TOWGS84["-143","-90","-294"], Dx, Dy and Dz are set and the four
          ' others stay 0 once index 3 is out of range.
          Try
            lDx = System.Double.Parse(lValue(0), App.gAppUSCultureInfo)
            lDy = System.Double.Parse(lValue(1), App.gAppUSCultureInfo)
            lDz = System.Double.Parse(lValue(2), App.gAppUSCultureInfo)
            lRx = System.Double.Parse(lValue(3), App.gAppUSCultureInfo)
            lRy = System.Double.Parse(lValue(4), App.gAppUSCultureInfo)
            lRz = System.Double.Parse(lValue(5), App.gAppUSCultureInfo)
            lScale = System.Double.Parse(lValue(6), App.gAppUSCultureInfo)
          Catch ex As Exception
          End Try
        End If
        ' This is the last resort: a match on the name together with the spheroid and shift
        ' values.
        lDatum = FunctionsXml.GetDatumByValues(App.gDatums, lDatumName, lSpheroid, lRMajor, lRMinor, lDx, lDy, lDz, lRx, lRy, lRz, lScale)
        If Not IsNothing(lDatum) Then
          mDatum = FunctionsMap.CopyDatum(lDatum)
          Exit Sub
        Else
          Throw New Exception(My.Resources.Messages.WktUnrecognizedDatum)
        End If
      End Using
    End Using

  End Sub

  ''' <summary>
  ''' Requires mDatum to be set, and mProjectionPreset as well when mCoordSystem is Projected.
  ''' FileMode.Create overwrites any existing file, and the text is written as UTF-8 without a
  ''' byte-order mark.
  ''' </summary>
  Public Sub WriteFile(ByVal Filename As String)
    Dim lBuffer As String

    Using lStream As New FileStream(Filename, FileMode.Create, FileAccess.Write)
      Using lWriter As New StreamWriter(New StreamWriter(lStream).BaseStream, New System.Text.UTF8Encoding(False))
        lBuffer = ""

        ' Geographic or projected coordsystem
        Select Case Me.mCoordSystem
          Case CoordSystemType.Geographic
            'GEOGCS["WGS 84",
            '  DATUM["WGS_1984",
            '      SPHEROID["WGS84",6378137.0,298.25722356339514],
            '      TOWGS84["-143","-90","-294","0","0","0","0"]],
            '  PRIMEM["Greenwich",0],
            '  UNIT["degree",0.0174532925199433,AUTHORITY["EPSG","9122"]]
            'GEOGCS["WGS84(DD)",
            '    DATUM["WGS84",
            '        SPHEROID["WGS84", 6378137.0, 298.257223563]],
            '    PRIMEM["Greenwich", 0.0],
            '    UNIT["degree", 0.0174532925199433]]
            Dim lGeo As XsdDatums.datumType = FunctionsXml.GetDatumById(App.gDatums, mDatum.idDatum)
            ' An empty CRS name is written as "Unknown".
            lBuffer = "GEOGCS[" & Chr(34) & GetUnkownValue(lGeo.CRS) & Chr(34)
            lBuffer = lBuffer & ",DATUM[" & Chr(34) & lGeo.name & Chr(34)
            ' SPHEROID carries the major radius and the inverse flattening, formatted with the US
            ' culture so the decimal separator is always a dot.
            lBuffer = lBuffer & ",SPHEROID[" & Chr(34) & lGeo.ellipsoid & Chr(34) & "," & lGeo.rMajor.ToString(App.gAppUSCultureInfo) & "," & lGeo.invFlattening.ToString(App.gAppUSCultureInfo)
            ' Each AUTHORITY element is written only when its Specified flag is set. Those codes
            ' are what ReadFile tries first when it reads the file back.
            If lGeo.pidEllipsoidSpecified Then
              lBuffer = lBuffer & ",AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & lGeo.idEllipsoid.ToString & Chr(34) & "]"
            End If
            ' Closes SPHEROID. The next closing bracket, after the optional datum AUTHORITY,
            ' closes DATUM.
            lBuffer = lBuffer & "]"
            If lGeo.pidDatumSpecified Then
              lBuffer = lBuffer & ",AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & lGeo.idDatum.ToString & Chr(34) & "]"
            End If
            lBuffer = lBuffer & "]"
            ' The prime meridian longitude is always written as 0.
            lBuffer = lBuffer & ",PRIMEM[" & Chr(34) & lGeo.primeMeridian & Chr(34) & ",0,AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & lGeo.idPrimeMeridian.ToString & Chr(34) & "]]"
            Dim unit As Double = FunctionsXml.GetConversionUnitById(App.gConversionUnits, 9102, "angle").scale
            ' The angular UNIT is always named degree, with the scale of unit 9102 and authority
            ' code 9122.
            lBuffer = lBuffer & ",UNIT[" & Chr(34) & "degree" & Chr(34) & "," & unit.ToString(App.gAppUSCultureInfo) & ",AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & "9122" & Chr(34) & "]]"
            If lGeo.pidCRSSpecified Then
              lBuffer = lBuffer & ",AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & lGeo.idCRS.ToString & Chr(34) & "]"
            End If
            ' Closes GEOGCS.
            lBuffer = lBuffer & "]"

          Case CoordSystemType.Projected
            '* PROJCS["Transverse Mercator zone 18",
            '*   GEOGCS["WGS 72",
            '*       DATUM["WGS_1972",
            '*           SPHEROID["WGS72",6378135.0,298.26],
            '*           AUTHORITY["EPSG","6322"]],
            '*       AUTHORITY["EPSG","4322"]],
            '*   PROJECTION[Transverse_Mercator],
            '*   PARAMETER["latitude_of_origin",0.0],
            '*   PARAMETER["central_meridian",-75.0],
            '*   PARAMETER["scale_factor",1.0],
            '*   PARAMETER["false_easting",500000.0],
            '*   PARAMETER["false_northing",0.0],
            '*   UNIT["m",1],
            '*   AUTHORITY["EPSG","32418"]]
            '
            'PROJCS[
            '    "WGS 84 / UTM zone 48N",
            '    GEOGCS[
            '        "WGS 84",
            '        DATUM[
            '            "WGS_1984",
            '            SPHEROID[
            '                "WGS84",
            '                6378137,              '( semimajor axis )
            '                298.25722356339514    '( 1/flattening )
            '],AUTHORITY["EPSG","6326"]],
            '        PRIMEM[
            '            "Greenwich",
            '            0
            '        ],
            '        UNIT[
            '            "degree",
            '            0.0174532925199433        '( radians per degree )
            '        ],
            '        AUTHORITY["EPSG","4326"]
            '    ],
            '    PROJECTION["Transverse_Mercator"],
            '    PARAMETER["latitude_of_origin",0],
            '    PARAMETER["central_meridian",105],
            '    PARAMETER["scale_factor",0.9996],
            '    PARAMETER["false_easting",500000],
            '    PARAMETER["false_northing",0],
            '    UNIT[
            '        "metre",
            '        1,
            '        AUTHORITY["EPSG","9001"]
            '    ],
            '    AXIS["Easting",EAST],
            '    AXIS["Northing",NORTH],
            '    AUTHORITY["EPSG","32648"]
            ']]

            'PROJCS["Affine",
            'GEOGCS["WGS 84",
            '    DATUM["WGS_1984",
            '        SPHEROID["WGS84",6378137,298.2572235630016,
            '            AUTHORITY["EPSG","7030"]],
            '        AUTHORITY["EPSG","6326"]],
            '    PRIMEM["Greenwich",0],
            '    UNIT["degree",0.0174532925199433],
            '    AUTHORITY["EPSG","4326"]],
            'UNIT["metre",1,AUTHORITY["EPSG","9001"]],
            'PROJECTION["Affine"],
            'PARAMETER["num_row",3],
            'PARAMETER["num_col",3],
            'PARAMETER["elt_0_0",1],
            'PARAMETER["elt_0_1",0],
            'PARAMETER["elt_0_2",0],
            'PARAMETER["elt_1_0",0],
            'PARAMETER["elt_1_1",1],
            'PARAMETER["elt_1_2",0],
            'PARAMETER["elt_2_0",6459047.5],
            'PARAMETER["elt_2_1",4694959.5],
            'PARAMETER["elt_2_2",1]]

            lBuffer = lBuffer & "PROJCS[" & Chr(34) & GetUnkownValue(mProjectionPreset.name) & Chr(34)
            ' Write Geographic definition
            Dim lGeo As XsdDatums.datumType = FunctionsXml.GetDatumById(App.gDatums, mDatum.idDatum)
            ' The same GEOGCS block as in the geographic branch, nested one bracket deeper inside
            ' PROJCS.
            lBuffer = lBuffer & ",GEOGCS[" & Chr(34) & GetUnkownValue(lGeo.CRS) & Chr(34)
            lBuffer = lBuffer & ",DATUM[" & Chr(34) & lGeo.name & Chr(34)
            lBuffer = lBuffer & ",SPHEROID[" & Chr(34) & lGeo.ellipsoid & Chr(34) & "," & lGeo.rMajor.ToString(App.gAppUSCultureInfo) & "," & lGeo.invFlattening.ToString(App.gAppUSCultureInfo)
            If lGeo.pidEllipsoidSpecified Then
              lBuffer = lBuffer & ",AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & lGeo.idEllipsoid.ToString & Chr(34) & "]"
            End If
            lBuffer = lBuffer & "]"
            If lGeo.pidDatumSpecified Then
              lBuffer = lBuffer & ",AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & lGeo.idDatum.ToString & Chr(34) & "]"
            End If
            lBuffer = lBuffer & "]"
            lBuffer = lBuffer & ",PRIMEM[" & Chr(34) & lGeo.primeMeridian & Chr(34) & ",0,AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & lGeo.idPrimeMeridian.ToString & Chr(34) & "]]"
            Dim unit As Double = FunctionsXml.GetConversionUnitById(App.gConversionUnits, 9102, "angle").scale
            lBuffer = lBuffer & ",UNIT[" & Chr(34) & "degree" & Chr(34) & "," & unit.ToString(App.gAppUSCultureInfo) & ",AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & "9122" & Chr(34) & "]]"
            If lGeo.pidCRSSpecified Then
              lBuffer = lBuffer & ",AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & lGeo.idCRS.ToString & Chr(34) & "]"
            End If
            lBuffer = lBuffer & "]"

            ' Write Projection definition
            Dim lProj As XsdProjections.projectionType = FunctionsXml.GetProjectionById(App.gProjections, mProjectionPreset.projection.idProjection)
            ' ReadFile maps this WKT projection name back through GetProjectionByWktProjection.
            lBuffer = lBuffer & ",PROJECTION[" & Chr(34) & lProj.wktProjection & Chr(34) & "]"
            ' A parameter is written only when the projection definition has both the Specified
            ' flag and the Boolean flag for it. The name comes from the definition's wkt field and
            ' the value from the preset as stored, such as central_meridian 105.
            If lProj.pcenterLatSpecified AndAlso lProj.centerLat Then
              lBuffer = lBuffer & ",PARAMETER[" & Chr(34) & lProj.wktCenterLat & Chr(34) & "," & mProjectionPreset.projection.centerLat.ToString(App.gAppUSCultureInfo) & "]"
            End If
            If lProj.pcenterLonSpecified AndAlso lProj.centerLon Then
              lBuffer = lBuffer & ",PARAMETER[" & Chr(34) & lProj.wktCenterLon & Chr(34) & "," & mProjectionPreset.projection.centerLon.ToString(App.gAppUSCultureInfo) & "]"
            End If
            ' Only scaleY is written. ReadFile copies scale_factor into both axes.
            If lProj.pscaleYSpecified AndAlso lProj.scaleY Then
              lBuffer = lBuffer & ",PARAMETER[" & Chr(34) & lProj.wktScale & Chr(34) & "," & mProjectionPreset.projection.scaleY.ToString(App.gAppUSCultureInfo) & "]"
            End If
            If lProj.pfalseEastingSpecified AndAlso lProj.falseEasting Then
              lBuffer = lBuffer & ",PARAMETER[" & Chr(34) & lProj.wktFalseEasting & Chr(34) & "," & mProjectionPreset.projection.falseEasting.ToString(App.gAppUSCultureInfo) & "]"
            End If
            If lProj.pfalseNorthingSpecified AndAlso lProj.falseNorthing Then
              lBuffer = lBuffer & ",PARAMETER[" & Chr(34) & lProj.wktFalseNorthing & Chr(34) & "," & mProjectionPreset.projection.falseNorthing.ToString(App.gAppUSCultureInfo) & "]"
            End If
            If lProj.pfirstStdLatSpecified AndAlso lProj.firstStdLat Then
              lBuffer = lBuffer & ",PARAMETER[" & Chr(34) & lProj.wktFirstStdLat & Chr(34) & "," & mProjectionPreset.projection.firstStdLat.ToString(App.gAppUSCultureInfo) & "]"
            End If
            If lProj.psecondStdLatSpecified AndAlso lProj.secondStdLat Then
              lBuffer = lBuffer & ",PARAMETER[" & Chr(34) & lProj.wktSecondStdLat & Chr(34) & "," & mProjectionPreset.projection.secondStdLat.ToString(App.gAppUSCultureInfo) & "]"
            End If
            If lProj.pcenterLineAzimuthSpecified AndAlso lProj.centerLineAzimuth Then
              lBuffer = lBuffer & ",PARAMETER[" & Chr(34) & lProj.wktCenterLineAzimuth & Chr(34) & "," & mProjectionPreset.projection.centerLineAzimuth.ToString(App.gAppUSCultureInfo) & "]"
            End If
            If lProj.pcenterLineBearingSpecified AndAlso lProj.centerLineBearing Then
              lBuffer = lBuffer & ",PARAMETER[" & Chr(34) & lProj.wktCenterLineBearing & Chr(34) & "," & mProjectionPreset.projection.centerLineBearing.ToString(App.gAppUSCultureInfo) & "]"
            End If

            ' Write linear definitions
            Dim myunit As XsdConversionUnits.conversionUnitType = FunctionsXml.GetConversionUnitById(App.gConversionUnits, mProjectionPreset.projection.idUnit, "length")
            ' The linear UNIT takes its name, scale and authority code from the unit record for
            ' the preset's idUnit.
            lBuffer = lBuffer & ",UNIT[" & Chr(34) & myunit.name & Chr(34) & "," & myunit.scale.ToString(App.gAppUSCultureInfo) & ",AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & myunit.idUnit.ToString & Chr(34) & "]]"
            ' Axes are always written as Easting/EAST and Northing/NORTH.
            lBuffer = lBuffer & ",AXIS[" & Chr(34) & "Easting" & Chr(34) & ",EAST]"
            lBuffer = lBuffer & ",AXIS[" & Chr(34) & "Northing" & Chr(34) & ",NORTH]"

            ' Write projection preset id
            If Not IsNothing(mProjectionPreset) AndAlso mProjectionPreset.pidProjectionPresetSpecified Then
              Dim lPreset As XsdProjectionPresets.projectionPresetType = FunctionsXml.GetProjectionPresetByIdProjectionPreset(App.gProjectionPresets, mProjectionPreset.idProjectionPreset)
              If Not IsNothing(lPreset) Then
                If lPreset.pidProjectionPresetSpecified Then
                  lBuffer = lBuffer & ",AUTHORITY[" & Chr(34) & "EPSG" & Chr(34) & "," & Chr(34) & lPreset.idProjectionPreset.ToString & Chr(34) & "]"
                End If
              End If
            End If
            ' Closes PROJCS.
            lBuffer = lBuffer & "]"
        End Select

        ' Reformats the single-line buffer into indented lines before writing.
        lBuffer = WKTWellFormed(lBuffer)
        lWriter.Write(lBuffer)
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' In Visual Basic, Nothing compares equal to "", so a null value also becomes "Unknown".
  ''' </summary>
  Private Function GetUnkownValue(ByVal value As String) As String
    If value = "" Then Return "Unknown"
    Return value
  End Function

  ''' <summary>
  ''' Converts a nesting level to its indentation string, for example level 2 to 8 spaces.
  ''' </summary>
  Private Function GetIndent(ByVal level As Integer) As String
    If level <= 0 Then
      Return ""
    End If
    Return New String(CChar(" "), level * cNumSpaceLevel)
  End Function

  ''' <summary>
  ''' Removes CR and LF, then collapses runs of spaces, including those inside quoted names.
  ''' </summary>
  Public Function WKTOneLine(ByVal lWkt As String) As String
    Dim lWktString As String
    lWktString = lWkt.Replace(ControlChars.Cr, "")
    lWktString = lWktString.Replace(ControlChars.Lf, "")
    Dim lHasDoubleSpace As Boolean = True
    ' The loop is needed because one Replace pass only halves a run: 8 spaces become 4, then 2,
    ' then 1.
    While lHasDoubleSpace
      lWktString = lWktString.Replace("  ", " ")
      lHasDoubleSpace = (lWktString.IndexOf("  ") > -1)
    End While
    Return lWktString
  End Function

  Public Function WKTWellFormed(ByVal lWkt As String) As String
    Dim lLevel As Integer = 0
    Dim lStringArray() As Char
    Dim lStringBuffer As New Text.StringBuilder

    ' Flattening first removes any earlier indentation, so text that is already formatted comes
    ' out with the same layout again.
    lWkt = WKTOneLine(lWkt)

    ' Puts a CRLF before each listed keyword. PROJCS is not in the list, so it stays at the very
    ' start. Each Replace matches the keyword text wherever it occurs.
    lWkt = lWkt.Replace("GEOGCS", vbCrLf & "GEOGCS")
    lWkt = lWkt.Replace("DATUM", vbCrLf & "DATUM")
    lWkt = lWkt.Replace("SPHEROID", vbCrLf & "SPHEROID")
    lWkt = lWkt.Replace("AUTHORITY", vbCrLf & "AUTHORITY")
    lWkt = lWkt.Replace("PRIMEM", vbCrLf & "PRIMEM")
    lWkt = lWkt.Replace("UNIT", vbCrLf & "UNIT")
    lWkt = lWkt.Replace("PROJECTION", vbCrLf & "PROJECTION")
    lWkt = lWkt.Replace("PARAMETER", vbCrLf & "PARAMETER")
    lWkt = lWkt.Replace("AXIS", vbCrLf & "AXIS")

    lStringArray = lWkt.ToCharArray
    ' After each LF, the indent added equals the number of brackets still open. In
    ' PROJCS["x",GEOGCS["y",DATUM[, GEOGCS gets 4 spaces and DATUM gets 8.
    For i As Integer = 0 To lStringArray.Length - 1
      lStringBuffer.Append(lStringArray(i))
      If lStringArray(i) = CChar("[") Then
        lLevel += 1
      End If
      If lStringArray(i) = CChar("]") Then
        lLevel -= 1
      End If
      If lStringArray(i) = vbLf Then
        lStringBuffer.Append(GetIndent(lLevel))
      End If
    Next
    ' Removes only a CRLF at the very start, which appears when the text begins with a listed
    ' keyword such as GEOGCS.
    Return System.Text.RegularExpressions.Regex.Replace(lStringBuffer.ToString, "^\r\n", "")
  End Function

  ''' <summary>
  ''' Returns Nothing for an empty key, a first key that is not found, or no line matching at the
  ''' target depth. The input is reformatted on each call, so raw file text can be passed in.
  ''' </summary>
  Public Function WKTGetKey(ByVal lWkt As String, ByVal lKey As String) As String()
    If lKey = "" Then                                       ' empty string
      Return Nothing
    End If
    lWkt = WKTWellFormed(lWkt)                                        ' clean up string
    Dim lKeyArray() As String = lKey.Split(CChar("."))
    'firts key in array
    Dim lPos As Integer = lWkt.ToUpper.IndexOf(lKeyArray(0).ToUpper)
    If lPos = -1 Then
      Return Nothing
    End If
    'count indent level
    Dim lLevel As Integer = 0
    Dim lPosEol As Integer
    For i As Integer = lPos - 1 To 0 Step -1
      If lWkt.Substring(i, 1) = " " Then
        lLevel += 1
      Else
        Exit For
      End If
    Next
    ' For example, 4 leading spaces give level 1.
    lLevel = CInt(lLevel / cNumSpaceLevel)
    'skip the parent levels
    For i As Integer = 1 To lKeyArray.Length - 2
      If lPos <= lWkt.Length Then
        lPos = lWkt.ToUpper.IndexOf(GetIndent(lLevel + i) & lKeyArray(i).ToUpper, lPos)
        If lPos = -1 Then
          Return Nothing
        End If
        Dim lIsSubLevel As Boolean = False
        ' A match is at the exact depth only when the character before it is the line start rather
        ' than a space. A space there means the line is deeper, so the search moves to the next
        ' line and decrementing i retries the same key.
        If lPos = 0 _
        OrElse lWkt.Substring(lPos - 1, 1) <> " " Then
          lIsSubLevel = True
        End If

        ' find the end of current line
        lPosEol = lWkt.IndexOf(ControlChars.Cr, lPos)
        If lPosEol = -1 Then
          lPosEol = lWkt.Length - 1
        End If
        ' Adding 2 skips the CR and LF, landing on the start of the next line.
        lPos = lPosEol + 2

        If lIsSubLevel = False Then
          'Try again from pos
          i -= 1
        End If
      End If
    Next

    Dim lString As String = ""
    'now we should be at right level
    While True
      ' The last key is searched repeatedly so that sibling lines with the same key are all
      ' collected.
      Dim i As Integer = lKeyArray.Length - 1
      ' if string is over parent node
      If lPos > lWkt.Length Then
        Exit While
      End If
      lPos = lWkt.ToUpper.IndexOf(GetIndent(lLevel + i) & lKeyArray(i).ToUpper, lPos)
      If lPos = -1 Then
        Exit While
      End If
      Dim lIsSubLevel As Boolean = False
      If lPos = 0 _
      OrElse lWkt.Substring(lPos - 1, 1) <> " " Then
        lIsSubLevel = True
      End If

      ' find the end of current line
      lPosEol = lWkt.IndexOf(ControlChars.Cr, lPos)
      If lPosEol = -1 Then
        lPosEol = lWkt.Length - 1
      End If

      If lIsSubLevel = True Then
        Dim lStr As String
        ' The line `    PARAMETER["central_meridian",105],` becomes `["central_meridian",105],`
        ' once the key is cut off, and then `central_meridian,105` after the bracket, comma and
        ' quote trimming.
        lStr = lWkt.Substring(lPos, lPosEol - lPos)
        lStr = lStr.Trim()
        lStr = lStr.Substring(lKeyArray(UBound(lKeyArray)).Length)
        lStr = lStr.Trim(CChar("["))
        lStr = lStr.TrimEnd(CChar(","))
        lStr = lStr.TrimEnd(CChar("]"))
        lStr = lStr.Replace(Chr(34), "")
        ' Values from successive matching lines are joined with commas into a single list.
        lString &= IIf(lString = "", "", ",") & lStr
      End If

      ' find the start of next line
      lPos = lPosEol + 2

      ' check keys at same level
      If lIsSubLevel = True Then
        ' The next line's leading spaces are counted. Collection goes on only while that line sits
        ' at the target depth; any other depth means the branch has ended.
        Dim lPosSpace As Integer = 0
        For j As Integer = lPos To lWkt.Length - 1
          If lWkt.Substring(j, 1) = " " Then
            lPosSpace += 1
          Else
            Exit For
          End If
        Next
        Dim lIndent As String = New String(" "c, lPosSpace)
        Dim lIndentTarget As String = GetIndent(lLevel + lKeyArray.Length - 1)
        If lIndent <> lIndentTarget Then
          'out of current branch
          Exit While
        End If
      End If

    End While

    If lString = "" Then
      Return Nothing
    End If

    ' Splits the joined values at every comma, so each line contributes one element per value it
    ' holds.
    Return lString.Split(CChar(","))

  End Function

End Class
