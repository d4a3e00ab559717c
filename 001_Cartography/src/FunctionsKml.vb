Imports System.Xml

Public Class FunctionsKml

    ''' <summary>
    ''' Filled from a latlonbox element's north, south, east, west and rotation children; any
    ''' missing child leaves its field at zero.
    ''' </summary>
    Public Structure KmlLatLonBoxType
        Public KmlBoxNorth As Decimal
        Public KmlBoxSouth As Decimal
        Public KmlBoxEast As Decimal
        Public KmlBoxWest As Decimal
        Public KmlBoxRotation As Decimal
    End Structure

    ''' <summary>
    ''' Corners are filled in the order the four coordinate tuples appear: first SW, then SE, NE and
    ''' NW. An altitude stays zero unless its tuple has a third value.
    ''' </summary>
    Public Structure KmlLatLonQuadType
        Public KmlQuadSWLon As Decimal
        Public KmlQuadSWLat As Decimal
        Public KmlQuadSWAlt As Decimal
        Public KmlQuadSELon As Decimal
        Public KmlQuadSELat As Decimal
        Public KmlQuadSEAlt As Decimal
        Public KmlQuadNELon As Decimal
        Public KmlQuadNELat As Decimal
        Public KmlQuadNEAlt As Decimal
        Public KmlQuadNWLon As Decimal
        Public KmlQuadNWLat As Decimal
        Public KmlQuadNWAlt As Decimal
    End Structure

    ''' <summary>
    ''' Text fields keep the raw inner text. Every entry holds both geometries, but only the one
    ''' present in the file gets filled.
    ''' </summary>
    Public Structure KmlGroundOverlayType
        Public KmlName As String
        Public KmlDescription As String
        Public KmlDrawOrder As String
        Public KmlColor As String
        Public KmlIconHref As String
        Public KmlLatLonBox As KmlLatLonBoxType
        Public KmlLatLonQuad As KmlLatLonQuadType
    End Structure

    ''' <summary>
    ''' Set by every latlonbox or latlonquad child processed, so after ReadFile it reflects
    ''' whichever of them came last across all overlays.
    ''' </summary>
    Public Kml22Extensions As Boolean
    Public KmlGroundOverlays() As KmlGroundOverlayType
    ''' <summary>
    ''' Index of the last filled entry. It stays 0 for the first overlay and grows by one for each
    ''' later one. It is never reset, so a second ReadFile appends to the existing array.
    ''' </summary>
    Private mInd As Integer = 0

    Public Sub New(Optional ByVal Filename As String = "")

        If Filename <> "" Then
            ReadFile(Filename)
        End If

    End Sub

    ''' <summary>
    ''' Loads the whole document into memory with XmlDocument; a missing file or malformed XML
    ''' throws before any overlay is added.
    ''' </summary>
    Public Sub ReadFile(ByVal Filename As String)

        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(Filename)

        ' GetElementsByTagName finds GroundOverlay elements at any depth and matches the tag name
        ' case-sensitively.
        Dim listGo As XmlNodeList = xmlDoc.GetElementsByTagName("GroundOverlay")

        If Not IsNothing(listGo) Then
            For Each element As XmlElement In listGo
                'Check elevation constraints
                Dim maxLodPixels As Integer = -1
                ' Region is looked for among the overlay's siblings, not inside the overlay. An
                ' overlay whose parent Folder holds a Region with an integer maxLodPixels is
                ' skipped.
                Dim nodeRegion As XmlNode = element.ParentNode.Item("Region")
                If Not IsNothing(nodeRegion) Then
                    Dim nodeLod As XmlNode = nodeRegion.Item("Lod")
                    If Not IsNothing(nodeLod) Then
                        Dim nodeMaxLodPixels As XmlNode = nodeLod.Item("maxLodPixels")
                        If Not IsNothing(nodeMaxLodPixels) Then
                            Dim valMaxLodPixels As String = nodeMaxLodPixels.InnerText
                            Dim numMaxLodPixels As Integer
                            ' Non-numeric text leaves the sentinel in place, and a literal -1
                            ' equals it, so in both cases the overlay is still read.
                            If Integer.TryParse(valMaxLodPixels, numMaxLodPixels) Then
                                maxLodPixels = CType(nodeMaxLodPixels.InnerText, Integer)
                            End If
                        End If
                    End If
                End If
                'Read groundoverlay element if it has no lod constraints
                If maxLodPixels = -1 Then
                    GroundOverlay(element)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Grows the array by one entry and fills it from the element's direct child elements. Names
    ''' are compared lowercased, and a repeated child overwrites the earlier value.
    ''' </summary>
    Private Sub GroundOverlay(ByVal element As XmlElement)

        If IsNothing(KmlGroundOverlays) Then
            ReDim KmlGroundOverlays(mInd)
        Else
            mInd += 1
            ReDim Preserve KmlGroundOverlays(mInd)
        End If

        ' SelectNodes with an asterisk returns element children only, so text and comment nodes
        ' inside the overlay are ignored.
        For Each elementChild As XmlElement In element.SelectNodes("*")

            If elementChild.Name.ToLower = "name" Then
                KmlGroundOverlays(mInd).KmlName = elementChild.InnerText
            End If

            If elementChild.Name.ToLower = "description" Then
                KmlGroundOverlays(mInd).KmlDescription = elementChild.InnerText
            End If

            If elementChild.Name.ToLower = "draworder" Then
                KmlGroundOverlays(mInd).KmlDrawOrder = elementChild.InnerText
            End If

            If elementChild.Name.ToLower = "color" Then
                KmlGroundOverlays(mInd).KmlColor = elementChild.InnerText
            End If

            ' Without an href child, KmlIconHref stays Nothing.
            If elementChild.Name.ToLower = "icon" _
            AndAlso Not IsNothing(elementChild("href")) Then
                KmlGroundOverlays(mInd).KmlIconHref = elementChild("href").InnerText
            End If

            If elementChild.Name.ToLower = "latlonbox" Then
                Kml22Extensions = False
                If Not IsNothing(elementChild("north")) Then
                    ' Decimal.Parse throws FormatException on text it cannot read. That ends
                    ' ReadFile, and the overlays read so far are kept, including the partly filled
                    ' current one.
                    KmlGroundOverlays(mInd).KmlLatLonBox.KmlBoxNorth = Decimal.Parse(elementChild("north").InnerText, gAppUSCultureInfo)
                End If
                If Not IsNothing(elementChild("south")) Then
                    KmlGroundOverlays(mInd).KmlLatLonBox.KmlBoxSouth = Decimal.Parse(elementChild("south").InnerText, gAppUSCultureInfo)
                End If
                If Not IsNothing(elementChild("east")) Then
                    KmlGroundOverlays(mInd).KmlLatLonBox.KmlBoxEast = Decimal.Parse(elementChild("east").InnerText, gAppUSCultureInfo)
                End If
                If Not IsNothing(elementChild("west")) Then
                    KmlGroundOverlays(mInd).KmlLatLonBox.KmlBoxWest = Decimal.Parse(elementChild("west").InnerText, gAppUSCultureInfo)
                End If
                If Not IsNothing(elementChild("rotation")) Then
                    ' Rotation is parsed as a Double and converted to Decimal on assignment.
                    KmlGroundOverlays(mInd).KmlLatLonBox.KmlBoxRotation = Double.Parse(elementChild("rotation").InnerText, gAppUSCultureInfo)
                End If
            End If

            ' Once lowercased, any prefixed form such as gx:LatLonQuad matches; an unprefixed
            ' LatLonQuad does not.
            If elementChild.Name.ToLower.EndsWith(":latlonquad") Then '2.2 extension
                Kml22Extensions = True
                If Not IsNothing(elementChild("coordinates")) Then
                    ' The Replace calls shrink runs of spaces. Split with an empty separator array
                    ' then splits on any whitespace, and RemoveEmptyEntries drops blanks, so 1,2
                    ' 3,4 followed by a newline and 5,6 7,8 yields four tuples.
                    Dim spaceSeparatedStrings() As String = elementChild("coordinates").InnerText.Trim.Replace("  ", " ").Replace("  ", " ").Replace("  ", " ").Split(New Char() {}, StringSplitOptions.RemoveEmptyEntries)
                    ' Any other tuple count leaves the whole quad unchanged.
                    If spaceSeparatedStrings.Length = 4 Then
                        ' A tuple reads lon,lat or lon,lat,alt. A tuple with one part or four
                        ' parts is skipped, and its corner keeps its previous value.
                        Dim commaSeparatedStrings1() As String = spaceSeparatedStrings(0).Split(CType(",", Char))
                        If commaSeparatedStrings1.Length = 2 Or commaSeparatedStrings1.Length = 3 Then 'Some implementations even include cotes
                            KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadSWLon = Decimal.Parse(commaSeparatedStrings1(0), gAppUSCultureInfo)
                            KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadSWLat = Decimal.Parse(commaSeparatedStrings1(1), gAppUSCultureInfo)
                            If commaSeparatedStrings1.Length = 3 Then
                                KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadSWAlt = Decimal.Parse(commaSeparatedStrings1(2), gAppUSCultureInfo)
                            End If
                        End If
                        Dim commaSeparatedStrings2() As String = spaceSeparatedStrings(1).Split(CType(",", Char))
                        If commaSeparatedStrings2.Length = 2 Or commaSeparatedStrings2.Length = 3 Then 'Some implementations even include cotes
                            KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadSELon = Decimal.Parse(commaSeparatedStrings2(0), gAppUSCultureInfo)
                            KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadSELat = Decimal.Parse(commaSeparatedStrings2(1), gAppUSCultureInfo)
                            If commaSeparatedStrings2.Length = 3 Then
                                KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadSEAlt = Decimal.Parse(commaSeparatedStrings2(2), gAppUSCultureInfo)
                            End If
                        End If
                        Dim commaSeparatedStrings3() As String = spaceSeparatedStrings(2).Split(CType(",", Char))
                        If commaSeparatedStrings3.Length = 2 Or commaSeparatedStrings3.Length = 3 Then 'Some implementations even include cotes
                            KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadNELon = Decimal.Parse(commaSeparatedStrings3(0), gAppUSCultureInfo)
                            KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadNELat = Decimal.Parse(commaSeparatedStrings3(1), gAppUSCultureInfo)
                            If commaSeparatedStrings3.Length = 3 Then
                                KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadNEAlt = Decimal.Parse(commaSeparatedStrings3(2), gAppUSCultureInfo)
                            End If
                        End If
                        Dim commaSeparatedStrings4() As String = spaceSeparatedStrings(3).Split(CType(",", Char))
                        If commaSeparatedStrings4.Length = 2 Or commaSeparatedStrings4.Length = 3 Then 'Some implementations even include cotes
                            KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadNWLon = Decimal.Parse(commaSeparatedStrings4(0), gAppUSCultureInfo)
                            KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadNWLat = Decimal.Parse(commaSeparatedStrings4(1), gAppUSCultureInfo)
                            If commaSeparatedStrings4.Length = 3 Then
                                KmlGroundOverlays(mInd).KmlLatLonQuad.KmlQuadNWAlt = Decimal.Parse(commaSeparatedStrings4(2), gAppUSCultureInfo)
                            End If
                        End If
                    End If
                End If
            End If

        Next

    End Sub

End Class
