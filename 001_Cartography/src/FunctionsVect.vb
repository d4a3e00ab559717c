''' <summary>
''' Helpers for the vector layer of a map: loose icons and comments, plus themes that hold points,
''' multipoints, polylines, polygons and pies. SetVectBounds rebuilds the cached bounding boxes at
''' map, theme and item level from the current coordinates. VectConvertDatumProj rewrites every
''' coordinate in place and then calls SetVectBounds, so any code that moves coordinates has to
''' refresh bounds the same way. The selection helpers scan the selected flags and return small
''' index records whose fields stay -1 when nothing matches, and GetVectSelectedBounds boxes only
''' the selected items. The remaining functions find themes by name case-insensitively, build unique
''' theme names and short shapefile base names, count items, and define the shapefile type codes and
''' header layout.
''' </summary>
Public Module FunctionsVect


    ''' <summary>
    ''' Name of a temporary dBASE table. Friend makes it visible to the whole assembly, while the
    ''' extensions below are private to this module.
    ''' </summary>
    Friend Const cFileTempDbf As String = "temp.dbf"
    ''' <summary>
    ''' File extensions of the three files that make up one shapefile set: geometry, index and
    ''' attribute table.
    ''' </summary>
    Private Const cExtShp As String = ".shp"
    Private Const cExtDbf As String = ".dbf"
    Private Const cExtShx As String = ".shx"
    ''' <summary>
    ''' The program's own geometry kinds, numbered 0 to 3. The numbering differs from the shapefile
    ''' codes in ShapeType, so a value of one enum must not be cast directly to the other.
    ''' </summary>
    Public Enum OkMapShapeType As Integer
        Point = 0
        Multipoint = 1
        Polyline = 2
        Polygon = 3
    End Enum
    ''' <summary>
    ''' Shape type codes as stored in a shapefile. The codes follow a pattern: the Z variant of a
    ''' base type is that code plus 10, and the M variant is that code plus 20, so Point 1 gives
    ''' PointZ 11 and PointM 21.
    ''' </summary>
    Public Enum ShapeType As Integer
        NullShape = 0
        Point = 1            'A Point consists of a pair of double-precision coordinates.
        PolyLine = 3         'A PolyLine is an ordered set of vertices that consists of one or more parts. A part is a connected sequence of two or more points. Parts may or may not be connected to one another. Parts may or may not intersect one another.
        Polygon = 5          'A polygon consists of one or more rings. A ring is a connected sequence of four or more points that form a closed, non-self-intersecting loop. A polygon may contain multiple outer rings. The order of vertices or orientation for a ring indicates which side of the ring is the interior of the polygon. The neighborhood to the right of an observer walking along the ring in vertex order is the neighborhood inside the polygon. Vertices of rings defining holes in polygons are in a counterclockwise direction. Vertices for a single, ringed polygon are, therefore, always in clockwise order. The rings of a polygon are referred to as its parts.
        MultiPoint = 8       'A MultiPoint represents a set of points.
        PointZ = 11          'A PointZ consists of three coordinate values and an optional measure.
        ''' <summary>
        ''' The Z variants of the line, polygon and multipoint types add a third coordinate to each
        ''' vertex, and the M variants further down add only a measure.
        ''' </summary>
        PolyLineZ = 13
        PolygonZ = 15
        MultiPointZ = 18
        PointM = 21
        PolyLineM = 23
        PolygonM = 25
        MultiPointM = 28
        MultiPatch = 31      'A MultiPatch consists of a set of surface patches that represent the outer surface of a 3D object.
    End Enum
    ''' <summary>
    ''' In-memory copy of a shapefile main header. The fields follow the header order: file code,
    ''' file length, version, shape type, then the x/y bounding box followed by the z and measure
    ''' ranges.
    ''' </summary>
    Public Structure ShpHeaderType
        Public fileCode As Integer
        Public fileLength As Integer
        Public version As Integer
        ''' <summary>
        ''' Typed as ShapeType, so a raw integer read from a file maps to the enum above; a code not
        ''' listed there still converts, but it matches no named member.
        ''' </summary>
        Public shapeType As ShapeType
        ''' <summary>
        ''' The bounding box of all shapes in the file; the z and m ranges below apply to Z and M
        ''' types.
        ''' </summary>
        Public xMin As Double
        Public yMin As Double
        Public xMax As Double
        Public yMax As Double
        Public zMin As Double
        Public zMax As Double
        Public mMin As Double
        Public mMax As Double
    End Structure
    ''' <summary>
    ''' Builds a new theme with the given description and with both shapes and labels visible. Every
    ''' member not set here keeps the default of the generated type.
    ''' </summary>
    Public Function SetThemeDefault(ByVal themeDesc As String) As XsdMap.themeType
        ' Only desc, shapevis and labelvis are set. The point, line, polygon and pie collections
        ' that other methods in this module iterate are not created here.
        Return New XsdMap.themeType With {.desc = themeDesc, .shapevis = True, .labelvis = True}
    End Function
    ''' <summary>
    ''' Returns field-name mappings with every name set to an empty string rather than Nothing, so
    ''' callers can read and concatenate them without null checks.
    ''' </summary>
    Public Function SetShapeFieldTopDefault() As FieldAttribTopType
        Return New FieldAttribTopType With {.nameField = "", .type1Field = "", .type2Field = "", .type3Field = "", .eleField = ""}
    End Function
    ''' <summary>
    ''' Same as above for the single label field used by map themes.
    ''' </summary>
    Public Function SetShapeFieldMapDefault() As FieldAttribMapType
        Return New FieldAttribMapType With {.labelField = ""}
    End Function
    ''' <summary>
    ''' Recomputes the cached bounds of the whole vector layer, of each theme and of each
    ''' multipoint, polyline and polygon from their point coordinates. Each box starts at inverted
    ''' sentinels (max = Decimal.MinValue, min = Decimal.MaxValue), so the first point compared
    ''' replaces both ends. Any box that still holds a sentinel afterwards had no points and is set
    ''' to Nothing. Icons and comments widen only the map box. Theme points, shapes and pies widen
    ''' both their theme box and the map box.
    ''' </summary>
    Public Sub SetVectBounds(ByRef map As XsdMap.map)
        ' Inverted starting values. Without them, a fixed start such as zero would wrongly pull
        ' every box toward the origin.
        map.vect.bounds.maxx = Decimal.MinValue
        map.vect.bounds.minx = Decimal.MaxValue
        map.vect.bounds.maxy = Decimal.MinValue
        map.vect.bounds.miny = Decimal.MaxValue
        ' Icons and comments belong to no theme, so they affect only map.vect.bounds. Example: one
        ' icon at (10, 20) and no other items gives minx = maxx = 10 and miny = maxy = 20.
        For ii = 0 To map.vect.iconCollection.Count - 1
            If map.vect.iconCollection(ii).x > map.vect.bounds.maxx Then map.vect.bounds.maxx = map.vect.iconCollection(ii).x
            If map.vect.iconCollection(ii).x < map.vect.bounds.minx Then map.vect.bounds.minx = map.vect.iconCollection(ii).x
            If map.vect.iconCollection(ii).Y > map.vect.bounds.maxy Then map.vect.bounds.maxy = map.vect.iconCollection(ii).Y
            If map.vect.iconCollection(ii).Y < map.vect.bounds.miny Then map.vect.bounds.miny = map.vect.iconCollection(ii).Y
        Next
        For ii = 0 To map.vect.commentCollection.Count - 1
            If map.vect.commentCollection(ii).x > map.vect.bounds.maxx Then map.vect.bounds.maxx = map.vect.commentCollection(ii).x
            If map.vect.commentCollection(ii).x < map.vect.bounds.minx Then map.vect.bounds.minx = map.vect.commentCollection(ii).x
            If map.vect.commentCollection(ii).Y > map.vect.bounds.maxy Then map.vect.bounds.maxy = map.vect.commentCollection(ii).Y
            If map.vect.commentCollection(ii).Y < map.vect.bounds.miny Then map.vect.bounds.miny = map.vect.commentCollection(ii).Y
        Next
        ' Each theme box is reset before its items are scanned, so stale values from an earlier
        ' call cannot survive.
        For it = 0 To map.vect.themeCollection.Count - 1
            map.vect.themeCollection(it).bounds.maxx = Decimal.MinValue
            map.vect.themeCollection(it).bounds.minx = Decimal.MaxValue
            map.vect.themeCollection(it).bounds.maxy = Decimal.MinValue
            map.vect.themeCollection(it).bounds.miny = Decimal.MaxValue
            ' A plain point has no box of its own. It updates the theme box (first four tests) and
            ' the map box (last four tests).
            For ip = 0 To map.vect.themeCollection(it).pointsCollection.Count - 1
                If map.vect.themeCollection(it).pointsCollection(ip).x > map.vect.themeCollection(it).bounds.maxx Then map.vect.themeCollection(it).bounds.maxx = map.vect.themeCollection(it).pointsCollection(ip).x
                If map.vect.themeCollection(it).pointsCollection(ip).x < map.vect.themeCollection(it).bounds.minx Then map.vect.themeCollection(it).bounds.minx = map.vect.themeCollection(it).pointsCollection(ip).x
                If map.vect.themeCollection(it).pointsCollection(ip).Y > map.vect.themeCollection(it).bounds.maxy Then map.vect.themeCollection(it).bounds.maxy = map.vect.themeCollection(it).pointsCollection(ip).Y
                If map.vect.themeCollection(it).pointsCollection(ip).Y < map.vect.themeCollection(it).bounds.miny Then map.vect.themeCollection(it).bounds.miny = map.vect.themeCollection(it).pointsCollection(ip).Y
                If map.vect.themeCollection(it).pointsCollection(ip).x > map.vect.bounds.maxx Then map.vect.bounds.maxx = map.vect.themeCollection(it).pointsCollection(ip).x
                If map.vect.themeCollection(it).pointsCollection(ip).x < map.vect.bounds.minx Then map.vect.bounds.minx = map.vect.themeCollection(it).pointsCollection(ip).x
                If map.vect.themeCollection(it).pointsCollection(ip).Y > map.vect.bounds.maxy Then map.vect.bounds.maxy = map.vect.themeCollection(it).pointsCollection(ip).Y
                If map.vect.themeCollection(it).pointsCollection(ip).Y < map.vect.bounds.miny Then map.vect.bounds.miny = map.vect.themeCollection(it).pointsCollection(ip).Y
            Next
            ' Each multipoint gets its own box. Each of its points widens three boxes at once: the
            ' multipoint, its theme and the map.
            For iu = 0 To map.vect.themeCollection(it).multiPointsCollection.Count - 1
                map.vect.themeCollection(it).multiPointsCollection(iu).bounds.maxx = Decimal.MinValue
                map.vect.themeCollection(it).multiPointsCollection(iu).bounds.minx = Decimal.MaxValue
                map.vect.themeCollection(it).multiPointsCollection(iu).bounds.maxy = Decimal.MinValue
                map.vect.themeCollection(it).multiPointsCollection(iu).bounds.miny = Decimal.MaxValue
                ' Example: points (5, 30) and (15, 25) give the multipoint box x 5 to 15 and y 25
                ' to 30, and the theme and map boxes grow to contain that range.
                For ip = 0 To map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection.Count - 1
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x > map.vect.themeCollection(it).multiPointsCollection(iu).bounds.maxx Then map.vect.themeCollection(it).multiPointsCollection(iu).bounds.maxx = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x < map.vect.themeCollection(it).multiPointsCollection(iu).bounds.minx Then map.vect.themeCollection(it).multiPointsCollection(iu).bounds.minx = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y > map.vect.themeCollection(it).multiPointsCollection(iu).bounds.maxy Then map.vect.themeCollection(it).multiPointsCollection(iu).bounds.maxy = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y < map.vect.themeCollection(it).multiPointsCollection(iu).bounds.miny Then map.vect.themeCollection(it).multiPointsCollection(iu).bounds.miny = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x > map.vect.themeCollection(it).bounds.maxx Then map.vect.themeCollection(it).bounds.maxx = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x < map.vect.themeCollection(it).bounds.minx Then map.vect.themeCollection(it).bounds.minx = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y > map.vect.themeCollection(it).bounds.maxy Then map.vect.themeCollection(it).bounds.maxy = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y < map.vect.themeCollection(it).bounds.miny Then map.vect.themeCollection(it).bounds.miny = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x > map.vect.bounds.maxx Then map.vect.bounds.maxx = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x < map.vect.bounds.minx Then map.vect.bounds.minx = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y > map.vect.bounds.maxy Then map.vect.bounds.maxy = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y
                    If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y < map.vect.bounds.miny Then map.vect.bounds.miny = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y
                Next
                ' A multipoint with no points leaves its box at the sentinels and gets Nothing
                ' instead. Or evaluates all four tests, but any one sentinel is enough to mark the
                ' box empty.
                If map.vect.themeCollection(it).multiPointsCollection(iu).bounds.maxx = Decimal.MinValue Or map.vect.themeCollection(it).multiPointsCollection(iu).bounds.minx = Decimal.MaxValue Or map.vect.themeCollection(it).multiPointsCollection(iu).bounds.maxy = Decimal.MinValue Or map.vect.themeCollection(it).multiPointsCollection(iu).bounds.miny = Decimal.MaxValue Then map.vect.themeCollection(it).multiPointsCollection(iu).bounds = Nothing
            Next
            ' All parts of a polyline are flattened into one box. Part boundaries do not matter
            ' for bounds, so the part and point loops simply nest.
            For iu = 0 To map.vect.themeCollection(it).polyLinesCollection.Count - 1
                map.vect.themeCollection(it).polyLinesCollection(iu).bounds.maxx = Decimal.MinValue
                map.vect.themeCollection(it).polyLinesCollection(iu).bounds.minx = Decimal.MaxValue
                map.vect.themeCollection(it).polyLinesCollection(iu).bounds.maxy = Decimal.MinValue
                map.vect.themeCollection(it).polyLinesCollection(iu).bounds.miny = Decimal.MaxValue
                For iv = 0 To map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection.Count - 1
                    For ip = 0 To map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection.Count - 1
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x > map.vect.themeCollection(it).polyLinesCollection(iu).bounds.maxx Then map.vect.themeCollection(it).polyLinesCollection(iu).bounds.maxx = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x < map.vect.themeCollection(it).polyLinesCollection(iu).bounds.minx Then map.vect.themeCollection(it).polyLinesCollection(iu).bounds.minx = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y > map.vect.themeCollection(it).polyLinesCollection(iu).bounds.maxy Then map.vect.themeCollection(it).polyLinesCollection(iu).bounds.maxy = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y < map.vect.themeCollection(it).polyLinesCollection(iu).bounds.miny Then map.vect.themeCollection(it).polyLinesCollection(iu).bounds.miny = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x > map.vect.themeCollection(it).bounds.maxx Then map.vect.themeCollection(it).bounds.maxx = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x < map.vect.themeCollection(it).bounds.minx Then map.vect.themeCollection(it).bounds.minx = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y > map.vect.themeCollection(it).bounds.maxy Then map.vect.themeCollection(it).bounds.maxy = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y < map.vect.themeCollection(it).bounds.miny Then map.vect.themeCollection(it).bounds.miny = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x > map.vect.bounds.maxx Then map.vect.bounds.maxx = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x < map.vect.bounds.minx Then map.vect.bounds.minx = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y > map.vect.bounds.maxy Then map.vect.bounds.maxy = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y < map.vect.bounds.miny Then map.vect.bounds.miny = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                    Next
                Next
                ' An empty polyline, or one whose parts are all empty, gets no box (Nothing), the
                ' same as an empty multipoint.
                If map.vect.themeCollection(it).polyLinesCollection(iu).bounds.maxx = Decimal.MinValue Or map.vect.themeCollection(it).polyLinesCollection(iu).bounds.minx = Decimal.MaxValue Or map.vect.themeCollection(it).polyLinesCollection(iu).bounds.maxy = Decimal.MinValue Or map.vect.themeCollection(it).polyLinesCollection(iu).bounds.miny = Decimal.MaxValue Then map.vect.themeCollection(it).polyLinesCollection(iu).bounds = Nothing
            Next
            ' Polygons are handled exactly like polylines: every point of every ring widens the
            ' polygon, theme and map boxes.
            For iu = 0 To map.vect.themeCollection(it).polygonsCollection.Count - 1
                map.vect.themeCollection(it).polygonsCollection(iu).bounds.maxx = Decimal.MinValue
                map.vect.themeCollection(it).polygonsCollection(iu).bounds.minx = Decimal.MaxValue
                map.vect.themeCollection(it).polygonsCollection(iu).bounds.maxy = Decimal.MinValue
                map.vect.themeCollection(it).polygonsCollection(iu).bounds.miny = Decimal.MaxValue
                For iv = 0 To map.vect.themeCollection(it).polygonsCollection(iu).partsCollection.Count - 1
                    For ip = 0 To map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection.Count - 1
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x > map.vect.themeCollection(it).polygonsCollection(iu).bounds.maxx Then map.vect.themeCollection(it).polygonsCollection(iu).bounds.maxx = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x < map.vect.themeCollection(it).polygonsCollection(iu).bounds.minx Then map.vect.themeCollection(it).polygonsCollection(iu).bounds.minx = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y > map.vect.themeCollection(it).polygonsCollection(iu).bounds.maxy Then map.vect.themeCollection(it).polygonsCollection(iu).bounds.maxy = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y < map.vect.themeCollection(it).polygonsCollection(iu).bounds.miny Then map.vect.themeCollection(it).polygonsCollection(iu).bounds.miny = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x > map.vect.themeCollection(it).bounds.maxx Then map.vect.themeCollection(it).bounds.maxx = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x < map.vect.themeCollection(it).bounds.minx Then map.vect.themeCollection(it).bounds.minx = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y > map.vect.themeCollection(it).bounds.maxy Then map.vect.themeCollection(it).bounds.maxy = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y < map.vect.themeCollection(it).bounds.miny Then map.vect.themeCollection(it).bounds.miny = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x > map.vect.bounds.maxx Then map.vect.bounds.maxx = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x < map.vect.bounds.minx Then map.vect.bounds.minx = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y > map.vect.bounds.maxy Then map.vect.bounds.maxy = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y < map.vect.bounds.miny Then map.vect.bounds.miny = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                    Next
                Next
                ' A polygon without any points ends with Nothing as its box.
                If map.vect.themeCollection(it).polygonsCollection(iu).bounds.maxx = Decimal.MinValue Or map.vect.themeCollection(it).polygonsCollection(iu).bounds.minx = Decimal.MaxValue Or map.vect.themeCollection(it).polygonsCollection(iu).bounds.maxy = Decimal.MinValue Or map.vect.themeCollection(it).polygonsCollection(iu).bounds.miny = Decimal.MaxValue Then map.vect.themeCollection(it).polygonsCollection(iu).bounds = Nothing
            Next
            ' A pie is a circle around point with radius ray, so it widens the boxes by ray on
            ' every side. Example: center (100, 200) with ray 10 stretches the theme and map boxes
            ' to at least x 90 to 110 and y 190 to 210. Pies keep no box of their own.
            For ip = 0 To map.vect.themeCollection(it).piesCollection.Count - 1
                If map.vect.themeCollection(it).piesCollection(ip).point.x + map.vect.themeCollection(it).piesCollection(ip).ray > map.vect.themeCollection(it).bounds.maxx Then map.vect.themeCollection(it).bounds.maxx = map.vect.themeCollection(it).piesCollection(ip).point.x + map.vect.themeCollection(it).piesCollection(ip).ray
                If map.vect.themeCollection(it).piesCollection(ip).point.x - map.vect.themeCollection(it).piesCollection(ip).ray < map.vect.themeCollection(it).bounds.minx Then map.vect.themeCollection(it).bounds.minx = map.vect.themeCollection(it).piesCollection(ip).point.x - map.vect.themeCollection(it).piesCollection(ip).ray
                If map.vect.themeCollection(it).piesCollection(ip).point.Y + map.vect.themeCollection(it).piesCollection(ip).ray > map.vect.themeCollection(it).bounds.maxy Then map.vect.themeCollection(it).bounds.maxy = map.vect.themeCollection(it).piesCollection(ip).point.Y + map.vect.themeCollection(it).piesCollection(ip).ray
                If map.vect.themeCollection(it).piesCollection(ip).point.Y - map.vect.themeCollection(it).piesCollection(ip).ray < map.vect.themeCollection(it).bounds.miny Then map.vect.themeCollection(it).bounds.miny = map.vect.themeCollection(it).piesCollection(ip).point.Y - map.vect.themeCollection(it).piesCollection(ip).ray
                If map.vect.themeCollection(it).piesCollection(ip).point.x + map.vect.themeCollection(it).piesCollection(ip).ray > map.vect.bounds.maxx Then map.vect.bounds.maxx = map.vect.themeCollection(it).piesCollection(ip).point.x + map.vect.themeCollection(it).piesCollection(ip).ray
                If map.vect.themeCollection(it).piesCollection(ip).point.x - map.vect.themeCollection(it).piesCollection(ip).ray < map.vect.bounds.minx Then map.vect.bounds.minx = map.vect.themeCollection(it).piesCollection(ip).point.x - map.vect.themeCollection(it).piesCollection(ip).ray
                If map.vect.themeCollection(it).piesCollection(ip).point.Y + map.vect.themeCollection(it).piesCollection(ip).ray > map.vect.bounds.maxy Then map.vect.bounds.maxy = map.vect.themeCollection(it).piesCollection(ip).point.Y + map.vect.themeCollection(it).piesCollection(ip).ray
                If map.vect.themeCollection(it).piesCollection(ip).point.Y - map.vect.themeCollection(it).piesCollection(ip).ray < map.vect.bounds.miny Then map.vect.bounds.miny = map.vect.themeCollection(it).piesCollection(ip).point.Y - map.vect.themeCollection(it).piesCollection(ip).ray
            Next
            ' A theme with no points, shapes or pies gets Nothing as its box. Its empty shapes do
            ' not count, because their boxes were never merged.
            If map.vect.themeCollection(it).bounds.maxx = Decimal.MinValue Or map.vect.themeCollection(it).bounds.minx = Decimal.MaxValue Or map.vect.themeCollection(it).bounds.maxy = Decimal.MinValue Or map.vect.themeCollection(it).bounds.miny = Decimal.MaxValue Then map.vect.themeCollection(it).bounds = Nothing
        Next
        ' The map box becomes Nothing only when there are no icons, comments or theme content at
        ' all; a single item is enough to produce a box of zero size.
        If map.vect.bounds.maxx = Decimal.MinValue Or map.vect.bounds.minx = Decimal.MaxValue Or map.vect.bounds.maxy = Decimal.MinValue Or map.vect.bounds.miny = Decimal.MaxValue Then map.vect.bounds = Nothing
    End Sub
    ''' <summary>
    ''' Returns the box around the selected items only, or Nothing when nothing is selected. It
    ''' reads the map and never writes it, so the cached bounds from SetVectBounds are left
    ''' untouched even though map is passed ByRef.
    ''' </summary>
    Public Function GetVectSelectedBounds(ByRef map As XsdMap.map) As XsdMap.vboundsType
        ' Same inverted sentinels as in SetVectBounds, held in a local box so no stored bounds are
        ' changed.
        Dim boundsSelected As XsdMap.vboundsType = New XsdMap.vboundsType With {.maxx = Decimal.MinValue, .minx = Decimal.MaxValue, .maxy = Decimal.MinValue, .miny = Decimal.MaxValue}
        ' Icons, comments and theme points count when their own selected flag is set.
        For ii = 0 To map.vect.iconCollection.Count - 1
            If map.vect.iconCollection(ii).selected = True Then
                If map.vect.iconCollection(ii).x > boundsSelected.maxx Then boundsSelected.maxx = map.vect.iconCollection(ii).x
                If map.vect.iconCollection(ii).x < boundsSelected.minx Then boundsSelected.minx = map.vect.iconCollection(ii).x
                If map.vect.iconCollection(ii).Y > boundsSelected.maxy Then boundsSelected.maxy = map.vect.iconCollection(ii).Y
                If map.vect.iconCollection(ii).Y < boundsSelected.miny Then boundsSelected.miny = map.vect.iconCollection(ii).Y
            End If
        Next
        For ii = 0 To map.vect.commentCollection.Count - 1
            If map.vect.commentCollection(ii).selected = True Then
                If map.vect.commentCollection(ii).x > boundsSelected.maxx Then boundsSelected.maxx = map.vect.commentCollection(ii).x
                If map.vect.commentCollection(ii).x < boundsSelected.minx Then boundsSelected.minx = map.vect.commentCollection(ii).x
                If map.vect.commentCollection(ii).Y > boundsSelected.maxy Then boundsSelected.maxy = map.vect.commentCollection(ii).Y
                If map.vect.commentCollection(ii).Y < boundsSelected.miny Then boundsSelected.miny = map.vect.commentCollection(ii).Y
            End If
        Next
        For it = 0 To map.vect.themeCollection.Count - 1
            For ip = 0 To map.vect.themeCollection(it).pointsCollection.Count - 1
                If map.vect.themeCollection(it).pointsCollection(ip).selected = True Then
                    If map.vect.themeCollection(it).pointsCollection(ip).x > boundsSelected.maxx Then boundsSelected.maxx = map.vect.themeCollection(it).pointsCollection(ip).x
                    If map.vect.themeCollection(it).pointsCollection(ip).x < boundsSelected.minx Then boundsSelected.minx = map.vect.themeCollection(it).pointsCollection(ip).x
                    If map.vect.themeCollection(it).pointsCollection(ip).Y > boundsSelected.maxy Then boundsSelected.maxy = map.vect.themeCollection(it).pointsCollection(ip).Y
                    If map.vect.themeCollection(it).pointsCollection(ip).Y < boundsSelected.miny Then boundsSelected.miny = map.vect.themeCollection(it).pointsCollection(ip).Y
                End If
            Next
            ' For multipoints, polylines and polygons the owner's selected flag is tested inside
            ' the point loop. A selected shape therefore adds all of its points, and the selected
            ' flags of individual points are ignored here.
            For iu = 0 To map.vect.themeCollection(it).multiPointsCollection.Count - 1
                For ip = 0 To map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection.Count - 1
                    If map.vect.themeCollection(it).multiPointsCollection(iu).selected = True Then
                        If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x > boundsSelected.maxx Then boundsSelected.maxx = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x
                        If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x < boundsSelected.minx Then boundsSelected.minx = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x
                        If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y > boundsSelected.maxy Then boundsSelected.maxy = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y
                        If map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y < boundsSelected.miny Then boundsSelected.miny = map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y
                    End If
                Next
            Next
            ' Every point of every part of a selected polyline widens the box; parts are not
            ' selected separately.
            For iu = 0 To map.vect.themeCollection(it).polyLinesCollection.Count - 1
                For iv = 0 To map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection.Count - 1
                    For ip = 0 To map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection.Count - 1
                        If map.vect.themeCollection(it).polyLinesCollection(iu).selected = True Then
                            If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x > boundsSelected.maxx Then boundsSelected.maxx = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x
                            If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x < boundsSelected.minx Then boundsSelected.minx = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x
                            If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y > boundsSelected.maxy Then boundsSelected.maxy = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                            If map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y < boundsSelected.miny Then boundsSelected.miny = map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        End If
                    Next
                Next
            Next
            ' Polygons follow the polyline rule: when the polygon is selected, all points of all
            ' its rings count.
            For iu = 0 To map.vect.themeCollection(it).polygonsCollection.Count - 1
                For iv = 0 To map.vect.themeCollection(it).polygonsCollection(iu).partsCollection.Count - 1
                    For ip = 0 To map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection.Count - 1
                        If map.vect.themeCollection(it).polygonsCollection(iu).selected = True Then
                            If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x > boundsSelected.maxx Then boundsSelected.maxx = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x
                            If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x < boundsSelected.minx Then boundsSelected.minx = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x
                            If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y > boundsSelected.maxy Then boundsSelected.maxy = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                            If map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y < boundsSelected.miny Then boundsSelected.miny = map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y
                        End If
                    Next
                Next
            Next
            ' A selected pie adds its full circle, center plus and minus ray on each axis,
            ' matching what SetVectBounds does for pies.
            For ip = 0 To map.vect.themeCollection(it).piesCollection.Count - 1
                If map.vect.themeCollection(it).piesCollection(ip).selected = True Then
                    If map.vect.themeCollection(it).piesCollection(ip).point.x + map.vect.themeCollection(it).piesCollection(ip).ray > boundsSelected.maxx Then boundsSelected.maxx = map.vect.themeCollection(it).piesCollection(ip).point.x + map.vect.themeCollection(it).piesCollection(ip).ray
                    If map.vect.themeCollection(it).piesCollection(ip).point.x - map.vect.themeCollection(it).piesCollection(ip).ray < boundsSelected.minx Then boundsSelected.minx = map.vect.themeCollection(it).piesCollection(ip).point.x - map.vect.themeCollection(it).piesCollection(ip).ray
                    If map.vect.themeCollection(it).piesCollection(ip).point.Y + map.vect.themeCollection(it).piesCollection(ip).ray > boundsSelected.maxy Then boundsSelected.maxy = map.vect.themeCollection(it).piesCollection(ip).point.Y + map.vect.themeCollection(it).piesCollection(ip).ray
                    If map.vect.themeCollection(it).piesCollection(ip).point.Y - map.vect.themeCollection(it).piesCollection(ip).ray < boundsSelected.miny Then boundsSelected.miny = map.vect.themeCollection(it).piesCollection(ip).point.Y - map.vect.themeCollection(it).piesCollection(ip).ray
                End If
            Next
        Next
        ' If no selected item was found, the sentinels remain and the result is Nothing. Callers
        ' must check for Nothing before using the box.
        If boundsSelected.maxx = Decimal.MinValue Or boundsSelected.minx = Decimal.MaxValue Or boundsSelected.maxy = Decimal.MinValue Or boundsSelected.miny = Decimal.MaxValue Then boundsSelected = Nothing
        Return boundsSelected
    End Function
    ''' <summary>
    ''' Moves every vector coordinate from the old datum and projection to the new ones in place,
    ''' then rebuilds all bounds. Each x/y pair goes through three steps: inverse projection to
    ''' geographic radians on the old datum, datum conversion, and forward projection on the new
    ''' datum. A point is overwritten only when both the datum conversion and the forward projection
    ''' return a value, so a failed point keeps its old coordinates.
    ''' </summary>
    Public Sub VectConvertDatumProj(ByRef map As XsdMap.map, datumOld As XsdDatums.datumType, projectionOld As XsdMap.projectionType, datumNew As XsdDatums.datumType, projectionNew As XsdMap.projectionType)
        ' A map without a vector layer has nothing to convert and its bounds are left as they are.
        If IsNothing(map.vect) Then Exit Sub
        ' If the datum id and the projection are both unchanged, every transform would be the
        ' identity, so the whole pass and the bounds rebuild are skipped. And evaluates both
        ' sides, so IsSameProjection is always called here.
        If datumOld.idDatum = datumNew.idDatum And FunctionsMap.IsSameProjection(projectionOld, projectionNew) Then Exit Sub
        ' These three variables are reused for every point in all the loops below; no value
        ' carries over from one point to the next.
        Dim cartMeters As FunctionsCoord.CartMeters
        Dim geoCoordRad As FunctionsCoord.GeoCoordRad
        Dim cartMeters2 As FunctionsCoord.CartMeters
        For ii = 0 To map.vect.iconCollection.Count - 1
            ' Height is passed as 0.0 because the vector items store only x and y.
            cartMeters = New FunctionsCoord.CartMeters(map.vect.iconCollection(ii).x, map.vect.iconCollection(ii).Y, 0.0)
            geoCoordRad = cartMeters.ProjectionInverse(datumOld, projectionOld)
            ' The geographic result of the inverse projection is converted to the new datum before
            ' the forward projection, which expects coordinates on datumNew.
            geoCoordRad = Functions.ConvDatum(geoCoordRad, datumOld, datumNew)
            ' Both Nothing checks guard the assignment. If either one fails, the x and y of this
            ' item stay in the old system while the others move to the new one.
            If Not IsNothing(geoCoordRad) Then
                cartMeters2 = geoCoordRad.ProjectionForward(datumNew, projectionNew)
                If Not IsNothing(cartMeters2) Then
                    map.vect.iconCollection(ii).x = cartMeters2.X
                    map.vect.iconCollection(ii).Y = cartMeters2.Y
                End If
            End If
        Next
        ' Comments are converted exactly like icons.
        For ii = 0 To map.vect.commentCollection.Count - 1
            cartMeters = New FunctionsCoord.CartMeters(map.vect.commentCollection(ii).x, map.vect.commentCollection(ii).Y, 0.0)
            geoCoordRad = cartMeters.ProjectionInverse(datumOld, projectionOld)
            geoCoordRad = Functions.ConvDatum(geoCoordRad, datumOld, datumNew)
            If Not IsNothing(geoCoordRad) Then
                cartMeters2 = geoCoordRad.ProjectionForward(datumNew, projectionNew)
                If Not IsNothing(cartMeters2) Then
                    map.vect.commentCollection(ii).x = cartMeters2.X
                    map.vect.commentCollection(ii).Y = cartMeters2.Y
                End If
            End If
        Next
        ' Within each theme, points, multipoint vertices, polyline and polygon vertices and pie
        ' centers are converted one point at a time, in the same three steps as above.
        For it = 0 To map.vect.themeCollection.Count - 1
            For ip = 0 To map.vect.themeCollection(it).pointsCollection.Count - 1
                cartMeters = New FunctionsCoord.CartMeters(map.vect.themeCollection(it).pointsCollection(ip).x, map.vect.themeCollection(it).pointsCollection(ip).Y, 0.0)
                geoCoordRad = cartMeters.ProjectionInverse(datumOld, projectionOld)
                geoCoordRad = Functions.ConvDatum(geoCoordRad, datumOld, datumNew)
                If Not IsNothing(geoCoordRad) Then
                    cartMeters2 = geoCoordRad.ProjectionForward(datumNew, projectionNew)
                    If Not IsNothing(cartMeters2) Then
                        map.vect.themeCollection(it).pointsCollection(ip).x = cartMeters2.X
                        map.vect.themeCollection(it).pointsCollection(ip).Y = cartMeters2.Y
                    End If
                End If
            Next
            ' Multipoint vertices are converted one by one; the multipoint's own box is not
            ' touched here, since SetVectBounds rebuilds it at the end.
            For iu = 0 To map.vect.themeCollection(it).multiPointsCollection.Count - 1
                For ip = 0 To map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection.Count - 1
                    cartMeters = New FunctionsCoord.CartMeters(map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x, map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y, 0.0)
                    geoCoordRad = cartMeters.ProjectionInverse(datumOld, projectionOld)
                    geoCoordRad = Functions.ConvDatum(geoCoordRad, datumOld, datumNew)
                    If Not IsNothing(geoCoordRad) Then
                        cartMeters2 = geoCoordRad.ProjectionForward(datumNew, projectionNew)
                        If Not IsNothing(cartMeters2) Then
                            map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).x = cartMeters2.X
                            map.vect.themeCollection(it).multiPointsCollection(iu).pointsCollection(ip).Y = cartMeters2.Y
                        End If
                    End If
                Next
            Next
            ' Polyline and polygon vertices are reached through the part loop, so every ring and
            ' segment is converted.
            For iu = 0 To map.vect.themeCollection(it).polyLinesCollection.Count - 1
                For iv = 0 To map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection.Count - 1
                    For ip = 0 To map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection.Count - 1
                        cartMeters = New FunctionsCoord.CartMeters(map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x, map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y, 0.0)
                        geoCoordRad = cartMeters.ProjectionInverse(datumOld, projectionOld)
                        geoCoordRad = Functions.ConvDatum(geoCoordRad, datumOld, datumNew)
                        If Not IsNothing(geoCoordRad) Then
                            cartMeters2 = geoCoordRad.ProjectionForward(datumNew, projectionNew)
                            If Not IsNothing(cartMeters2) Then
                                map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).x = cartMeters2.X
                                map.vect.themeCollection(it).polyLinesCollection(iu).partsCollection(iv).pointsCollection(ip).Y = cartMeters2.Y
                            End If
                        End If
                    Next
                Next
            Next
            For iu = 0 To map.vect.themeCollection(it).polygonsCollection.Count - 1
                For iv = 0 To map.vect.themeCollection(it).polygonsCollection(iu).partsCollection.Count - 1
                    For ip = 0 To map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection.Count - 1
                        cartMeters = New FunctionsCoord.CartMeters(map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x, map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y, 0.0)
                        geoCoordRad = cartMeters.ProjectionInverse(datumOld, projectionOld)
                        geoCoordRad = Functions.ConvDatum(geoCoordRad, datumOld, datumNew)
                        If Not IsNothing(geoCoordRad) Then
                            cartMeters2 = geoCoordRad.ProjectionForward(datumNew, projectionNew)
                            If Not IsNothing(cartMeters2) Then
                                map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).x = cartMeters2.X
                                map.vect.themeCollection(it).polygonsCollection(iu).partsCollection(iv).pointsCollection(ip).Y = cartMeters2.Y
                            End If
                        End If
                    Next
                Next
            Next
            ' Only the pie center is converted; ray is left unchanged, so its size stays in the
            ' same units it had before the conversion.
            For ip = 0 To map.vect.themeCollection(it).piesCollection.Count - 1
                cartMeters = New FunctionsCoord.CartMeters(map.vect.themeCollection(it).piesCollection(ip).point.x, map.vect.themeCollection(it).piesCollection(ip).point.Y, 0.0)
                geoCoordRad = cartMeters.ProjectionInverse(datumOld, projectionOld)
                geoCoordRad = Functions.ConvDatum(geoCoordRad, datumOld, datumNew)
                If Not IsNothing(geoCoordRad) Then
                    cartMeters2 = geoCoordRad.ProjectionForward(datumNew, projectionNew)
                    If Not IsNothing(cartMeters2) Then
                        map.vect.themeCollection(it).piesCollection(ip).point.x = cartMeters2.X
                        map.vect.themeCollection(it).piesCollection(ip).point.Y = cartMeters2.Y
                    End If
                End If
            Next
        Next
        ' Coordinates have changed, so all cached boxes are rebuilt here. Skipping this step would
        ' leave the old boxes, which are in the previous coordinate system.
        SetVectBounds(map)
    End Sub
    ''' <summary>
    ''' Returns the index of the first theme whose description matches thmDesc without regard to
    ''' case, or -1 when none matches.
    ''' </summary>
    Public Function GetThemeNum(map As XsdMap.map, ByVal thmDesc As String, thmDescMaxLen As Integer) As Integer
        ' Truncation happens before Trim, so leading spaces use up part of the length limit.
        ' Example: "  roads and rivers" with max length 8 gives "  roads ", then "  ROADS ", then
        ' "ROADS".
        Dim strDesc As String = thmDesc.Substring(0, Math.Min(thmDesc.Length, thmDescMaxLen)).ToUpper.Trim
        For iThm = 0 To map.vect.themeCollection.Count - 1
            ' Only the stored description is uppercased, not trimmed, so a stored name with
            ' surrounding spaces does not match the trimmed search text.
            If map.vect.themeCollection(iThm).desc.ToUpper = strDesc Then Return iThm
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Returns thmDesc if it is non-empty and not already used by a theme. Otherwise it keeps
    ''' asking Functions.GetNewName for another candidate until one is free.
    ''' </summary>
    Public Function GetNewThemeName(ByVal map As XsdMap.map, ByVal thmDesc As String, thmDescMaxLen As Integer) As String
        Dim newThmDesc = thmDesc
        While True
            ' The uniqueness test goes through GetThemeNum, so it uses the same truncation and
            ' case rules as the lookup above. An empty name is never accepted, even when no theme
            ' has that name.
            If newThmDesc <> "" AndAlso GetThemeNum(map, newThmDesc, thmDescMaxLen) = -1 Then Exit While
            ' The loop ends only when GetNewName produces a name that is free under those rules;
            ' each attempt builds on the previous candidate.
            newThmDesc = Functions.GetNewName(newThmDesc, thmDescMaxLen)
        End While
        Return newThmDesc
    End Function
    ''' <summary>
    ''' Builds a short base filename from the theme description, the theme's position and a letter
    ''' for the geometry kind, in that order: prefix, number, letter.
    ''' </summary>
    Public Function GetThemeFilename(themeDesc As String, indexTheme As Integer, okmapShapeType As OkMapShapeType) As String
        ' Up to the first four characters of the description, uppercased; a shorter description is
        ' used whole.
        Dim firstPart As String = themeDesc.Substring(0, Math.Min(4, themeDesc.Length)).ToUpper()
        ' The theme number is 1-based and zero-padded to max(3, 7 - description length) digits.
        ' Example: "Roads" at index 0 as a polyline gives "ROAD" + "001" + "L" = "ROAD001L".
        ' Example: "Ab" at index 11 as a point gives "AB" + "00012" + "P". While the number fits
        ' its padding, the name is 8 characters for any description length.
        Dim lastPart As String = Format(indexTheme + 1, "00000000".Substring(0, Math.Max(3, 7 - themeDesc.Length)))
        Dim middlePart As String = ""
        ' The type letter goes at the end of the name. A value outside the four listed members
        ' adds no letter.
        Select Case okmapShapeType
            Case OkMapShapeType.Point : middlePart = "P"
            Case OkMapShapeType.Multipoint : middlePart = "M"
            Case OkMapShapeType.Polyline : middlePart = "L"
            Case OkMapShapeType.Polygon : middlePart = "G"
        End Select
        Return firstPart + lastPart + middlePart
    End Function

    ''' <summary>
    ''' Total number of single points across all themes. Points inside multipoints, polylines and
    ''' polygons are not counted.
    ''' </summary>
    Public Function GetPointCount(map As XsdMap.map) As Integer
        Dim pointCount As Integer = 0
        For iThm = 0 To map.vect.themeCollection.Count - 1
            pointCount += map.vect.themeCollection(iThm).pointsCollection.Count
        Next
        Return pointCount
    End Function
    ''' <summary>
    ''' Total number of multipoint objects across all themes, not the number of vertices they
    ''' contain.
    ''' </summary>
    Public Function GetMultipointCount(map As XsdMap.map) As Integer
        Dim mpointCount As Integer = 0
        For iThm = 0 To map.vect.themeCollection.Count - 1
            mpointCount += map.vect.themeCollection(iThm).multiPointsCollection.Count
        Next
        Return mpointCount
    End Function
    ''' <summary>
    ''' Total number of polyline objects across all themes; parts and vertices are not counted.
    ''' </summary>
    Public Function GetPolylineCount(map As XsdMap.map) As Integer
        Dim polylineCount As Integer = 0
        For iThm = 0 To map.vect.themeCollection.Count - 1
            polylineCount += map.vect.themeCollection(iThm).polyLinesCollection.Count
        Next
        Return polylineCount
    End Function
    ''' <summary>
    ''' Total number of polygon objects across all themes; rings and vertices are not counted.
    ''' </summary>
    Public Function GetPolygonCount(map As XsdMap.map) As Integer
        Dim polygonCount As Integer = 0
        For iThm = 0 To map.vect.themeCollection.Count - 1
            polygonCount += map.vect.themeCollection(iThm).polygonsCollection.Count
        Next
        Return polygonCount
    End Function
    ''' <summary>
    ''' Total number of pies across all themes.
    ''' </summary>
    Public Function GetPieCount(map As XsdMap.map) As Integer
        Dim pieCount As Integer = 0
        For iThm = 0 To map.vect.themeCollection.Count - 1
            pieCount += map.vect.themeCollection(iThm).piesCollection.Count
        Next
        Return pieCount
    End Function
    ''' <summary>
    ''' Returns the index of the first selected icon, or -1 in iIco when no icon is selected.
    ''' </summary>
    Public Function GetSelectedIconNum(map As XsdMap.map) As SelectedIcon
        Dim selIco As SelectedIcon = New SelectedIcon
        For iIco = 0 To map.vect.iconCollection.Count - 1
            If map.vect.iconCollection(iIco).selected Then
                selIco.iIco = iIco
                Exit For
            End If
        Next
        Return selIco
    End Function
    ''' <summary>
    ''' Returns the index of the first selected comment, or -1 in iCom when none is selected.
    ''' </summary>
    Public Function GetSelectedCommentNum(map As XsdMap.map) As SelectedComment
        Dim selCom As SelectedComment = New SelectedComment
        For iCom = 0 To map.vect.commentCollection.Count - 1
            If map.vect.commentCollection(iCom).selected Then
                selCom.iCom = iCom
                Exit For
            End If
        Next
        Return selCom
    End Function
    ''' <summary>
    ''' Returns the first selected theme, or -1 in iThm when none is selected.
    ''' </summary>
    Public Function GetSelectedThemeNum(map As XsdMap.map) As SelectedTheme
        Dim selThm As SelectedTheme = New SelectedTheme
        For iThm = 0 To map.vect.themeCollection.Count - 1
            If map.vect.themeCollection(iThm).selected Then
                selThm.iThm = iThm
                Exit For
            End If
        Next
        Return selThm
    End Function
    ''' <summary>
    ''' Looks for a selected single point and returns its theme and point indexes, both -1 when none
    ''' is found.
    ''' </summary>
    Public Function GetSelectedPointNum(map As XsdMap.map) As SelectedPoint
        Dim selPnt As SelectedPoint = New SelectedPoint
        For iThm = 0 To map.vect.themeCollection.Count - 1
            For iPnt = 0 To map.vect.themeCollection(iThm).pointsCollection.Count - 1
                If map.vect.themeCollection(iThm).pointsCollection(iPnt).selected Then
                    selPnt.iThm = iThm
                    selPnt.iPnt = iPnt
                    ' Exit For leaves only the point loop, so the theme loop keeps going. A
                    ' selected point in a later theme replaces an earlier result, giving the first
                    ' selected point of the last theme that has one.
                    Exit For
                End If
            Next
        Next
        Return selPnt
    End Function
    ''' <summary>
    ''' Returns the theme and index of a selected multipoint and, within it, the first selected
    ''' vertex. With no Exit For at the multipoint level, the last selected multipoint in scan order
    ''' wins.
    ''' </summary>
    Public Function GetSelectedMultipointNum(map As XsdMap.map) As SelectedMultipoint
        Dim selMpnt As SelectedMultipoint = New SelectedMultipoint
        For iThm = 0 To map.vect.themeCollection.Count - 1
            For iMpnt = 0 To map.vect.themeCollection(iThm).multiPointsCollection.Count - 1
                If map.vect.themeCollection(iThm).multiPointsCollection(iMpnt).selected Then
                    selMpnt.iThm = iThm
                    selMpnt.iMpnt = iMpnt
                    ' iPnt is written only when a selected vertex is found. If the chosen
                    ' multipoint has none, iPnt keeps the value it already had: -1, or a vertex
                    ' index from an earlier selected multipoint.
                    For iPnt = 0 To map.vect.themeCollection(iThm).multiPointsCollection(iMpnt).pointsCollection.Count - 1
                        If map.vect.themeCollection(iThm).multiPointsCollection(iMpnt).pointsCollection(iPnt).selected Then
                            selMpnt.iPnt = iPnt
                            Exit For
                        End If
                    Next
                End If
            Next
        Next
        Return selMpnt
    End Function
    ''' <summary>
    ''' Returns the theme, polyline, part and vertex of a selected polyline. Theme and polyline come
    ''' from the last selected polyline in scan order; part and vertex stay -1 unless some vertex of
    ''' a selected polyline is selected.
    ''' </summary>
    Public Function GetSelectedPolylineNum(map As XsdMap.map) As SelectedPolyline
        Dim selPol As SelectedPolyline = New SelectedPolyline
        For iThm = 0 To map.vect.themeCollection.Count - 1
            For iPol = 0 To map.vect.themeCollection(iThm).polyLinesCollection.Count - 1
                If map.vect.themeCollection(iThm).polyLinesCollection(iPol).selected Then
                    selPol.iThm = iThm
                    selPol.iPol = iPol
                    For iPrt = 0 To map.vect.themeCollection(iThm).polyLinesCollection(iPol).partsCollection.Count - 1
                        For iPnt = 0 To map.vect.themeCollection(iThm).polyLinesCollection(iPol).partsCollection(iPrt).pointsCollection.Count - 1
                            If map.vect.themeCollection(iThm).polyLinesCollection(iPol).partsCollection(iPrt).pointsCollection(iPnt).selected Then
                                selPol.iPrt = iPrt
                                selPol.iPnt = iPnt
                                ' This Exit For leaves only the vertex loop. The part loop
                                ' continues, so the result is the first selected vertex of the
                                ' last part that contains one.
                                Exit For
                            End If
                        Next
                    Next
                End If
            Next
        Next
        Return selPol
    End Function
    ''' <summary>
    ''' Works like GetSelectedPolylineNum over polygons and their rings: the last selected polygon
    ''' wins, and the part and vertex come from the last ring that has a selected vertex.
    ''' </summary>
    Public Function GetSelectedPolygonNum(map As XsdMap.map) As SelectedPolygon
        Dim selPol As SelectedPolygon = New SelectedPolygon
        For iThm = 0 To map.vect.themeCollection.Count - 1
            For iPol = 0 To map.vect.themeCollection(iThm).polygonsCollection.Count - 1
                If map.vect.themeCollection(iThm).polygonsCollection(iPol).selected Then
                    selPol.iThm = iThm
                    selPol.iPol = iPol
                    For iPrt = 0 To map.vect.themeCollection(iThm).polygonsCollection(iPol).partsCollection.Count - 1
                        For iPnt = 0 To map.vect.themeCollection(iThm).polygonsCollection(iPol).partsCollection(iPrt).pointsCollection.Count - 1
                            If map.vect.themeCollection(iThm).polygonsCollection(iPol).partsCollection(iPrt).pointsCollection(iPnt).selected Then
                                selPol.iPrt = iPrt
                                selPol.iPnt = iPnt
                                Exit For
                            End If
                        Next
                    Next
                End If
            Next
        Next
        Return selPol
    End Function
    ''' <summary>
    ''' Returns the theme and pie indexes of a selected pie, -1 when none is found. As with points,
    ''' a later theme overrides an earlier one, because Exit For leaves only the pie loop.
    ''' </summary>
    Public Function GetSelectedPieNum(map As XsdMap.map) As SelectedPie
        Dim selPie As SelectedPie = New SelectedPie
        For iThm = 0 To map.vect.themeCollection.Count - 1
            For iPie = 0 To map.vect.themeCollection(iThm).piesCollection.Count - 1
                If map.vect.themeCollection(iThm).piesCollection(iPie).selected Then
                    selPie.iThm = iThm
                    selPie.iPie = iPie
                    Exit For
                End If
            Next
        Next
        Return selPie
    End Function
    ''' <summary>
    ''' Names of the attribute fields that supply a feature's name, three type fields and elevation;
    ''' each is empty when no field is assigned.
    ''' </summary>
    Public Structure FieldAttribTopType
        Dim nameField As String
        Dim type1Field As String
        Dim type2Field As String
        Dim type3Field As String
        Dim eleField As String
    End Structure
    ''' <summary>
    ''' Name of the attribute field used as a feature label; empty when none is set.
    ''' </summary>
    Public Structure FieldAttribMapType
        Dim labelField As String
    End Structure
#Region "Points, Multipoints, Polylines, Polygons"
    ''' <summary>
    ''' Selection results use -1 to mean that nothing was found; the constructor sets that before
    ''' any search runs.
    ''' </summary>
    Public Class SelectedIcon
        Public iIco As Integer
        Public Sub New()
            iIco = -1
        End Sub
    End Class
    ''' <summary>
    ''' -1 in iCom means that no comment is selected.
    ''' </summary>
    Public Class SelectedComment
        Public iCom As Integer
        Public Sub New()
            iCom = -1
        End Sub
    End Class

    ''' <summary>
    ''' -1 in iThm means that no theme is selected.
    ''' </summary>
    Public Class SelectedTheme
        Public iThm As Integer
        Public Sub New()
            iThm = -1
        End Sub
    End Class
    ''' <summary>
    ''' Both indexes start at -1 and are set together when a selected point is found.
    ''' </summary>
    Public Class SelectedPoint
        Public iThm, iPnt As Integer
        Public Sub New()
            iThm = -1 : iPnt = -1
        End Sub
    End Class
    ''' <summary>
    ''' iThm and iMpnt locate the multipoint; iPnt can stay -1 even when they are set.
    ''' </summary>
    Public Class SelectedMultipoint
        Public iThm, iMpnt, iPnt As Integer
        Public Sub New()
            iThm = -1 : iMpnt = -1 : iPnt = -1
        End Sub
    End Class
    ''' <summary>
    ''' iThm and iPol are set together; iPrt and iPnt are set together and may stay -1.
    ''' </summary>
    Public Class SelectedPolyline
        Public iThm, iPol, iPrt, iPnt As Integer
        Public Sub New()
            iThm = -1 : iPol = -1 : iPrt = -1 : iPnt = -1
        End Sub
    End Class
    ''' <summary>
    ''' Same layout as SelectedPolyline; iPrt refers to a ring of the polygon.
    ''' </summary>
    Public Class SelectedPolygon
        Public iThm, iPol, iPrt, iPnt As Integer
        Public Sub New()
            iThm = -1 : iPol = -1 : iPrt = -1 : iPnt = -1
        End Sub
    End Class
    ''' <summary>
    ''' iThm and iPie are set together when a selected pie is found, otherwise both stay -1.
    ''' </summary>
    Public Class SelectedPie
        Public iThm, iPie As Integer
        Public Sub New()
            iThm = -1 : iPie = -1
        End Sub
    End Class
#End Region
End Module
