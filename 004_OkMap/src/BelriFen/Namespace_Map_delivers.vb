Option Strict On

Imports System.Drawing
Imports Cartography

Namespace BelriFen

    ''' <summary>
    ''' Dim fields in a Structure are Public. Copies of this structure share the same three Double
    ''' arrays, which stay Nothing until assigned.
    ''' </summary>
    Friend Structure GeoTiffTagsType 'http://www.remotesensing.org/geotiff/spec/geotiffhome.html
        '
        ' Tag 34735 TIFFTAG_GEOKEYDIRECTORY
        '
        Dim lVersion As UInt16
        Dim lRevision As UInt16
        Dim lMinorVersion As UInt16
        Dim lKeysCount As UInt16 ' elementi che formano le chiavi Geo
        '
        ' Tag 33550 TIFFTAG_GEOPIXELSCALE
        '
        Dim lGeoPixelScale() As Double ' 3 valori Double che formano la Chiave Scala
        '
        ' Tag 33922 TIFFTAG_GEOTIEPOINTS
        '
        Dim lGeoTiePoints() As Double ' 6 valori Double che formano la Chiave TiePoints che permette di orientare nel modo reale una immagine
        '
        ' Tag 34264 TIFFTAG_GEOTRANSFORMATIONMATRIX
        '
        Dim lGeoTransformationMatrix() As Double   ' 16 valori Double che formano la Chiave TransformationMatrix che permette di orientare nel modo reale una immagine
        '
        ' Tag 1024 e complessivamente le chiavi geo necessarie alla costruzione di un GeoTiff
        '
        Dim lGTModelTypeGeoKey As Object           'Short 1 per immagini proiettate o 2 per immagini geografiche
        ''' <summary>
        ''' The geo keys are typed Object so an absent key can stay Nothing and a present one can
        ''' hold a Short, Double or String. Under Option Strict, reading them needs an explicit
        ''' conversion.
        ''' </summary>
        Dim lGTRasterTypeGeoKey As Object          'Short 1 per immagini raster Area o 2 per immagini tipo Pixel
        Dim lGTCitationGeoKey As Object            'ASCII
        '
        Dim lGeographicTypeGeoKey As Object        'Short
        Dim lGeogCitationGeoKey As Object          'ASCII
        Dim lGeogGeodeticDatumGeoKey As Object     'Short
        Dim lGeogPrimeMeridianGeoKey As Object     'Short
        Dim lGeogLinearUnitsGeoKey As Object       'Short
        Dim lGeogLinearUnitSizeGeoKey As Object    'Double
        Dim lGeogAngularUnitsGeoKey As Object      'Short
        Dim lGeogAngularUnitSizeGeoKey As Object   'Double
        Dim lGeogEllipsoidGeoKey As Object         'Short
        Dim lGeogSemiMajorAxisGeoKey As Object     'Double
        Dim lGeogSemiMinorAxisGeoKey As Object     'Double
        Dim lGeogInvFlatteningGeoKey As Object     'Double
        Dim lGeogAzimuthUnitsGeoKey As Object      'Short
        Dim lGeogPrimeMeridianLongGeoKey As Object 'Double
        '
        Dim lProjectedCSTypeGeoKey As Object       'Short
        Dim lPCSCitationGeoKey As Object           'ASCII
        Dim lProjectionGeoKey As Object            'Short
        Dim lProjCoordTransGeoKey As Object        'Short
        Dim lProjLinearUnitsGeoKey As Object       'Short
        Dim lProjLinearUnitSizeGeoKey As Object    'Double
        Dim lProjStdParallel1GeoKey As Object      'Double
        Dim lProjStdParallel2GeoKey As Object      'Double
        Dim lProjNatOriginLongGeoKey As Object     'Double
        Dim lProjNatOriginLatGeoKey As Object      'Double
        Dim lProjFalseEastingGeoKey As Object      'Double
        Dim lProjFalseNorthingGeoKey As Object     'Double
        Dim lProjFalseOriginLongGeoKey As Object   'Double
        Dim lProjFalseOriginLatGeoKey As Object    'Double
        Dim lProjFalseOriginEastingGeoKey As Object 'Double
        Dim lProjFalseOriginNorthingGeoKey As Object 'Double
        Dim lProjCenterLongGeoKey As Object        'Double
        Dim lProjCenterLatGeoKey As Object         'Double
        Dim lProjCenterEastingGeoKey As Object     'Double
        Dim lProjCenterNorthingGeoKey As Object    'Double
        Dim lProjScaleAtNatOriginGeoKey As Object  'Double
        Dim lProjScaleAtCenterGeoKey As Object     'Double
        Dim lProjAzimuthAngleGeoKey As Object      'Double
        Dim lProjStraightVertPoleLongGeoKey As Object 'Double
        '
        Dim lVerticalCSTypeGeoKey As Object        'Short
        Dim lVerticalCitationGeoKey As Object      'ASCII
        Dim lVerticalDatumGeoKey As Object         'Short
        Dim lVerticalUnitsGeoKey As Object         'Short
    End Structure

    ''' <summary>
    ''' One GeoKey entry holds the key ID and its value boxed as Object, which is Nothing until set.
    ''' </summary>
    Friend Structure GeoKeyTagType  ' H tags
        Dim lID As UInt16
        Dim lValue As Object
        '
    End Structure
   
    ''' <summary>
    ''' Copying a Tile copies only the reference in lImage, so every copy shares one Bitmap.
    ''' Disposing it through one copy disposes it for all.
    ''' </summary>
    Friend Structure Tile
        Dim lImage As Bitmap
        Dim lPixWidth As Integer
        Dim lPixHeight As Integer
        ''' <summary>
        ''' Each corner is held both as GeoCoordRad and as CartMeters. Nothing here keeps the two
        ''' sets in step when one changes.
        ''' </summary>
        Dim lGeoCoordRadNW As Cartography.FunctionsCoord.GeoCoordRad
        Dim lGeoCoordRadNE As Cartography.FunctionsCoord.GeoCoordRad
        Dim lGeoCoordRadSE As Cartography.FunctionsCoord.GeoCoordRad
        Dim lGeoCoordRadSW As Cartography.FunctionsCoord.GeoCoordRad
        Dim lCartMetersNW As Cartography.FunctionsCoord.CartMeters
        Dim lCartMetersNE As Cartography.FunctionsCoord.CartMeters
        Dim lCartMetersSE As Cartography.FunctionsCoord.CartMeters
        Dim lCartMetersSW As Cartography.FunctionsCoord.CartMeters
        Dim lRotation As Double
        ''' <summary>
        ''' For example, a 256-pixel-wide image with lScaleX 0.5 spans 128 meters.
        ''' </summary>
        Dim lScaleX As Double 'pixel*scala = metri
        Dim lScaleY As Double 'pixel*scala = metri
        ''' <summary>
        ''' Being relative to the centre, these offsets can be negative.
        ''' </summary>
        Dim lPixX As Integer 'pixel rispetto al centro
        Dim lPixY As Integer 'pixel rispetto al centro
    End Structure

End Namespace
