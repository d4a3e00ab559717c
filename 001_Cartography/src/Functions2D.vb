Imports Cartography.FunctionsCoord

''' <summary>
''' Shared helpers on CartMeters in plane metric coordinates (X = Easting, Y = Northing). Most
''' polygon routines expect a closed ring whose last vertex repeats the first, and they walk only
''' the edges from i to i+1.
''' </summary>
Public NotInheritable Class Functions2D

    ''' <summary>
    ''' Absolute tolerance in coordinate units, also applied to angles in radians and to cross
    ''' products, so it does not scale with the size of the figure.
    ''' </summary>
    Public Const cGeometryTolerance As Double = 0.00000001

    ''' <summary>
    ''' Private constructor: the class holds only shared members and is never instantiated.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Calcola il bounding box attorno a una serie di punti.
    ''' </summary>
    ''' <param name="points"> Lista di punti. </param>
    ''' <returns> Bounding box calcolato. </returns>
    ''' <exception cref="ArgumentNullException">
    ''' <paramref name="points"/> è null.
    ''' </exception>
    ''' <exception cref="ArgumentException">
    ''' <paramref name="points"/> è vuoto.
    ''' </exception>
    Public Shared Function GetBoundingBox(points As List(Of CartMeters)) As BoundingBox
        If points Is Nothing Then Throw New ArgumentNullException(NameOf(points))
        If points.Count = 0 Then Throw New ArgumentException(My.Resources.Messages.NullOrEmptyPoints)

        Dim result As BoundingBox

        ' The first point seeds all four bounds; a single point gives a box of zero width and
        ' height.
        result.MinX = points(0).X
        result.MinY = points(0).Y
        result.MaxX = points(0).X
        result.MaxY = points(0).Y

        For Each point As CartMeters In points
            If point.X < result.MinX Then
                result.MinX = point.X
            End If
            If point.Y < result.MinY Then
                result.MinY = point.Y
            End If
            If point.X > result.MaxX Then
                result.MaxX = point.X
            End If
            If point.Y > result.MaxY Then
                result.MaxY = point.Y
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Espande un bounding box in modo radiale uguale nelle 4 direzioni.
    ''' </summary>
    ''' <param name="box"> Bounding box da espandere. </param>
    ''' <param name="margin"> Quantità di espansione in metri. </param>
    ''' <returns> Il bounding box passato in <paramref name="box"/> espanso radialmente di <paramref name="margin"/>. </returns>
    Public Shared Function InflateBoundingBox(box As BoundingBox, margin As Double) As BoundingBox
        ' BoundingBox is a structure passed by value, so the caller's box is untouched and only
        ' the returned copy changes. A negative margin shrinks it and can leave Min above Max,
        ' giving a negative Width or Height.
        box.MinX -= margin
        box.MaxX += margin
        box.MinY -= margin
        box.MaxY += margin

        Return box
    End Function

    ''' <summary>
    ''' Ruota un punto rispetto all'origine di un certo angolo.
    ''' </summary>
    ''' <param name="point"> Il punto da ruotare. </param>
    ''' <param name="angleRadiant"> Angolo in radianti di cui effettuare la rotazione. </param>
    ''' <returns> Punto ruotato. </returns>
    Public Shared Function RotatePoint(point As CartMeters, angleRadiant As Double) As CartMeters
        ' Positive angles turn counter-clockwise with Y up. The result always has Z = 0, unlike
        ' the overload with a center, which keeps point.Z.
        Dim cosA As Double = Math.Cos(angleRadiant)
        Dim sinA As Double = Math.Sin(angleRadiant)

        Return New CartMeters(point.X * cosA - point.Y * sinA, point.X * sinA + point.Y * cosA, 0.0)
    End Function

    ''' <summary>
    ''' Ruota un punto rispetto a un centro di un certo angolo.
    ''' </summary>
    ''' <param name="point"> Il punto da ruotare. </param>
    ''' <param name="center"> Il centro attorno a cui effettuare la rotazione. </param>
    ''' <param name="angleRadiant"> Angolo in radianti di cui effettuare la rotazione. </param>
    ''' <returns> Punto ruotato. </returns>
    Public Shared Function RotatePoint(point As CartMeters, center As CartMeters, angleRadiant As Double) As CartMeters
        ' Translate to the center, rotate, translate back. Example: point (2,0) around center
        ' (1,0) by Pi/2 gives (1,1).
        Dim dx As Double = point.X - center.X
        Dim dy As Double = point.Y - center.Y

        Dim cosA As Double = Math.Cos(angleRadiant)
        Dim sinA As Double = Math.Sin(angleRadiant)

        Dim rotatedDx As Double = dx * cosA - dy * sinA
        Dim rotatedDy As Double = dx * sinA + dy * cosA

        ' ricostruzione relativa all'origine.
        Return New CartMeters(center.X + rotatedDx, center.Y + rotatedDy, point.Z)
    End Function

    ''' <summary>
    ''' Ruota un punto rispetto a un centro di un certo angolo.
    ''' </summary>
    ''' <param name="point"> Il punto da ruotare, espresso come un punto PointF. </param>
    ''' <param name="center"> Il centro attorno a cui effettuare la rotazione, espresso come un punto PointF. </param>
    ''' <param name="angleRadiant"> Angolo in radianti di cui effettuare la rotazione. </param>
    ''' <returns> Punto ruotato, espresso come un punto PointF. </returns>
    Public Shared Function RotatePoint(point As PointF, center As PointF, angleRadiant As Double) As PointF
        ' traslazione per rotazione relativa a origine.
        Dim dx As Double = point.X - center.X
        Dim dy As Double = point.Y - center.Y

        ' rotazione effettiva.
        Dim rotatedDx As Double = dx * Math.Cos(angleRadiant) - dy * Math.Sin(angleRadiant)
        Dim rotatedDy As Double = dx * Math.Sin(angleRadiant) + dy * Math.Cos(angleRadiant)

        ' ricostruzione relativa all'origine.
        Dim rotatedX As Double = rotatedDx + center.X
        Dim rotatedY As Double = rotatedDy + center.Y

        ' The math runs in Double and is rounded to Single only here, so precision is lost once.
        Return New PointF(CSng(rotatedX), CSng(rotatedY))
    End Function

    ''' <summary>
    ''' Ruota una lista di punti rispetto all'origine di un certo angolo.
    ''' </summary>
    ''' <param name="points"> Lista dei punti da ruotare. </param>
    ''' <param name="angle"> Angolo in radianti di cui effettuare la rotazione. </param>
    ''' <returns> Lista dei punti ruotati. </returns>
    ''' <exception cref="ArgumentNullException">
    ''' <paramref name="points"/> è null.
    ''' </exception>
    Public Shared Function RotatePoints(points As List(Of CartMeters), angle As Double) As List(Of CartMeters)
        If points Is Nothing Then Throw New ArgumentNullException(NameOf(points))
        ' Returns a new list and leaves the input alone; each point turns about the origin and
        ' loses its Z.
        Dim result As New List(Of CartMeters)(points.Count)
        For Each point As CartMeters In points
            result.Add(RotatePoint(point, angle))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Genera i vertici di un rettangolo ruotato.
    ''' </summary>
    ''' <param name="center"> Centro del rettangolo. </param>
    ''' <param name="width"> Larghezza del rettangolo. </param>
    ''' <param name="height"> Altezza del rettangolo. </param>
    ''' <param name="angle"> Angolo di rotazione attraverso il centro. </param>
    ''' <returns> La lista delle coordinate dei vertici del rettangolo. </returns>
    Public Shared Function CreateRotatedRectangleVertices(center As CartMeters, width As Double, height As Double, angle As Double) As CartMeters()
        ' Vertices run top-left, top-right, bottom-right, bottom-left, which is clockwise with Y
        ' up. The ring is open, with four points and no repeated first vertex, so
        ' ValidateClosedPolygon rejects it until the first vertex is appended.
        Dim halfW As Double = width / 2
        Dim halfH As Double = height / 2

        ' calcola i 4 vertici del rettangolo '
        Dim rectangleVertices() As CartMeters = New CartMeters() _
        { _
            New CartMeters(center.X - halfW, center.Y + halfH, center.Z), _
            New CartMeters(center.X + halfW, center.Y + halfH, center.Z), _
            New CartMeters(center.X + halfW, center.Y - halfH, center.Z), _
            New CartMeters(center.X - halfW, center.Y - halfH, center.Z) _
        }

        ' ruota i vertici del rettangolo se è stato assegnato un angolo != 0 '
        If Math.Abs(angle) > cGeometryTolerance Then
            ' Angles within cGeometryTolerance of zero skip rotation and keep the exact
            ' axis-aligned coordinates.
            For iVertex As Integer = 0 To rectangleVertices.Length - 1
                rectangleVertices(iVertex) = RotatePoint(rectangleVertices(iVertex), center, angle)
            Next
        End If

        Return rectangleVertices
    End Function

    ''' <summary>
    ''' Trova le intersezioni tra una retta orizzontale e un poligono.
    ''' </summary>
    ''' <param name="polygon"> I vertici del poligono. </param>
    ''' <param name="scanY"> Retta orizzontale. </param>
    ''' <returns> Le ascisse delle intersezioni ordinate in ordine crescente. </returns>
    Public Shared Function GetScanLineIntersections(polygon As List(Of CartMeters), scanY As Double) As List(Of Double)
        Dim result As New List(Of Double)
        ' Only edges from i to i+1 are walked, so the ring must be closed for its last edge to
        ' count.
        For i As Integer = 0 To polygon.Count - 2
            Dim startP As CartMeters = polygon(i)
            Dim endP As CartMeters = polygon(i + 1)

            ' Evita tutte le condizioni limite.
            If scanY >= Math.Min(startP.Y, endP.Y) AndAlso scanY < Math.Max(startP.Y, endP.Y) Then
                Dim ratio As Double = (scanY - startP.Y) / (endP.Y - startP.Y)
                Dim intersX As Double = startP.X + ratio * (endP.X - startP.X)
                result.Add(intersX)
            End If
        Next

        ' Ascending X, so each pair (0,1), (2,3) bounds a span inside the polygon.
        result.Sort()

        Return result
    End Function

    ''' <summary>
    ''' Effettua interpolazione lineare tra punti, in base a una risoluzione.
    ''' </summary>
    ''' <param name="points"> Lista dei punti da interpolare. La condizione di uscita è la presenza di un numero di punti minore
    ''' di 2. </param>
    ''' <param name="resolution"> Risoluzione da utilizzare. Deve essere maggiore di 0. </param>
    ''' <param name="maxPoints"> Numero massimo di punti da creare. Superando questo numero viene sollevata
    ''' un'eccezione. </param>
    ''' <returns> Una nuova lista contenente anche i punti interpolati in base a <paramref name="resolution"/>. </returns>
    ''' <exception cref="InvalidOperationException">
    ''' Il numero massimo di punti generati è maggiore di <paramref name="maxPoints"/>. 
    ''' </exception>
    ''' <exception cref="ArgumentNullException">
    ''' <paramref name="points"/> è null.
    ''' </exception>
    ''' <exception cref="ArgumentException">
    ''' <paramref name="resolution"/> non è maggiore di 0.
    ''' </exception>
    Public Shared Function InterpolatePoints(points As List(Of CartMeters), resolution As Double, Optional maxPoints As Integer = Integer.MaxValue) As List(Of CartMeters)
        If points Is Nothing Then Throw New ArgumentNullException(NameOf(points))
        If resolution <= 0 Then Throw New ArgumentException(My.Resources.Messages.ResolutionMustBeGreaterThanZero, NameOf(resolution))
        'se il numero dei punti è < di 2 restituisce tutti i dati e stop
        If points.Count < 2 Then Return New List(Of CartMeters)(points)

        'definisce il nuovo array
        Dim allPoints As New List(Of CartMeters)
        'aggiunge il punto iniziale
        allPoints.Add(points(0))
        'scorre tutto il vettore
        For j As Integer = 0 To points.Count - 2
            'start end Points
            Dim startPoint As CartMeters = points(j)
            Dim endPoint As CartMeters = points(j + 1)

            'dif of X and Y
            Dim dx As Double = endPoint.X - startPoint.X
            Dim dy As Double = endPoint.Y - startPoint.Y
            Dim length As Double = Math.Sqrt(dx * dx + dy * dy)

            ' Zero-length segments from repeated vertices are skipped, so the duplicate end point
            ' is not added twice.
            If length <> 0 Then
                'aggiunge i punti fino al successivo
                Dim k As Double = resolution
                ' Strict < keeps an interpolated point from landing on endPoint. Example: length
                ' 10 and resolution 3 add points at 3, 6, 9 and then the end; length 9 adds 3 and
                ' 6 before the end.
                Do While k < length
                    Dim ratio As Double = k / length
                    ' Interpolated points get Z = 0; original vertices keep their own Z.
                    allPoints.Add(New CartMeters(startPoint.X + dx * ratio, startPoint.Y + dy * ratio, 0.0))

                    ' Checked only after each interpolated point; end points added below are not
                    ' tested themselves but count toward the next test.
                    If allPoints.Count > maxPoints Then
                        Throw New InvalidOperationException(My.Resources.Messages.GenerationPointsExceedMaximum.Replace("{0}", maxPoints.ToString))
                    End If
                    k += resolution
                Loop

                'aggiunge il punto trovato
                allPoints.Add(endPoint)
            End If
        Next

        Return allPoints
    End Function

    ''' <summary>
    ''' Genera tutti gli scan segment possibili per un poligono a partire da un valore Y di riferimento.
    ''' </summary>
    ''' <param name="polygon"> I vertici del poligono. </param>
    ''' <param name="referenceY"> Valore Y da cui partire per la generazione, la retta orizzontale
    ''' corrispondente. </param>
    ''' <param name="stepY"> Scostamento di Y ad ogni step. </param>
    ''' <param name="maxSegments"> Numero massimo di segmenti da creare. Superando questo numero viene sollevata
    ''' un'eccezione. </param>
    ''' <returns> La sequenza di segmenti trovati a partire da <paramref name="referenceY"/>. </returns>
    ''' <exception cref="InvalidOperationException">
    ''' Il numero di segmenti generati ha superato il numero massimo previsto. 
    ''' </exception>
    Public Shared Function GenerateScanSegments(polygon As List(Of CartMeters), referenceY As Double, stepY As Double, Optional maxSegments As Integer = Integer.MaxValue) As List(Of ScanSegment)
        ' A zero step would never move scanY. A negative step scans downward.
        If Math.Abs(stepY) < cGeometryTolerance Then Throw New ArgumentException(NameOf(stepY))
        'Definisce la lista dei segmenti
        Dim scanSegments As New List(Of ScanSegment)
        'Aggiunge il passo
        Dim scanY As Double = referenceY
        Dim found As Boolean = False
        'Scorre tutto il ciclo finchè resta senza più trovare
        Do
            Dim currentSegment As ScanSegment? = GetScanSegment(polygon, scanY)
            If currentSegment.HasValue Then
                found = True
                scanSegments.Add(currentSegment.Value)
                ' Tested after Add, so the exception fires when the list holds maxSegments + 1
                ' segments.
                If scanSegments.Count > maxSegments Then
                    Throw New InvalidOperationException(My.Resources.Messages.GenerationPointsExceedMaximum.Replace("{0}", maxSegments.ToString))
                End If
            ElseIf found Then
                Exit Do
            Else
                ' non abbiamo ancora iniziato a trovare, continuiamo con lo step
                ' consecutivo.
                If Not polygon.Exists(Function(p) (p.Y - scanY) * stepY >= 0) Then Exit Do
            End If
            scanY += stepY
        Loop

        Return scanSegments
    End Function

    ''' <summary>
    ''' Ricava gli estremi del segmento creato senza passare dai vertici, applicando i criteri dell'algoritmo 
    '''  del pennello
    ''' </summary>
    ''' <param name="polygon"> I vertici del poligono. </param>
    ''' <param name="scanY"> Retta orizzontale. </param>
    ''' <returns> Lo scan segment rappresentato dalla coppia di punti del segmento, se la
    ''' retta orizzontale interseca il poligono, altrimenti null. </returns>
    Public Shared Function GetScanSegment(polygon As List(Of CartMeters), scanY As Double) As ScanSegment?
        ' 1. Aggiungere segmenti solo quando la scan-line passa per uno spigolo, ed in particolare a partire da uno spigolo '
        ' verticale. '
        ' In particolare la linea di scan parte dallo spigolo verticale. '

        ' 2. Il segmento più a sinistra di un vertice inferiore SI prende, mentre quello a destra, NON SI prende '

        ' Applicazione dei criteri 1 e 2 con in più'
        ' 3. Quando non si prende un segmento, allora anche il suo adiacente, situato sopra al vertice inferiore non prende il '
        '   punto superiore, ma solo quello inferiore. '

        ' il ciclo del criterio 3 è già rispettato. '

        ' applicazione del criterio 1 e 2 '
        For i As Integer = 0 To polygon.Count - 2
            ' Criterio 1: applicabile solo sulle corde, dove cade il vertice di partenza dell'algoritmo. '
            If Math.Abs(polygon(i).Y - scanY) < cGeometryTolerance AndAlso Math.Abs(polygon(i + 1).Y - scanY) < cGeometryTolerance Then
                ' Criterio 2 e 3'
                Dim segment As ScanSegment = New ScanSegment() With {
                    .Start = If(polygon(i).X < polygon(i + 1).X, polygon(i), polygon(i + 1)),
                    .End = If(polygon(i).X < polygon(i + 1).X, polygon(i + 1), polygon(i))
                }
                ' An edge lying on the scan line within tolerance is returned at once, ordered by
                ' X. The intersection count below never sees horizontal edges.
                Return segment
            End If
        Next

        ' caso standard
        Dim intersections As List(Of Double) = GetScanLineIntersections(polygon, scanY)

        ' A closed ring always gives an even count under the half-open rule, so an odd count means
        ' the ring is open. More than two crossings is treated as a non-convex polygon.
        If intersections.Count Mod 2 <> 0 Then
            Throw New InvalidOperationException(My.Resources.Messages.InvalidNumberScanlineIntersection)
        ElseIf intersections.Count > 2 Then
            ' un numero maggiore di intersezioni significa che questo metodo non può gestire queste
            ' coordinate. Non siamo di fronte a un poligono convesso.
            Throw New InvalidOperationException(My.Resources.Messages.ConcavePolygonsAreNotSupported)
        ElseIf intersections.Count = 0 Then
            ' No crossing: GenerateScanSegments relies on this Nothing to know where the polygon
            ' starts and ends.
            Return Nothing
        End If

        ' Exactly two sorted crossings: Start is the left one, and both points get Z = 0.
        Dim result As ScanSegment = New ScanSegment()
        result.Start = New CartMeters(intersections(0), scanY, 0.0)
        result.End = New CartMeters(intersections(1), scanY, 0.0)

        Return result
    End Function

    ''' <summary>
    ''' Il metodo verifica che il poligono di cui è fornita la lista dei vertici, contenga un numero minimo di vertici. I poligoni che hanno
    ''' meno di 4 vertici non sono supportati dalle routine standard. In tal caso viene sollevata un'eccezione.
    ''' </summary>
    ''' <param name="polygon"></param>
    ''' <remarks></remarks>
    Public Shared Sub ValidatePolygon(polygon As IList(Of CartMeters))
        If polygon Is Nothing Then Throw New ArgumentNullException(NameOf(polygon))
        ' Four entries is the smallest closed ring: the three vertices of a triangle plus the
        ' repeated first one.
        If polygon.Count < 4 Then Throw New ArgumentException(My.Resources.Messages.PolygonMustContainAtLeast3Vertices, NameOf(polygon))
    End Sub

    ''' <summary>
    ''' Come ValidatePolygon, ma verifica anche la chiusura del poligono.
    ''' </summary>
    ''' <param name="polygon"></param>
    ''' <remarks></remarks>
    Public Shared Sub ValidateClosedPolygon(polygon As IList(Of CartMeters))
        ' The count is checked first so the indexing below is valid. Closure compares X and Y
        ' exactly, with no tolerance, and ignores Z.
        ValidatePolygon(polygon)

        'il metodo verifica la coincidenza tra il primo e l'ultimo punto
        If polygon(0).X <> polygon(polygon.Count - 1).X OrElse polygon(0).Y <> polygon(polygon.Count - 1).Y Then
            Throw New ArgumentException(My.Resources.Messages.PolygonMustBeClosed, NameOf(polygon))
        End If
    End Sub

    ''' <summary>
    ''' Calcola il perimetro, l'area e il centroide per il poligono fornito in input. Perde un po' in precisione
    ''' rispetto alla formula per il calcolo dell'area approvata con i parametri di sicurezza sul numero di 
    ''' vertici del poligono, ma è molto più performante.
    ''' </summary>
    ''' <param name="polygon">Coordinate in formato Double del poligono (x =Easting, Y = Northing)</param>
    ''' <returns>Informazioni geometriche del poligono</returns>
    Public Shared Function ComputePolygonGeometry(polygon As IList(Of CartMeters)) As PolygonGeometry
        ' Area and Perimeter start at 0; Centroid stays at its default and is returned that way
        ' when the ring has no area.
        Dim result As PolygonGeometry
        result.Area = 0.0
        result.Perimeter = 0.0
        result.Centroid = Nothing

        ' Anche se non serve per il perimetro, controlla che il poligono abbia un numero di punti
        ' che sia minimo 4, nell'ultimo è uguale al primo e quindi una figura chiusa
        ValidateClosedPolygon(polygon)

        'Formula area
        'A = (1 / 2) * Σ(i = 0 → n - 1)(x_i * y_(i + 1) - x_(i + 1) * y_i)

        'Formula Centroide
        'C_x = (1 / (6 * A)) * Σ(i = 0 → n - 1)(x_i + x_(i + 1)) * (x_i * y_(i + 1) - x_(i + 1) * y_i)
        'C_y = (1 / (6 * A)) * Σ(i = 0 → n - 1)(y_i + y_(i + 1)) * (x_i * y_(i + 1) - x_(i + 1) * y_i)

        Dim sumCoord As Double = 0.0
        Dim sumCentroidX As Double = 0.0
        Dim sumCentroidY As Double = 0.0

        'Definizione del punto zero
        Dim zeroX As Double = polygon(0).X
        Dim zeroY As Double = polygon(0).Y

        'Questo calcolo riduce gli errori di arrotondamento quando il poligono è piccolo e distante dall'origine.
        For iVertexPolygon As Integer = 0 To polygon.Count - 2 Step 1
            Dim iVertexPolygonNext As Integer = iVertexPolygon + 1
            'trasferimento dell'origine con i punti convertiti
            Dim deltaStartX As Double = polygon(iVertexPolygon).X - zeroX
            Dim deltaEndX As Double = polygon(iVertexPolygonNext).X - zeroX
            Dim deltaStartY As Double = polygon(iVertexPolygon).Y - zeroY
            Dim deltaEndY As Double = polygon(iVertexPolygonNext).Y - zeroY
            'Calcolo del fattore comune di tutte le coordinate
            Dim cross As Double = deltaStartX * deltaEndY - deltaEndX * deltaStartY
            sumCoord += cross

            'Calcolo del perimetro
            result.Perimeter += Distance(polygon(iVertexPolygon), polygon(iVertexPolygonNext))

            'Calcolo del centroide
            sumCentroidX += (deltaStartX + deltaEndX) * cross
            sumCentroidY += (deltaStartY + deltaEndY) * cross
        Next
        ' Collinear or zero-area rings return here with the perimeter already summed, Area 0 and
        ' Centroid at its default, which avoids dividing by zero.
        If Math.Abs(sumCoord) < cGeometryTolerance Then Return result

        result.Area = Math.Abs(sumCoord) / 2.0
        ' The centroid factor 1/(6A) with A = sumCoord/2 becomes 1/(3*sumCoord). Keeping the
        ' signed sum makes the sign cancel for either orientation. Example: the unit square
        ' (0,0),(1,0),(1,1),(0,1),(0,0) gives sumCoord 2, area 1 and an X sum of 3, so X = 3/6 =
        ' 0.5.
        Dim division As Double = 3 * sumCoord
        result.Centroid = New CartMeters(sumCentroidX / division + zeroX, sumCentroidY / division + zeroY, 0.0)

        Return result
    End Function

    ''' <summary>
    ''' Calcola l'area del poligono fornito in input. Perde un po' in precisione rispetto alla formula per il calcolo dell'area
    ''' approvata con i parametri di sicurezza sul numero di vertici del poligono, ma è molto più performante
    ''' </summary>
    ''' <param name="cartMeters">Coordinate in formato Double del poligono (x =Easting, Y = Northing)</param>
    ''' <returns></returns>
    Public Shared Function ComputePolygonArea(cartMeters() As CartMeters) As Double
        ' Same shoelace sum on raw coordinates, with no shift to the first vertex, so large
        ' eastings and northings lose more precision than in ComputePolygonGeometry. It expects a
        ' closed ring; an empty or one-point array returns 0. Abs makes the result independent of
        ' orientation.
        Dim areaCalc As Double = 0.0
        'Formula area
        'A = (1 / 2) * Σ(i = 0 → n - 1)(x_i * y_(i + 1) - x_(i + 1) * y_i)
        For c As Integer = 0 To cartMeters.Length - 2
            areaCalc += cartMeters(c).X * cartMeters(c + 1).Y - cartMeters(c + 1).X * cartMeters(c).Y
        Next

        Return Math.Abs(areaCalc / 2.0)
    End Function

    ''' <summary>
    ''' Calcola la distanza tra due punti espressi in coordinate Double.
    ''' </summary>
    ''' <param name="p1">Punto 1 in coordinate Double</param>
    ''' <param name="p2">Punto 2 in coordinate Double</param>
    ''' <returns></returns>
    Public Shared Function Distance(p1 As CartMeters, p2 As CartMeters) As Double
        ' Plane distance on X and Y only; Z is ignored.
        Dim deltaX As Double = p2.X - p1.X
        Dim deltaY As Double = p2.Y - p1.Y
        Return Math.Sqrt(deltaX * deltaX + deltaY * deltaY)
    End Function

    ''' <summary>
    ''' Clippa un poligono con un altro utilizzando l'algoritmo di Sutherland-Hodgman.
    ''' </summary>
    ''' <param name="polygon"> Poligono da clippare. Dev'essere una figura chiusa. </param>
    ''' <param name="clippingPolygon"> Poligono clippante. Dev'essere una figura chiusa </param>
    ''' <returns> Lista dei punti della figura risultante dalla clippatura. </returns>
    Public Shared Function ClipPolygon(polygon As IList(Of CartMeters), clippingPolygon As IList(Of CartMeters)) As List(Of CartMeters)
        If polygon Is Nothing Then Throw New ArgumentNullException(NameOf(polygon))
        If clippingPolygon Is Nothing Then Throw New ArgumentNullException(NameOf(clippingPolygon))
        ' Closure is not required, but at least four entries are, even for open input. OpenPolygon
        ' drops a repeated last vertex so no zero-length edge is clipped.
        ValidatePolygon(polygon)
        ValidatePolygon(clippingPolygon)

        ' poligoni aperti su cui lavorare.
        Dim opPolygon As List(Of CartMeters) = OpenPolygon(polygon)
        Dim opClipPolygon As List(Of CartMeters) = OpenPolygon(clippingPolygon)

        ' Per ogni lato del poligono clippante cicla e verifica se i punti del poligono da clippare sono interni o esterni '
        ' al segmento formato da clipStartP e clipEndP '
        For i As Integer = 0 To opClipPolygon.Count - 1

            ' lista di partenza clippata, lista di output svuotata '
            Dim prevList As New List(Of CartMeters)(opPolygon)

            ' prevList is a copy, so clearing opPolygon makes it the output of this edge pass.
            opPolygon.Clear()

            ' Once nothing remains, later edges cannot add points, and the empty list is returned.
            If prevList.Count = 0 Then Exit For

            Dim clipStartP As CartMeters = opClipPolygon(i)
            ' Mod wraps the last vertex back to the first, closing the clipping loop without a
            ' repeated vertex.
            Dim clipEndP As CartMeters = opClipPolygon((i + 1) Mod opClipPolygon.Count)
            ' Starting from the last point makes the first pair test the closing edge of the
            ' subject polygon.
            Dim lastP As CartMeters = prevList(prevList.Count - 1)

            For j As Integer = 0 To prevList.Count - 1
                Dim curP As CartMeters = prevList(j)

                Dim lastIsInside As Boolean = IsInside(lastP, clipStartP, clipEndP)
                If IsInside(curP, clipStartP, clipEndP) Then
                    ' intersezione precedente uscente
                    If Not lastIsInside Then
                        ' Entering the kept side: the crossing point is added before the current
                        ' vertex.
                        opPolygon.Add(SegmentIntersection(lastP, curP, clipStartP, clipEndP))
                    End If

                    ' il punto corrente è interno, aggiungilo
                    opPolygon.Add(curP)

                ElseIf lastIsInside Then
                    ' il punto corrente è esterno, l'ultimo interno quindi va aggiunto il punto di 
                    ' intersezione
                    opPolygon.Add(SegmentIntersection(lastP, curP, clipStartP, clipEndP))
                Else
                    ' entrambi i punti sono esterni, non serve aggiungere nulla
                End If

                lastP = curP
            Next
        Next

        ' Chiude la figura se ci sono minimo 3 punti
        If opPolygon.Count >= 3 AndAlso (opPolygon(0).X <> opPolygon(opPolygon.Count - 1).X OrElse opPolygon(0).Y <> opPolygon(opPolygon.Count - 1).Y) Then
            'chiude il poligono di output
            opPolygon.Add(opPolygon(0))
        End If

        ' Results with fewer than three points come back open and can be empty.
        Return opPolygon
    End Function

    Private Shared Function OpenPolygon(polygon As IList(Of CartMeters)) As List(Of CartMeters)
        ' Works on a copy so the caller's list keeps its closing vertex; closure is detected by
        ' exact X and Y equality.
        Dim result As New List(Of CartMeters)(polygon)
        If result.Count > 1 AndAlso result(0).X = result(result.Count - 1).X AndAlso result(0).Y = result(result.Count - 1).Y Then
            result.RemoveAt(result.Count - 1)
        End If
        Return result
    End Function

    Private Shared Function IsInside(point As CartMeters, edgeStart As CartMeters, edgeEnd As CartMeters) As Boolean
        ' Zero or negative cross product means on or to the right of the directed edge. With Y up,
        ' that is the interior of a clockwise polygon, so the clipping polygon must run clockwise
        ' (see EnsureClockwise). Points on the edge count as inside. Sutherland-Hodgman also needs
        ' a convex clipping polygon.
        Return (edgeEnd.X - edgeStart.X) * (point.Y - edgeStart.Y) - (edgeEnd.Y - edgeStart.Y) * (point.X - edgeStart.X) <= 0.0
    End Function

    ''' <summary>
    ''' Controlla se i vertici di un poligono sono ordinati in senso orario.
    ''' </summary>
    ''' <param name="polygon"> I vertici del poligono. </param>
    ''' <returns> True se i vertici sono ordinati in senso orario, False se antiorario. </returns>
    ''' <exception cref="ArgumentNullException">
    ''' <paramref name="polygon"/> è null.
    ''' </exception>
    ''' <exception cref="ArgumentException">
    ''' <paramref name="polygon"/> ha meno di 3 vertici oppure non è chiuso.
    ''' </exception>
    Public Shared Function IsClockwise(polygon As IList(Of CartMeters)) As Boolean
        ValidatePolygon(polygon)
        ValidateClosedPolygon(polygon)

        ' Formula: 2 * area firmata del poligono. 
        ' A = Σ(i = 0 → n - 1)(E_i * N_(i + 1) - E_(i + 1) * N_i).
        ' in cui:
        '   E = Easting = x
        '   N = Northing = y
        Dim e2 As Double = 0.0
        For i As Integer = 0 To polygon.Count - 2
            e2 += polygon(i).X * polygon(i + 1).Y - polygon(i + 1).X * polygon(i).Y
        Next

        ' A negative doubled signed area means clockwise with Y up; a zero-area ring returns
        ' False.
        Return e2 < 0.0
    End Function

    ''' <summary>
    ''' Controlla se i vertici di un poligono sono ordinati in senso orario e se necessario lo corregge
    ''' </summary>
    ''' <param name="polygon"> I vertici del poligono. </param>
    ''' <exception cref="ArgumentNullException">
    ''' <paramref name="polygon"/> è null.
    ''' </exception>
    ''' <exception cref="ArgumentException">
    ''' <paramref name="polygon"/> non è chiuso.
    ''' </exception>
    ''' <remarks></remarks>
    Public Shared Sub EnsureClockwise(polygon As IList(Of CartMeters))
        If polygon Is Nothing Then Throw New ArgumentNullException(NameOf(polygon))
        ' Fewer than four entries return unchanged, without the closure checks that IsClockwise
        ' would apply.
        If polygon.Count < 4 Then Exit Sub

        ' Throws ArgumentException through IsClockwise if the ring is not closed.
        If Not IsClockwise(polygon) Then
            ' Procedura semplice che inverte i punti per arrivare all'ordine corretto.
            polygon.RemoveAt(polygon.Count - 1)

            Dim lastIndex As Integer = polygon.Count - 1
            ' Swaps i with lastIndex - i up to the middle. Example: A,B,C,D,A becomes A,B,C,D,
            ' then D,C,B,A, then D,C,B,A,D, so the starting vertex changes.
            For iPoint As Integer = 0 To lastIndex \ 2
                Dim tPoint As CartMeters = polygon(iPoint)
                polygon(iPoint) = polygon(lastIndex - iPoint)
                polygon(lastIndex - iPoint) = tPoint
            Next

            polygon.Add(polygon(0))
        End If
    End Sub

    ''' <summary>
    ''' Verifica se un punto giace all'interno di un poligono.
    ''' </summary>
    ''' <param name="point"> Punto da verificare. </param>
    ''' <param name="polygon"> Vertici del poligono. </param>
    ''' <returns> Se <paramref name="point"/> giace all'interno di <paramref name="polygon"/>. </returns>
    Public Shared Function PointInPolygon(point As CartMeters, polygon As IList(Of CartMeters)) As Boolean
        ' Raycasting algorithm
        Dim result As Boolean = False
        ' j trails i, so the first pass tests the edge from the last vertex to the first. A closed
        ' ring's zero-length closing edge fails the Y test, so open and closed rings both work.
        Dim j As Integer = polygon.Count - 1
        For i As Integer = 0 To polygon.Count - 1
            ' The Y test ensures the two Y values differ, and AndAlso runs the division only then.
            ' Each edge crossed to the right of the point flips the result; points exactly on the
            ' boundary can fall either way.
            If (polygon(i).Y > point.Y) <> (polygon(j).Y > point.Y) AndAlso
               (point.X < (polygon(j).X - polygon(i).X) * (point.Y - polygon(i).Y) _
                  / (polygon(j).Y - polygon(i).Y) + polygon(i).X) Then
                result = Not result
            End If

            j = i
        Next
        Return result
    End Function

    ''' <summary>
    ''' Calcola il punto di intersezione tra la retta per p1-p2 e la retta per q1-q2.
    ''' </summary>
    ''' <param name="p1"> Primo vertice linea. </param>
    ''' <param name="p2"> Secondo vertice linea. </param>
    ''' <param name="q1"> Primo vertice del lato clippante. </param>
    ''' <param name="q2"> Secondo vertice del lato clippante. </param>
    ''' <returns> Il punto di intersezione, oppure <paramref name="p1"/> se le rette sono parallele. </returns>
    Private Shared Function SegmentIntersection(p1 As CartMeters, p2 As CartMeters, q1 As CartMeters, q2 As CartMeters) As CartMeters
        Dim dPX As Double = p2.X - p1.X
        Dim dPY As Double = p2.Y - p1.Y
        Dim dQX As Double = q2.X - q1.X
        Dim dQY As Double = q2.Y - q1.Y

        ' Intersection of the infinite lines, not of bounded segments. In the clipper the two
        ' points lie on opposite sides of the clipping edge, so t falls between them.
        Dim cross As Double = dPX * dQY - dPY * dQX

        ' Parallel lines or a zero-length p segment return p1 instead of dividing by a near-zero
        ' cross product.
        If Math.Abs(cross) < cGeometryTolerance Then
            Return p1
        Else
            Dim qpX As Double = q1.X - p1.X
            Dim qpY As Double = q1.Y - p1.Y
            Dim t As Double = (qpX * dQY - qpY * dQX) / cross
            Return New CartMeters(p1.X + t * dPX, p1.Y + t * dPY, 0.0)
        End If
    End Function

    ''' <summary>
    ''' Plain fields; nothing here enforces MinX &lt;= MaxX or MinY &lt;= MaxY.
    ''' </summary>
    Public Structure BoundingBox
        Public MinX As Double
        Public MinY As Double
        Public MaxX As Double
        Public MaxY As Double

        ''' <summary>
        ''' Computed from the fields on each read, so it follows later changes and is negative when
        ''' Min exceeds Max.
        ''' </summary>
        Public ReadOnly Property Width As Double
            Get
                Return MaxX - MinX
            End Get
        End Property

        Public ReadOnly Property Height As Double
            Get
                Return MaxY - MinY
            End Get
        End Property
    End Structure

    ''' <summary>
    ''' Rappresentazione delle informazioni geometriche di un poligono.
    ''' </summary>
    Public Structure PolygonGeometry
        Public Area As Double
        Public Perimeter As Double
        Public Centroid As CartMeters
    End Structure

End Class
