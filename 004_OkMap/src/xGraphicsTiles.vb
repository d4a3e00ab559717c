' Declares two Friend value types used as data holders. One pairs a map document with its loaded
' image. The other describes a tile by its bitmap, pixel size, four corners in both GeoCoordRad
' and CartMeters form, rotation, X and Y scale, and pixel position.
Option Explicit On
Option Strict On

Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports ImgFreeimage
Imports Cartography
Imports OzfDecodedImage

Friend Structure MapAndImage
    Friend lMap As Cartography.XsdMap.map
    Friend lMapImage As ImgFreeimage.ImgFreeimage
End Structure

''' <summary>
''' As a Structure, assigning a Tile copies every field, but lImage is a Bitmap reference, so the
''' copies share one image.
''' </summary>
Friend Structure Tile
    Public lImage As Bitmap
    Public lPixWidth As Integer
    Public lPixHeight As Integer
    Public lGeoCoordRadNW As FunctionsCoord.GeoCoordRad
    Public lGeoCoordRadNE As FunctionsCoord.GeoCoordRad
    Public lGeoCoordRadSE As FunctionsCoord.GeoCoordRad
    Public lGeoCoordRadSW As FunctionsCoord.GeoCoordRad
    Public lCartMetersNW As FunctionsCoord.CartMeters
    Public lCartMetersNE As FunctionsCoord.CartMeters
    Public lCartMetersSE As FunctionsCoord.CartMeters
    Public lCartMetersSW As FunctionsCoord.CartMeters
    Public lRotation As Double
    Public lScaleX As Double
    Public lScaleY As Double
    Public lPixX As Integer
    Public lPixY As Integer
End Structure
