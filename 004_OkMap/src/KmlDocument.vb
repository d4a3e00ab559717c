''' <summary>
''' Builds a KML document as an XmlDocument tree from the program's loaded GPX and photo
''' collections. A caller either wraps an existing document and Document element, or lets the name
''' constructor create the declaration, the kml root and the Document element, and then calls any of
''' AddWaypoints, AddTracks, AddRoutes and AddPhotos. Each of those appends its own Style and
''' StyleMap definitions and then one Folder to Document, so folders appear in call order, and
''' calling one method twice repeats its style ids. Inside the folders, waypoints, tracks, routes
''' and photos become Placemarks whose HTML descriptions are built from encoded text, links, dates,
''' altitudes and, where a local image file exists, an inline img tag.
''' </summary>
Friend Class KmlDocument

    ''' <summary>
    ''' Owning XmlDocument. Every element and text node the Add methods create comes from it,
    ''' because System.Xml only lets a node be appended into the document that created it.
    ''' </summary>
    Friend Property Xml As System.Xml.XmlDocument
    ''' <summary>
    ''' The KML Document element that receives every Style, StyleMap and Folder appended by the Add
    ''' methods. It must be set before any of them runs, since they append to it without a check.
    ''' </summary>
    Friend Property Document As System.Xml.XmlElement

    ''' <summary>
    ''' Wraps an already built tree without adding a declaration, root or name element, so the
    ''' caller must make sure document belongs to xml.
    ''' </summary>
    Friend Sub New(xml As System.Xml.XmlDocument, document As System.Xml.XmlElement)
        Me.Xml = xml
        Me.Document = document
    End Sub

    ''' <summary>
    ''' Creates a fresh tree holding a declaration, a kml root, a Document element and a name
    ''' element with the given text, leaving Document ready for the Add methods.
    ''' </summary>
    Friend Sub New(name As String)

        Xml = New System.Xml.XmlDocument()
        ' Passing Nothing as standalone leaves that attribute out of the declaration. The
        ' declaration is appended before the root element so it is the first node written.
        Dim declaration As System.Xml.XmlDeclaration = Xml.CreateXmlDeclaration("1.0", "UTF-8", Nothing)
        Xml.AppendChild(declaration)

        ' The default namespace and the gx prefix are set as ordinary attributes on the kml
        ' element, and they are written out literally when the tree is serialised.
        Dim node As System.Xml.XmlElement = App.KmlCreateElement(Xml, "kml")
        node.SetAttribute("xmlns", "http://www.opengis.net/kml/2.2")
        node.SetAttribute("xmlns:gx", "http://www.google.com/kml/ext/2.2")
        ' An XmlDocument accepts only one document element, so appending a second root element
        ' later would throw.
        Xml.AppendChild(node)

        ' Kept in the Document property, so every later Add call nests its output under this
        ' element and not under the kml root.
        Document = App.KmlCreateElement(Xml, "Document")
        node.AppendChild(Document)

        ' The name child is appended first, so it comes before all styles and folders that the Add
        ' methods append later.
        Dim nodeName As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
        nodeName.AppendChild(Xml.CreateTextNode(name))
        Document.AppendChild(nodeName)

    End Sub

    ''' <summary>
    ''' Appends the waypoint icon styles and then a waypoints Folder holding one Placemark per wpt
    ''' of every loaded GPX file, ordered by file and then by waypoint. Each Placemark refers to the
    ''' #waypoint StyleMap, and this method creates that map and both of its styles itself before
    ''' any Placemark uses them.
    ''' </summary>
    Friend Sub AddWaypoints()

        ' Normal-state style waypoint_n uses a pushpin icon at scale 1. Its elements are built
        ' bottom-up and linked together before the Style is attached to Document.
        Dim scaleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "scale")
        scaleNormalNode.AppendChild(Xml.CreateTextNode("1"))
        Dim hrefNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "href")
        hrefNormalNode.AppendChild(Xml.CreateTextNode("http://maps.google.com/mapfiles/kml/pushpin/blue-pushpin.png"))
        Dim iconNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Icon")
        iconNormalNode.AppendChild(hrefNormalNode)
        Dim iconStyleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "IconStyle")
        iconStyleNormalNode.AppendChild(scaleNormalNode)
        iconStyleNormalNode.AppendChild(iconNormalNode)
        Dim styleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Style")
        styleNormalNode.SetAttribute("id", "waypoint_n")
        styleNormalNode.AppendChild(iconStyleNormalNode)
        ' The hotSpot is appended after Icon, so it is the last child of the IconStyle. Its
        ' attribute values match the highlight style's hotSpot exactly.
        Dim hotSpotNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "hotSpot")
        hotSpotNormalNode.SetAttribute("x", "20")
        hotSpotNormalNode.SetAttribute("y", "2")
        hotSpotNormalNode.SetAttribute("xunits", "pixels")
        hotSpotNormalNode.SetAttribute("yunits", "pixels")
        iconStyleNormalNode.AppendChild(hotSpotNormalNode)
        Document.AppendChild(styleNormalNode)

        ' Highlight style waypoint_h differs from waypoint_n only in its scale, 1.2 against 1, so
        ' a highlighted pin is drawn 20 percent larger.
        Dim scaleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "scale")
        scaleHighlightNode.AppendChild(Xml.CreateTextNode("1.2"))
        Dim hrefHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "href")
        hrefHighlightNode.AppendChild(Xml.CreateTextNode("http://maps.google.com/mapfiles/kml/pushpin/blue-pushpin.png"))
        Dim iconHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Icon")
        iconHighlightNode.AppendChild(hrefHighlightNode)
        Dim iconStyleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "IconStyle")
        iconStyleHighlightNode.AppendChild(scaleHighlightNode)
        iconStyleHighlightNode.AppendChild(iconHighlightNode)
        Dim styleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Style")
        styleHighlightNode.SetAttribute("id", "waypoint_h")
        styleHighlightNode.AppendChild(iconStyleHighlightNode)
        Dim hotSpotHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "hotSpot")
        hotSpotHighlightNode.SetAttribute("x", "20")
        hotSpotHighlightNode.SetAttribute("y", "2")
        hotSpotHighlightNode.SetAttribute("xunits", "pixels")
        hotSpotHighlightNode.SetAttribute("yunits", "pixels")
        iconStyleHighlightNode.AppendChild(hotSpotHighlightNode)
        Document.AppendChild(styleHighlightNode)

        ' Each Placemark's styleUrl references the StyleMap id waypoint. Its two Pairs send the
        ' normal key to #waypoint_n and the highlight key to #waypoint_h, so renaming either Style
        ' id also requires changing the matching styleUrl text here.
        Dim styleMapNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "StyleMap")
        styleMapNode.SetAttribute("id", "waypoint")
        Dim waypointPairNormalPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Pair")
        Dim waypointPairNormalKeyPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "key")
        waypointPairNormalKeyPhotoNode.AppendChild(Xml.CreateTextNode("normal"))
        waypointPairNormalPhotoNode.AppendChild(waypointPairNormalKeyPhotoNode)
        Dim waypointPairNormalUrlPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
        waypointPairNormalUrlPhotoNode.AppendChild(Xml.CreateTextNode("#waypoint_n"))
        waypointPairNormalPhotoNode.AppendChild(waypointPairNormalUrlPhotoNode)
        styleMapNode.AppendChild(waypointPairNormalPhotoNode)
        Dim waypointPairHighlightPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Pair")
        Dim waypointPairHighlightKeyPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "key")
        waypointPairHighlightKeyPhotoNode.AppendChild(Xml.CreateTextNode("highlight"))
        waypointPairHighlightPhotoNode.AppendChild(waypointPairHighlightKeyPhotoNode)
        Dim waypointPairHighlightUrlPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
        waypointPairHighlightUrlPhotoNode.AppendChild(Xml.CreateTextNode("#waypoint_h"))
        waypointPairHighlightPhotoNode.AppendChild(waypointPairHighlightUrlPhotoNode)
        styleMapNode.AppendChild(waypointPairHighlightPhotoNode)
        Document.AppendChild(styleMapNode)

        ' Top-level folder for all waypoints, labelled with the localised Messages.KmlWaypoints
        ' text. It is attached to Document before it is filled, and children appended later still
        ' land inside it.
        Dim waypointsNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Folder")
        Dim nameWaypointsNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
        nameWaypointsNode.AppendChild(Xml.CreateTextNode(My.Resources.Messages.KmlWaypoints))
        waypointsNode.AppendChild(nameWaypointsNode)
        Document.AppendChild(waypointsNode)

        ' The outer index walks the loaded GPX files and the inner index walks the waypoints of
        ' one file. j restarts at 0 for each file, and the fallback names below depend on it.
        For i = 0 To App.gGpxs.gpxFileCollection.Count - 1

            For j = 0 To App.gGpxs.gpxFileCollection(i).gpxs.wptCollection.Count - 1

                Dim wpt As Cartography.XsdGpx.wptType = App.gGpxs.gpxFileCollection(i).gpxs.wptCollection.Item(j)

                ' The Placemark is attached to the folder at once and filled afterwards. Its
                ' children are written in this order: name, description, TimeStamp, styleUrl,
                ' Point.
                Dim waypointNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Placemark")
                waypointsNode.AppendChild(waypointNode)

                ' A missing or empty name falls back to wpt plus the one-based index within its
                ' file, so the third waypoint without a name becomes wpt3. Because j restarts for
                ' each file, two files can produce the same fallback name.
                Dim namePoint As String
                If Not IsNothing(wpt.name) AndAlso wpt.name <> "" Then
                    namePoint = wpt.name
                Else
                    namePoint = "wpt" & (j + 1).ToString()
                End If
                Dim waypointNameNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
                waypointNameNode.AppendChild(Xml.CreateTextNode(namePoint))
                waypointNode.AppendChild(waypointNameNode)

                ' The description is HTML assembled in this order: desc, cmt, each link, date,
                ' altitude and shooting direction, with <br/> placed only between non-empty parts.
                ' User text is HtmlEncoded first, so desc A & B followed by cmt x yields A &amp;
                ' B<br/>x.
                Dim descriptionText As String = ""
                If Not IsNothing(wpt.desc) AndAlso wpt.desc <> "" Then
                    descriptionText = System.Net.WebUtility.HtmlEncode(wpt.desc)
                End If
                If Not IsNothing(wpt.cmt) AndAlso wpt.cmt <> "" Then
                    If descriptionText <> "" Then
                        descriptionText &= "<br/>"
                    End If
                    descriptionText &= System.Net.WebUtility.HtmlEncode(wpt.cmt)
                End If

                ' Each link with a non-empty href adds one part. An entry whose href is Nothing or
                ' empty is skipped entirely, even when it has text.
                For k = 0 To wpt.linkCollection.Count - 1
                    Dim linkText = wpt.linkCollection.Item(k).text
                    Dim linkHref = wpt.linkCollection.Item(k).href

                    If Not IsNothing(linkHref) AndAlso linkHref <> "" Then

                        ' The FileInfo constructor can throw for an href that is not a usable
                        ' path. The empty Catch leaves photoFile as Nothing, so such an href is
                        ' treated as an ordinary link below.
                        Dim photoFile As IO.FileInfo = Nothing
                        Try
                            photoFile = New System.IO.FileInfo(linkHref)
                        Catch ex As Exception
                        End Try

                        ' An inline image is written only when the href names an existing local
                        ' file whose lowercased extension is in App.cPhotoExts. Lowercasing makes
                        ' a .JPG file match the same entry as .jpg. Every other href, including
                        ' one for a missing file, becomes a link or plain text.
                        If Not IsNothing(photoFile) AndAlso
                            photoFile.Exists AndAlso
                            App.cPhotoExts.Contains(photoFile.Extension.ToLowerInvariant()) Then

                            If descriptionText <> "" Then
                                descriptionText &= "<br/>"
                            End If
                            descriptionText &= "<img style=""max-width:@WIDTH@px;"" src=""file:///@URL@"">".
                                                Replace("@WIDTH@", App.gPreferences.photo.previewGEWidth.ToString()).
                                                Replace("@URL@", System.Net.WebUtility.HtmlEncode(photoFile.FullName.Replace("\", "/")))
                            ' The full local path is also shown as encoded text below the image.
                            descriptionText &= "<br/>" & System.Net.WebUtility.HtmlEncode(photoFile.FullName)

                        Else

                            ' A non-image href becomes an anchor when link text exists; otherwise
                            ' the encoded href itself is shown. Both href and text are
                            ' HtmlEncoded, so quotes and angle brackets in them turn into
                            ' entities.
                            If descriptionText <> "" Then
                                descriptionText &= "<br/>"
                            End If

                            If Not IsNothing(linkText) AndAlso linkText <> "" Then
                                descriptionText &= "<a href=""" & System.Net.WebUtility.HtmlEncode(linkHref) & """>" & System.Net.WebUtility.HtmlEncode(linkText) & "</a>"
                            Else
                                descriptionText &= System.Net.WebUtility.HtmlEncode(linkHref)
                            End If

                        End If

                    End If
                Next

                ' ptimeSpecified controls whether the date line is written. The line uses the
                ' pattern day/month/year hours:minutes:seconds after the localised
                ' Messages.KmlDate label.
                If wpt.ptimeSpecified Then
                    If descriptionText <> "" Then
                        descriptionText &= "<br/>"
                    End If
                    descriptionText &= My.Resources.Messages.KmlDate & ": " & wpt.time.ToString("dd/MM/yyyy HH:mm:ss")
                End If

                ' Altitude uses the 0.## format with App.gAppUSCultureInfo, giving at most two
                ' decimals and a dot separator: 123.456 becomes 123.46 m and 12 becomes 12 m.
                If wpt.peleSpecified Then
                    If descriptionText <> "" Then
                        descriptionText &= "<br/>"
                    End If
                    descriptionText &= My.Resources.Messages.KmlAltitude & ": " & wpt.ele.ToString("0.##", App.gAppUSCultureInfo) & " m"
                End If

                ' Both extensions and wptoptions must be present before pdirectionSpecified is
                ' read, since either can be Nothing, and AndAlso stops at the first missing one.
                ' The 0.# format gives one decimal, so 45.26 becomes 45.3 followed by a degree
                ' sign.
                If Not IsNothing(wpt.extensions) AndAlso
                    Not IsNothing(wpt.extensions.wptoptions) AndAlso
                    wpt.extensions.wptoptions.pdirectionSpecified Then
                    If descriptionText <> "" Then
                        descriptionText &= "<br/>"
                    End If
                    descriptionText &= My.Resources.Messages.KmlShootingDirection & ": " &
                        wpt.extensions.wptoptions.direction.ToString("0.#", App.gAppUSCultureInfo) & "°"
                End If

                ' The text is wrapped in CDATA so the <br/>, <a> and <img> markup reaches the
                ' viewer as HTML instead of being escaped by the XML writer. No description
                ' element is written when every part was empty.
                If descriptionText <> "" Then
                    Dim waypointDescriptionNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "description")
                    waypointDescriptionNode.AppendChild(Xml.CreateCDataSection(descriptionText))
                    waypointNode.AppendChild(waypointDescriptionNode)
                End If

                ' Date.MinValue stands for no time here. Any other timeUtc is written as a KML
                ' TimeStamp using the invariant culture, and T and Z are copied literally because
                ' neither is a custom format specifier.
                If wpt.timeUtc <> Date.MinValue Then
                    Dim whenNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "when")
                    whenNode.AppendChild(Xml.CreateTextNode(wpt.timeUtc.ToString("yyyy-MM-ddTHH:mm:ssZ", System.Globalization.CultureInfo.InvariantCulture)))
                    Dim timestampNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "TimeStamp")
                    timestampNode.AppendChild(whenNode)
                    waypointNode.AppendChild(timestampNode)
                End If

                ' Points at the StyleMap created above and not at waypoint_n directly, so the
                ' viewer can switch to the highlight style.
                Dim pStyleNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
                pStyleNode.AppendChild(Xml.CreateTextNode("#waypoint"))
                waypointNode.AppendChild(pStyleNode)

                ' KML coordinates are longitude, then latitude, then altitude, separated by commas
                ' with no spaces. The US culture keeps a dot as the decimal separator, so lon
                ' 2.35, lat 48.85 and ele 35 give 2.35,48.85,35.
                Dim coordinatesNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "coordinates")
                coordinatesNode.AppendChild(Xml.CreateTextNode(wpt.lon.ToString(App.gAppUSCultureInfo) & "," & wpt.lat.ToString(App.gAppUSCultureInfo) & "," & If(Not IsNothing(wpt.ele), wpt.ele.ToString(App.gAppUSCultureInfo), "0")))
                Dim pointNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Point")
                pointNode.AppendChild(coordinatesNode)
                waypointNode.AppendChild(pointNode)

            Next

        Next

    End Sub

    ''' <summary>
    ''' Appends the track styles and a tracks Folder. Each GPX track becomes a sub-Folder holding
    ''' its description, a points Folder with one Placemark per track point and, when any segment
    ''' has points, a Placemark that draws the track line. Point Placemarks use the #track StyleMap
    ''' and the line uses #trackLineStyle, and this method creates both first.
    ''' </summary>
    Friend Sub AddTracks()

        ' Normal track point style track_n has icon scale 0.5 plus a LabelStyle with scale 0,
        ' which hides point names in the normal state. track_h below has no LabelStyle, so names
        ' are shown with the default label scale when highlighted.
        Dim scaleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "scale")
        scaleNormalNode.AppendChild(Xml.CreateTextNode("0.5"))
        Dim hrefNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "href")
        hrefNormalNode.AppendChild(Xml.CreateTextNode("https://earth.google.com/images/kml-icons/track-directional/track-none.png"))
        Dim iconNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Icon")
        iconNormalNode.AppendChild(hrefNormalNode)
        Dim iconStyleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "IconStyle")
        iconStyleNormalNode.AppendChild(scaleNormalNode)
        Dim labelStyleNormalNodeScale As System.Xml.XmlElement = App.KmlCreateElement(Xml, "scale")
        labelStyleNormalNodeScale.AppendChild(Xml.CreateTextNode("0"))
        Dim labelStyleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "LabelStyle")
        labelStyleNormalNode.AppendChild(labelStyleNormalNodeScale)
        ' The Icon is appended after scale inside IconStyle, while LabelStyle is a sibling of
        ' IconStyle under the Style and is added after it.
        iconStyleNormalNode.AppendChild(iconNormalNode)
        Dim styleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Style")
        styleNormalNode.SetAttribute("id", "track_n")
        styleNormalNode.AppendChild(iconStyleNormalNode)
        styleNormalNode.AppendChild(labelStyleNormalNode)
        Document.AppendChild(styleNormalNode)

        ' Highlight style track_h uses the same icon at scale 1.2. Neither track style has a
        ' hotSpot, unlike the waypoint and route styles.
        Dim scaleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "scale")
        scaleHighlightNode.AppendChild(Xml.CreateTextNode("1.2"))
        Dim hrefHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "href")
        hrefHighlightNode.AppendChild(Xml.CreateTextNode("https://earth.google.com/images/kml-icons/track-directional/track-none.png"))
        Dim iconHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Icon")
        iconHighlightNode.AppendChild(hrefHighlightNode)
        Dim iconStyleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "IconStyle")
        iconStyleHighlightNode.AppendChild(scaleHighlightNode)
        iconStyleHighlightNode.AppendChild(iconHighlightNode)
        Dim styleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Style")
        styleHighlightNode.SetAttribute("id", "track_h")
        styleHighlightNode.AppendChild(iconStyleHighlightNode)
        Document.AppendChild(styleHighlightNode)

        ' StyleMap track maps normal to #track_n and highlight to #track_h. Every track point
        ' Placemark refers to it by #track.
        Dim styleMapNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "StyleMap")
        styleMapNode.SetAttribute("id", "track")
        Dim trackPairNormalPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Pair")
        Dim trackPairNormalKeyPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "key")
        trackPairNormalKeyPhotoNode.AppendChild(Xml.CreateTextNode("normal"))
        trackPairNormalPhotoNode.AppendChild(trackPairNormalKeyPhotoNode)
        Dim trackPairNormalUrlPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
        trackPairNormalUrlPhotoNode.AppendChild(Xml.CreateTextNode("#track_n"))
        trackPairNormalPhotoNode.AppendChild(trackPairNormalUrlPhotoNode)
        styleMapNode.AppendChild(trackPairNormalPhotoNode)
        Dim trackPairHighlightPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Pair")
        Dim trackPairHighlightKeyPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "key")
        trackPairHighlightKeyPhotoNode.AppendChild(Xml.CreateTextNode("highlight"))
        trackPairHighlightPhotoNode.AppendChild(trackPairHighlightKeyPhotoNode)
        Dim trackPairHighlightUrlPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
        trackPairHighlightUrlPhotoNode.AppendChild(Xml.CreateTextNode("#track_h"))
        trackPairHighlightPhotoNode.AppendChild(trackPairHighlightUrlPhotoNode)
        styleMapNode.AppendChild(trackPairHighlightPhotoNode)
        Document.AppendChild(styleMapNode)

        ' A separate Style for the line geometry: a LineStyle with colour 99FF0000 and width 4.
        ' KML reads colour hex in aabbggrr byte order and not as rrggbb, so any change to the
        ' colour must keep that order.
        Dim styleTrackLineNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Style")
        styleTrackLineNode.SetAttribute("id", "trackLineStyle")
        Dim lineStyleNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "LineStyle")
        Dim lineStyleColorNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "color")
        lineStyleColorNode.AppendChild(Xml.CreateTextNode("99FF0000"))
        lineStyleNode.AppendChild(lineStyleColorNode)
        Dim lineStyleWidthNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "width")
        lineStyleWidthNode.AppendChild(Xml.CreateTextNode("4"))
        lineStyleNode.AppendChild(lineStyleWidthNode)
        styleTrackLineNode.AppendChild(lineStyleNode)
        Document.AppendChild(styleTrackLineNode)

        ' Top-level folder for all tracks, labelled with Messages.KmlTracks.
        Dim tracksNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Folder")
        Dim nameTracksNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
        nameTracksNode.AppendChild(Xml.CreateTextNode(My.Resources.Messages.KmlTracks))
        tracksNode.AppendChild(nameTracksNode)
        Document.AppendChild(tracksNode)

        ' Walks every GPX file and then every trk in it. As with waypoints, j restarts for each
        ' file.
        For i = 0 To App.gGpxs.gpxFileCollection.Count - 1

            For j = 0 To App.gGpxs.gpxFileCollection(i).gpxs.trkCollection.Count - 1

                Dim trk As Cartography.XsdGpx.trkType = App.gGpxs.gpxFileCollection(i).gpxs.trkCollection.Item(j)

                ' The fallback name is trk plus the one-based index within the file, such as trk2.
                ' The same text later names the line Placemark.
                Dim trkNameText As String
                If Not IsNothing(trk.name) AndAlso trk.name <> "" Then
                    trkNameText = trk.name
                Else
                    trkNameText = "trk" & (j + 1).ToString()
                End If

                ' The track folder is built completely and is appended to tracksNode only at the
                ' end of this iteration.
                Dim trackNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Folder")
                Dim trackNameNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
                trackNameNode.AppendChild(Xml.CreateTextNode(trkNameText))
                trackNode.AppendChild(trackNameNode)

                ' The track description joins encoded desc and cmt with <br/>, then adds the
                ' links.
                Dim descriptionText As String = ""
                If Not IsNothing(trk.desc) AndAlso trk.desc <> "" Then
                    descriptionText = System.Net.WebUtility.HtmlEncode(trk.desc)
                End If
                If Not IsNothing(trk.cmt) AndAlso trk.cmt <> "" Then
                    If descriptionText <> "" Then
                        descriptionText &= "<br/>"
                    End If
                    descriptionText &= System.Net.WebUtility.HtmlEncode(trk.cmt)
                End If

                ' Track links are always written as anchors or as plain hrefs. Unlike waypoint
                ' links, there is no check for a local photo file here.
                For k = 0 To trk.linkCollection.Count - 1
                    Dim linkText = trk.linkCollection.Item(k).text
                    Dim linkHref = trk.linkCollection.Item(k).href

                    If Not IsNothing(linkHref) AndAlso linkHref <> "" Then

                        If descriptionText <> "" Then
                            descriptionText &= "<br/>"
                        End If

                        If Not IsNothing(linkText) AndAlso linkText <> "" Then
                            descriptionText &= "<a href=""" & System.Net.WebUtility.HtmlEncode(linkHref) & """>" & System.Net.WebUtility.HtmlEncode(linkText) & "</a>"
                        Else
                            descriptionText &= System.Net.WebUtility.HtmlEncode(linkHref)
                        End If

                    End If
                Next

                ' CDATA keeps the anchor markup intact. No element is written when nothing was
                ' collected.
                If descriptionText <> "" Then
                    Dim trackDescriptionNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "description")
                    trackDescriptionNode.AppendChild(Xml.CreateCDataSection(descriptionText))
                    trackNode.AppendChild(trackDescriptionNode)
                End If

                ' Sub-folder for the individual point Placemarks, labelled Messages.KmlPoints and
                ' placed after the description.
                Dim ptsNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Folder")
                Dim namePtsNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
                namePtsNode.AppendChild(Xml.CreateTextNode(My.Resources.Messages.KmlPoints))
                ptsNode.AppendChild(namePtsNode)
                trackNode.AppendChild(ptsNode)

                ' Collects one LineString per non-empty segment, so the track's line Placemark can
                ' be assembled after all segments are walked.
                Dim trackLineNodes As New Generic.List(Of System.Xml.XmlElement)
                For ks = 0 To trk.trksegCollection.Count - 1

                    Dim trkseg As Cartography.XsdGpx.trksegType = trk.trksegCollection.Item(ks)

                    ' Holds the coordinate text of the current segment only. A new builder for
                    ' each segment keeps separate segments from being joined into one line.
                    Dim tracksSegText As New System.Text.StringBuilder

                    For kp = 0 To trkseg.trkptCollection.Count - 1

                        Dim trkpt As Cartography.XsdGpx.wptType = trkseg.trkptCollection.Item(kp)

                        ' Tuples inside a KML coordinates element are separated by whitespace, so
                        ' a space goes before every tuple except the first. Two points give
                        ' 2.35,48.85,35 2.36,48.86,40.
                        If tracksSegText.Length > 0 Then
                            tracksSegText.Append(" ")
                        End If
                        tracksSegText.Append(trkpt.lon.ToString(App.gAppUSCultureInfo) & "," & trkpt.lat.ToString(App.gAppUSCultureInfo) & "," & If(Not IsNothing(trkpt.ele), trkpt.ele.ToString(App.gAppUSCultureInfo), "0"))

                        ' Each track point also gets its own Placemark in the points folder, using
                        ' the same coordinate text as the line.
                        Dim placemarkNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Placemark")

                        Dim placemarkNodeName As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
                        ' Points are named by their one-based position within the segment, so
                        ' numbering restarts at 1 for every segment and names repeat across
                        ' segments.
                        placemarkNodeName.AppendChild(Xml.CreateTextNode((kp + 1).ToString()))
                        placemarkNode.AppendChild(placemarkNodeName)

                        ' Uses the same Date.MinValue sentinel and the same literal-T-and-Z
                        ' pattern as the waypoints.
                        If trkpt.timeUtc <> Date.MinValue Then
                            Dim whenNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "when")
                            whenNode.AppendChild(Xml.CreateTextNode(trkpt.timeUtc.ToString("yyyy-MM-ddTHH:mm:ssZ", System.Globalization.CultureInfo.InvariantCulture)))
                            Dim timestampNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "TimeStamp")
                            timestampNode.AppendChild(whenNode)
                            placemarkNode.AppendChild(timestampNode)
                        End If

                        Dim pStyleNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
                        pStyleNode.AppendChild(Xml.CreateTextNode("#track"))
                        placemarkNode.AppendChild(pStyleNode)

                        Dim coordinatesNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "coordinates")
                        coordinatesNode.AppendChild(Xml.CreateTextNode(trkpt.lon.ToString(App.gAppUSCultureInfo) & "," & trkpt.lat.ToString(App.gAppUSCultureInfo) & "," & If(Not IsNothing(trkpt.ele), trkpt.ele.ToString(App.gAppUSCultureInfo), "0")))
                        Dim pointNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Point")
                        pointNode.AppendChild(coordinatesNode)
                        placemarkNode.AppendChild(pointNode)

                        ptsNode.AppendChild(placemarkNode)

                    Next

                    ' A segment without points leaves the builder empty and adds no LineString.
                    ' tessellate 1 lets the line follow the ground surface in KML viewers.
                    If tracksSegText.Length > 0 Then
                        Dim trackLineCoordinatesNode As Xml.XmlElement = App.KmlCreateElement(Xml, "coordinates")
                        trackLineCoordinatesNode.AppendChild(Xml.CreateTextNode(tracksSegText.ToString))
                        Dim trackLineTessellateNode As Xml.XmlElement = App.KmlCreateElement(Xml, "tessellate")
                        trackLineTessellateNode.AppendChild(Xml.CreateTextNode("1"))
                        Dim trackLine As Xml.XmlElement = App.KmlCreateElement(Xml, "LineString")
                        trackLine.AppendChild(trackLineTessellateNode)
                        trackLine.AppendChild(trackLineCoordinatesNode)
                        trackLineNodes.Add(trackLine)
                    End If

                Next

                ' When no segment has points, the track folder holds only its name, its
                ' description and the points folder, with no line Placemark.
                If trackLineNodes.Count > 0 Then
                    Dim pTrackNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Placemark")

                    Dim pTrackNodeName As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
                    pTrackNodeName.AppendChild(Xml.CreateTextNode(trkNameText))
                    pTrackNode.AppendChild(pTrackNodeName)

                    Dim pTrackNodeStyleUrl As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
                    pTrackNodeStyleUrl.AppendChild(Xml.CreateTextNode("#trackLineStyle"))
                    pTrackNode.AppendChild(pTrackNodeStyleUrl)

                    ' A single segment puts its LineString directly in the Placemark. Two or more
                    ' are wrapped in a MultiGeometry, because a KML Placemark holds one geometry
                    ' element, so three non-empty segments give one MultiGeometry holding three
                    ' LineStrings.
                    If trackLineNodes.Count = 1 Then
                        pTrackNode.AppendChild(trackLineNodes.Item(0))
                    Else
                        Dim pTrackNodesMultiGeometryNode As Xml.XmlElement = App.KmlCreateElement(Xml, "MultiGeometry")
                        For Each trackLineNode In trackLineNodes
                            pTrackNodesMultiGeometryNode.AppendChild(trackLineNode)
                        Next
                        pTrackNode.AppendChild(pTrackNodesMultiGeometryNode)
                    End If

                    trackNode.AppendChild(pTrackNode)
                End If

                ' Appended only now, after its points folder and optional line Placemark are
                ' complete.
                tracksNode.AppendChild(trackNode)

            Next

        Next

    End Sub

    ''' <summary>
    ''' Appends the route styles and a routes Folder. Each GPX route becomes a sub-Folder with its
    ''' description, a folder of route point Placemarks, and one line Placemark through all route
    ''' points in order. A route has no segments, so it gets at most one LineString.
    ''' </summary>
    Friend Sub AddRoutes()

        ' route_n uses a pushpin icon at scale 1 with the same hotSpot values as the waypoint
        ' styles. route_h below differs only in its scale of 1.2.
        Dim scaleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "scale")
        scaleNormalNode.AppendChild(Xml.CreateTextNode("1"))
        Dim hrefNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "href")
        hrefNormalNode.AppendChild(Xml.CreateTextNode("http://maps.google.com/mapfiles/kml/pushpin/red-pushpin.png"))
        Dim iconNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Icon")
        iconNormalNode.AppendChild(hrefNormalNode)
        Dim iconStyleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "IconStyle")
        iconStyleNormalNode.AppendChild(scaleNormalNode)
        iconStyleNormalNode.AppendChild(iconNormalNode)
        Dim styleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Style")
        styleNormalNode.SetAttribute("id", "route_n")
        styleNormalNode.AppendChild(iconStyleNormalNode)
        Dim hotSpotNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "hotSpot")
        hotSpotNormalNode.SetAttribute("x", "20")
        hotSpotNormalNode.SetAttribute("y", "2")
        hotSpotNormalNode.SetAttribute("xunits", "pixels")
        hotSpotNormalNode.SetAttribute("yunits", "pixels")
        iconStyleNormalNode.AppendChild(hotSpotNormalNode)
        Document.AppendChild(styleNormalNode)

        Dim scaleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "scale")
        scaleHighlightNode.AppendChild(Xml.CreateTextNode("1.2"))
        Dim hrefHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "href")
        hrefHighlightNode.AppendChild(Xml.CreateTextNode("http://maps.google.com/mapfiles/kml/pushpin/red-pushpin.png"))
        Dim iconHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Icon")
        iconHighlightNode.AppendChild(hrefHighlightNode)
        Dim iconStyleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "IconStyle")
        iconStyleHighlightNode.AppendChild(scaleHighlightNode)
        iconStyleHighlightNode.AppendChild(iconHighlightNode)
        Dim styleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Style")
        styleHighlightNode.SetAttribute("id", "route_h")
        styleHighlightNode.AppendChild(iconStyleHighlightNode)
        Dim hotSpotHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "hotSpot")
        hotSpotHighlightNode.SetAttribute("x", "20")
        hotSpotHighlightNode.SetAttribute("y", "2")
        hotSpotHighlightNode.SetAttribute("xunits", "pixels")
        hotSpotHighlightNode.SetAttribute("yunits", "pixels")
        iconStyleHighlightNode.AppendChild(hotSpotHighlightNode)
        Document.AppendChild(styleHighlightNode)

        ' StyleMap route ties normal to #route_n and highlight to #route_h. Route point Placemarks
        ' refer to it as #route.
        Dim styleMapNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "StyleMap")
        styleMapNode.SetAttribute("id", "route")
        Dim routePairNormalPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Pair")
        Dim routePairNormalKeyPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "key")
        routePairNormalKeyPhotoNode.AppendChild(Xml.CreateTextNode("normal"))
        routePairNormalPhotoNode.AppendChild(routePairNormalKeyPhotoNode)
        Dim routePairNormalUrlPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
        routePairNormalUrlPhotoNode.AppendChild(Xml.CreateTextNode("#route_n"))
        routePairNormalPhotoNode.AppendChild(routePairNormalUrlPhotoNode)
        styleMapNode.AppendChild(routePairNormalPhotoNode)
        Dim routePairHighlightPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Pair")
        Dim routePairHighlightKeyPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "key")
        routePairHighlightKeyPhotoNode.AppendChild(Xml.CreateTextNode("highlight"))
        routePairHighlightPhotoNode.AppendChild(routePairHighlightKeyPhotoNode)
        Dim routePairHighlightUrlPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
        routePairHighlightUrlPhotoNode.AppendChild(Xml.CreateTextNode("#route_h"))
        routePairHighlightPhotoNode.AppendChild(routePairHighlightUrlPhotoNode)
        styleMapNode.AppendChild(routePairHighlightPhotoNode)
        Document.AppendChild(styleMapNode)

        ' Line style for the route Placemark. It has the same width as the track line but colour
        ' 990000FF, also in aabbggrr order.
        Dim styleRouteLineNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Style")
        styleRouteLineNode.SetAttribute("id", "routeLineStyle")
        Dim lineStyleNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "LineStyle")
        Dim lineStyleColorNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "color")
        lineStyleColorNode.AppendChild(Xml.CreateTextNode("990000FF"))
        lineStyleNode.AppendChild(lineStyleColorNode)
        Dim lineStyleWidthNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "width")
        lineStyleWidthNode.AppendChild(Xml.CreateTextNode("4"))
        lineStyleNode.AppendChild(lineStyleWidthNode)
        styleRouteLineNode.AppendChild(lineStyleNode)
        Document.AppendChild(styleRouteLineNode)

        ' Top-level folder for all routes, labelled Messages.KmlRoutes.
        Dim routesNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Folder")
        Dim nameRoutesNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
        nameRoutesNode.AppendChild(Xml.CreateTextNode(My.Resources.Messages.KmlRoutes))
        routesNode.AppendChild(nameRoutesNode)
        Document.AppendChild(routesNode)

        For i = 0 To App.gGpxs.gpxFileCollection.Count - 1

            For j = 0 To App.gGpxs.gpxFileCollection(i).gpxs.rteCollection.Count - 1

                Dim rte As Cartography.XsdGpx.rteType = App.gGpxs.gpxFileCollection(i).gpxs.rteCollection.Item(j)

                ' The fallback name is rte plus the one-based index within the file, such as rte1.
                ' It names both the route folder and its line Placemark.
                Dim rteNameText As String
                If Not IsNothing(rte.name) AndAlso rte.name <> "" Then
                    rteNameText = rte.name
                Else
                    rteNameText = "rte" & (j + 1).ToString()
                End If

                Dim routeNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Folder")
                Dim routeNameNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
                routeNameNode.AppendChild(Xml.CreateTextNode(rteNameText))
                routeNode.AppendChild(routeNameNode)

                ' The route-level description joins encoded desc, cmt and then the links, written
                ' as anchors or plain hrefs and separated by <br/>.
                Dim descriptionText As String = ""
                If Not IsNothing(rte.desc) AndAlso rte.desc <> "" Then
                    descriptionText = System.Net.WebUtility.HtmlEncode(rte.desc)
                End If
                If Not IsNothing(rte.cmt) AndAlso rte.cmt <> "" Then
                    If descriptionText <> "" Then
                        descriptionText &= "<br/>"
                    End If
                    descriptionText &= System.Net.WebUtility.HtmlEncode(rte.cmt)
                End If

                For k = 0 To rte.linkCollection.Count - 1
                    Dim linkText = rte.linkCollection.Item(k).text
                    Dim linkHref = rte.linkCollection.Item(k).href

                    If Not IsNothing(linkHref) AndAlso linkHref <> "" Then

                        If descriptionText <> "" Then
                            descriptionText &= "<br/>"
                        End If

                        If Not IsNothing(linkText) AndAlso linkText <> "" Then
                            descriptionText &= "<a href=""" & System.Net.WebUtility.HtmlEncode(linkHref) & """>" & System.Net.WebUtility.HtmlEncode(linkText) & "</a>"
                        Else
                            descriptionText &= System.Net.WebUtility.HtmlEncode(linkHref)
                        End If

                    End If
                Next

                If descriptionText <> "" Then
                    Dim routeDescriptionNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "description")
                    routeDescriptionNode.AppendChild(Xml.CreateCDataSection(descriptionText))
                    routeNode.AppendChild(routeDescriptionNode)
                End If

                ' Points folder for the route, labelled with Messages.KmlWaypoints and not with
                ' the Messages.KmlPoints used for tracks.
                Dim ptsNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Folder")
                Dim namePtsNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
                namePtsNode.AppendChild(Xml.CreateTextNode(My.Resources.Messages.KmlWaypoints))
                ptsNode.AppendChild(namePtsNode)
                routeNode.AppendChild(ptsNode)

                ' One coordinate string for the whole route, made of tuples separated by spaces in
                ' rtept order.
                Dim routeLineText As New System.Text.StringBuilder
                For k = 0 To rte.rteptCollection.Count - 1

                    Dim rtept As Cartography.XsdGpx.wptType = rte.rteptCollection.Item(k)

                    If routeLineText.Length > 0 Then
                        routeLineText.Append(" ")
                    End If
                    routeLineText.Append(rtept.lon.ToString(App.gAppUSCultureInfo) & "," & rtept.lat.ToString(App.gAppUSCultureInfo) & "," & If(Not IsNothing(rtept.ele), rtept.ele.ToString(App.gAppUSCultureInfo), "0"))

                    Dim placemarkNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Placemark")

                    ' A route point uses its own name when it has one; otherwise it uses its
                    ' one-based position, so the fourth point becomes 4.
                    If Not IsNothing(rtept.name) AndAlso rtept.name <> "" Then
                        Dim placemarkNodeName As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
                        placemarkNodeName.AppendChild(Xml.CreateTextNode(rtept.name))
                        placemarkNode.AppendChild(placemarkNodeName)
                    Else
                        Dim placemarkNodeName As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
                        placemarkNodeName.AppendChild(Xml.CreateTextNode((k + 1).ToString))
                        placemarkNode.AppendChild(placemarkNodeName)
                    End If

                    ' Per-point description order is desc, cmt, date, altitude and then links.
                    ' Links come last here, whereas for waypoints they come before the date.
                    Dim placemarkDescriptionText As String = ""
                    If Not IsNothing(rtept.desc) AndAlso rtept.desc <> "" Then
                        placemarkDescriptionText = System.Net.WebUtility.HtmlEncode(rtept.desc)
                    End If
                    If Not IsNothing(rtept.cmt) AndAlso rtept.cmt <> "" Then
                        If placemarkDescriptionText <> "" Then
                            placemarkDescriptionText &= "<br/>"
                        End If
                        placemarkDescriptionText &= System.Net.WebUtility.HtmlEncode(rtept.cmt)
                    End If

                    ' Uses the same date pattern and Messages.KmlDate label as the waypoint
                    ' description.
                    If rtept.ptimeSpecified Then
                        If placemarkDescriptionText <> "" Then
                            placemarkDescriptionText &= "<br/>"
                        End If
                        placemarkDescriptionText &= My.Resources.Messages.KmlDate & ": " & rtept.time.ToString("dd/MM/yyyy HH:mm:ss")
                    End If

                    ' Uses the same 0.## US-culture altitude format as the waypoints, so 7.5
                    ' prints as 7.5 m.
                    If rtept.peleSpecified Then
                        If placemarkDescriptionText <> "" Then
                            placemarkDescriptionText &= "<br/>"
                        End If
                        placemarkDescriptionText &= My.Resources.Messages.KmlAltitude & ": " & rtept.ele.ToString("0.##", App.gAppUSCultureInfo) & " m"
                    End If

                    ' Route point links never become inline images; they are written only as
                    ' anchors or plain encoded hrefs.
                    For l = 0 To rtept.linkCollection.Count - 1
                        Dim linkText = rtept.linkCollection.Item(l).text
                        Dim linkHref = rtept.linkCollection.Item(l).href

                        If Not IsNothing(linkHref) AndAlso linkHref <> "" Then

                            If placemarkDescriptionText <> "" Then
                                placemarkDescriptionText &= "<br/>"
                            End If

                            If Not IsNothing(linkText) AndAlso linkText <> "" Then
                                placemarkDescriptionText &= "<a href=""" & System.Net.WebUtility.HtmlEncode(linkHref) & """>" & System.Net.WebUtility.HtmlEncode(linkText) & "</a>"
                            Else
                                placemarkDescriptionText &= System.Net.WebUtility.HtmlEncode(linkHref)
                            End If

                        End If
                    Next

                    ' Only points with some description text get a description element.
                    If placemarkDescriptionText <> "" Then
                        Dim placemarkDescriptionNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "description")
                        placemarkDescriptionNode.AppendChild(Xml.CreateCDataSection(placemarkDescriptionText))
                        placemarkNode.AppendChild(placemarkDescriptionNode)
                    End If

                    ' Each route point uses the #route StyleMap.
                    Dim pStyleNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
                    pStyleNode.AppendChild(Xml.CreateTextNode("#route"))
                    placemarkNode.AppendChild(pStyleNode)

                    Dim coordinatesNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "coordinates")
                    coordinatesNode.AppendChild(Xml.CreateTextNode(rtept.lon.ToString(App.gAppUSCultureInfo) & "," & rtept.lat.ToString(App.gAppUSCultureInfo) & "," & If(Not IsNothing(rtept.ele), rtept.ele.ToString(App.gAppUSCultureInfo), "0")))
                    Dim pointNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Point")
                    pointNode.AppendChild(coordinatesNode)
                    placemarkNode.AppendChild(pointNode)

                    ptsNode.AppendChild(placemarkNode)

                Next

                ' Only a route with at least one point gets a line Placemark. A route with one
                ' point still gets a LineString holding a single tuple.
                If routeLineText.Length > 0 Then
                    Dim pRouteNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Placemark")

                    Dim pRouteNodeName As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
                    pRouteNodeName.AppendChild(Xml.CreateTextNode(rteNameText))
                    pRouteNode.AppendChild(pRouteNodeName)

                    Dim pRouteNodeStyleUrl As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
                    pRouteNodeStyleUrl.AppendChild(Xml.CreateTextNode("#routeLineStyle"))
                    pRouteNode.AppendChild(pRouteNodeStyleUrl)

                    Dim routeLineCoordinatesNode As Xml.XmlElement = App.KmlCreateElement(Xml, "coordinates")
                    routeLineCoordinatesNode.AppendChild(Xml.CreateTextNode(routeLineText.ToString))
                    Dim routeLineTessellateNode As Xml.XmlElement = App.KmlCreateElement(Xml, "tessellate")
                    routeLineTessellateNode.AppendChild(Xml.CreateTextNode("1"))
                    Dim routeLine As Xml.XmlElement = App.KmlCreateElement(Xml, "LineString")
                    routeLine.AppendChild(routeLineTessellateNode)
                    routeLine.AppendChild(routeLineCoordinatesNode)
                    pRouteNode.AppendChild(routeLine)

                    routeNode.AppendChild(pRouteNode)
                End If

                routesNode.AppendChild(routeNode)

            Next

        Next

    End Sub

    ''' <summary>
    ''' Appends the photo styles and a photos Folder with one Placemark per photo of every loaded
    ''' photo file. Each Placemark carries an HTML description, a Camera view, the #photo style and
    ''' a Point.
    ''' </summary>
    Friend Sub AddPhotos()

        ' photo_n uses a camera icon at scale 1 and a LabelStyle with scale 0, so photo names are
        ' hidden until highlighted. photo_h below has no LabelStyle.
        Dim scaleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "scale")
        scaleNormalNode.AppendChild(Xml.CreateTextNode("1"))
        Dim hrefNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "href")
        hrefNormalNode.AppendChild(Xml.CreateTextNode("http://maps.google.com/mapfiles/kml/shapes/camera.png"))
        Dim iconNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Icon")
        iconNormalNode.AppendChild(hrefNormalNode)
        Dim iconStyleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "IconStyle")
        iconStyleNormalNode.AppendChild(scaleNormalNode)
        iconStyleNormalNode.AppendChild(iconNormalNode)
        Dim labelStyleNormalNodeScale As System.Xml.XmlElement = App.KmlCreateElement(Xml, "scale")
        labelStyleNormalNodeScale.AppendChild(Xml.CreateTextNode("0"))
        Dim labelStyleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "LabelStyle")
        labelStyleNormalNode.AppendChild(labelStyleNormalNodeScale)
        Dim styleNormalNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Style")
        styleNormalNode.SetAttribute("id", "photo_n")
        styleNormalNode.AppendChild(iconStyleNormalNode)
        styleNormalNode.AppendChild(labelStyleNormalNode)
        Document.AppendChild(styleNormalNode)

        Dim scaleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "scale")
        scaleHighlightNode.AppendChild(Xml.CreateTextNode("1.2"))
        Dim hrefHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "href")
        hrefHighlightNode.AppendChild(Xml.CreateTextNode("http://maps.google.com/mapfiles/kml/shapes/camera.png"))
        Dim iconHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Icon")
        iconHighlightNode.AppendChild(hrefHighlightNode)
        Dim iconStyleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "IconStyle")
        iconStyleHighlightNode.AppendChild(scaleHighlightNode)
        iconStyleHighlightNode.AppendChild(iconHighlightNode)
        Dim styleHighlightNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Style")
        styleHighlightNode.SetAttribute("id", "photo_h")
        styleHighlightNode.AppendChild(iconStyleHighlightNode)
        Document.AppendChild(styleHighlightNode)

        ' StyleMap photo links normal to #photo_n and highlight to #photo_h.
        Dim styleMapNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "StyleMap")
        styleMapNode.SetAttribute("id", "photo")
        Dim photoPairNormalPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Pair")
        Dim photoPairNormalKeyPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "key")
        photoPairNormalKeyPhotoNode.AppendChild(Xml.CreateTextNode("normal"))
        photoPairNormalPhotoNode.AppendChild(photoPairNormalKeyPhotoNode)
        Dim photoPairNormalUrlPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
        photoPairNormalUrlPhotoNode.AppendChild(Xml.CreateTextNode("#photo_n"))
        photoPairNormalPhotoNode.AppendChild(photoPairNormalUrlPhotoNode)
        styleMapNode.AppendChild(photoPairNormalPhotoNode)
        Dim photoPairHighlightPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Pair")
        Dim photoPairHighlightKeyPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "key")
        photoPairHighlightKeyPhotoNode.AppendChild(Xml.CreateTextNode("highlight"))
        photoPairHighlightPhotoNode.AppendChild(photoPairHighlightKeyPhotoNode)
        Dim photoPairHighlightUrlPhotoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
        photoPairHighlightUrlPhotoNode.AppendChild(Xml.CreateTextNode("#photo_h"))
        photoPairHighlightPhotoNode.AppendChild(photoPairHighlightUrlPhotoNode)
        styleMapNode.AppendChild(photoPairHighlightPhotoNode)
        Document.AppendChild(styleMapNode)

        ' Top-level folder for all photos, labelled Messages.KmlPhotos.
        Dim photosNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Folder")
        Dim namePhotosNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
        namePhotosNode.AppendChild(Xml.CreateTextNode(My.Resources.Messages.KmlPhotos))
        photosNode.AppendChild(namePhotosNode)
        Document.AppendChild(photosNode)

        ' Walks App.gPhotos rather than the GPX collections, file by file and then photo by photo.
        For i = 0 To App.gPhotos.photoFileCollection.Count - 1

            For j = 0 To App.gPhotos.photoFileCollection(i).photos.photoCollection.Count - 1

                Dim photo As Cartography.XsdPhotos.photoType = App.gPhotos.photoFileCollection(i).photos.photoCollection.Item(j)

                Dim photoNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Placemark")

                Dim photoNodeName As System.Xml.XmlElement = App.KmlCreateElement(Xml, "name")
                ' photo.filename is used verbatim as the Placemark name, including any path it
                ' holds. No fallback name is used when it is empty.
                photoNodeName.AppendChild(Xml.CreateTextNode(photo.filename))
                photoNode.AppendChild(photoNodeName)

                Dim photoDescription As String = ""
                ' Uses the same guarded FileInfo construction as the waypoint links. A filename
                ' that cannot be parsed leaves photoFile as Nothing, which leaves out both the
                ' image and the path line below.
                Dim photoFile As IO.FileInfo = Nothing
                Try
                    photoFile = New System.IO.FileInfo(photo.filename)
                Catch ex As Exception
                End Try
                ' The image comes first in the description, before title and comment. It is added
                ' only for an existing file whose extension is in App.cPhotoExts.
                If Not IsNothing(photoFile) AndAlso
                        photoFile.Exists AndAlso
                        App.cPhotoExts.Contains(photoFile.Extension.ToLowerInvariant()) Then
                    photoDescription &= "<img style=""max-width:@WIDTH@px;"" src=""file:///@URL@"">".
                        Replace("@WIDTH@", App.gPreferences.photo.previewGEWidth.ToString()).
                        Replace("@URL@", System.Net.WebUtility.HtmlEncode(photoFile.FullName.Replace("\", "/")))
                End If
                ' After the image come the encoded title and comment, then date, altitude,
                ' direction and camera, each separated by <br/> from whatever came before.
                If Not IsNothing(photo.title) AndAlso photo.title <> "" Then
                    If photoDescription <> "" Then
                        photoDescription &= "<br/>"
                    End If
                    photoDescription &= System.Net.WebUtility.HtmlEncode(photo.title)
                End If
                If Not IsNothing(photo.comment) AndAlso photo.comment <> "" Then
                    If photoDescription <> "" Then
                        photoDescription &= "<br/>"
                    End If
                    photoDescription &= System.Net.WebUtility.HtmlEncode(photo.comment)
                End If
                If photo.ptimeSpecified Then
                    If photoDescription <> "" Then
                        photoDescription &= "<br/>"
                    End If
                    photoDescription &= My.Resources.Messages.KmlDate & ": " & photo.time.ToString("dd/MM/yyyy HH:mm:ss")
                End If
                If photo.peleSpecified Then
                    If photoDescription <> "" Then
                        photoDescription &= "<br/>"
                    End If
                    photoDescription &= My.Resources.Messages.KmlAltitude & ": " & photo.ele.ToString("0.##", App.gAppUSCultureInfo) & " m"
                End If
                ' Direction uses the 0.# format, so 180.04 prints as 180 followed by a degree
                ' sign.
                If photo.pdirectionSpecified Then
                    If photoDescription <> "" Then
                        photoDescription &= "<br/>"
                    End If
                    photoDescription &= My.Resources.Messages.KmlShootingDirection & ": " & photo.direction.ToString("0.#", App.gAppUSCultureInfo) & "°"
                End If
                ' A camera line appears when make or model is non-empty. When both are present
                ' they are joined by one space, so make X and model Y give X Y; with only a model,
                ' that model alone follows the label.
                If (Not IsNothing(photo.equipMake) AndAlso photo.equipMake <> "") OrElse
                    (Not IsNothing(photo.equipModel) AndAlso photo.equipModel <> "") Then
                    If photoDescription <> "" Then
                        photoDescription &= "<br/>"
                    End If
                    photoDescription &= My.Resources.Messages.KmlCamera & ": "
                    If Not IsNothing(photo.equipMake) AndAlso photo.equipMake <> "" Then
                        photoDescription &= System.Net.WebUtility.HtmlEncode(photo.equipMake)
                    End If
                    If Not IsNothing(photo.equipModel) AndAlso photo.equipModel <> "" Then
                        If Not IsNothing(photo.equipMake) AndAlso photo.equipMake <> "" Then
                            photoDescription &= " "
                        End If
                        photoDescription &= System.Net.WebUtility.HtmlEncode(photo.equipModel)
                    End If
                End If
                ' The full path is added whenever FileInfo was built, even if the file does not
                ' exist or is not an image, so a missing photo still shows the path where it was
                ' expected.
                If Not IsNothing(photoFile) AndAlso photoFile.FullName <> "" Then
                    If photoDescription <> "" Then
                        photoDescription &= "<br/>"
                    End If
                    photoDescription &= System.Net.WebUtility.HtmlEncode(photoFile.FullName)
                End If
                ' Wrapped in CDATA as elsewhere, and skipped when every part was empty.
                If photoDescription <> "" Then
                    Dim photoNodeDescription As System.Xml.XmlElement = App.KmlCreateElement(Xml, "description")
                    photoNodeDescription.AppendChild(Xml.CreateCDataSection(photoDescription))
                    photoNode.AppendChild(photoNodeDescription)
                End If

                ' The Camera element sets the view for this Placemark at the photo's longitude and
                ' latitude. Altitude, tilt and roll are fixed literals, and heading comes from
                ' photo.direction.
                Dim photoCameraNodeLongitude As System.Xml.XmlElement = App.KmlCreateElement(Xml, "longitude")
                photoCameraNodeLongitude.AppendChild(Xml.CreateTextNode(photo.lon.ToString(App.gAppUSCultureInfo)))

                Dim photoCameraNodeLatitude As System.Xml.XmlElement = App.KmlCreateElement(Xml, "latitude")
                photoCameraNodeLatitude.AppendChild(Xml.CreateTextNode(photo.lat.ToString(App.gAppUSCultureInfo)))

                Dim photoCameraNodeAltitude As System.Xml.XmlElement = App.KmlCreateElement(Xml, "altitude")
                photoCameraNodeAltitude.AppendChild(Xml.CreateTextNode("100"))

                Dim photoCameraNodeHeading As System.Xml.XmlElement = App.KmlCreateElement(Xml, "heading")
                ' Heading is written with the US culture, so the decimal separator is a dot.
                photoCameraNodeHeading.AppendChild(Xml.CreateTextNode(photo.direction.ToString(App.gAppUSCultureInfo)))

                Dim photoCameraNodeTilt As System.Xml.XmlElement = App.KmlCreateElement(Xml, "tilt")
                photoCameraNodeTilt.AppendChild(Xml.CreateTextNode("90"))

                Dim photoCameraNodeRoll As System.Xml.XmlElement = App.KmlCreateElement(Xml, "roll")
                photoCameraNodeRoll.AppendChild(Xml.CreateTextNode("0"))

                ' Children are appended in the order longitude, latitude, altitude, heading, tilt,
                ' roll, which is the order the KML schema lists for Camera.
                Dim photoCameraNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Camera")
                photoCameraNode.AppendChild(photoCameraNodeLongitude)
                photoCameraNode.AppendChild(photoCameraNodeLatitude)
                photoCameraNode.AppendChild(photoCameraNodeAltitude)
                photoCameraNode.AppendChild(photoCameraNodeHeading)
                photoCameraNode.AppendChild(photoCameraNodeTilt)
                photoCameraNode.AppendChild(photoCameraNodeRoll)
                photoNode.AppendChild(photoCameraNode)

                ' #photo refers to the StyleMap defined at the top of this method.
                Dim pStyleNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "styleUrl")
                pStyleNode.AppendChild(Xml.CreateTextNode("#photo"))
                photoNode.AppendChild(pStyleNode)

                ' Point coordinates are lon,lat,altitude with the same US formatting. The fallback
                ' altitude text here is 100, not the 0 used for waypoints, tracks and routes.
                Dim coordinatesNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "coordinates")
                coordinatesNode.AppendChild(Xml.CreateTextNode(photo.lon.ToString(App.gAppUSCultureInfo) & "," & photo.lat.ToString(App.gAppUSCultureInfo) & "," & If(Not IsNothing(photo.ele), photo.ele.ToString(App.gAppUSCultureInfo), "100")))
                Dim pointNode As System.Xml.XmlElement = App.KmlCreateElement(Xml, "Point")
                pointNode.AppendChild(coordinatesNode)
                photoNode.AppendChild(pointNode)

                ' The Placemark is attached to the folder only after all of its children are in
                ' place.
                photosNode.AppendChild(photoNode)

            Next

        Next

    End Sub

End Class
