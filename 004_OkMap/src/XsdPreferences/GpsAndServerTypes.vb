' Defines five XML-serializable preference records: two with serial-link settings (port, parity,
' stop bits, baud, datum), a listener, a talker and a web server record, all mapped to qualified
' elements of one preferences namespace. Each setting lives in a public p-prefixed field that
' carries the XmlElement mapping, while a same-named XmlIgnore property wraps it for program code,
' so XmlSerializer reads and writes only the fields. Value-type settings pair their field with a
' pXxxSpecified flag that the property setter raises and the serializer checks to decide whether
' the element is written. Child objects are created lazily by their getters, so merely reading one
' can add an element to the next save.
Imports System.ComponentModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace XsdPreferences

    ''' <summary>
    ''' Definizione dati movimenti GPS
    ''' </summary>
    <Serializable()>
    <XmlType(TypeName:="gpsSerialType", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Class gpsSerialType

        ''' <summary>
        ''' XmlSerializer maps this public field, not the property, to the maker element. With
        ''' IsNullable False, a field left as Nothing writes no element on save, and a document
        ''' without the element leaves the field Nothing on load.
        ''' </summary>
        <XmlElement("maker", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pmaker As String
        ''' <summary>
        ''' XmlIgnore keeps the wrapper out of serialization, so the value is not written a second
        ''' time under the property's name. The property passes values through with no validation.
        ''' </summary>
        <XmlIgnore()>
        Public Property maker() As String
            Get
                Return Me.pmaker
            End Get
            Set(ByVal value As String)
                Me.pmaker = value
            End Set
        End Property

        ''' <summary>
        ''' Datum di trasferimento dei dati.
        ''' </summary>
        <XmlElement("transferDatum", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Type:=GetType(datumType), Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public ptransferDatum As datumType
        ''' <summary>
        ''' Unlike maker, this property never hands Nothing back to the caller.
        ''' </summary>
        <XmlIgnore()>
        Public Property transferDatum() As datumType
            Get
                ' The first read on a record whose datum was never loaded or assigned allocates a
                ' default datumType and stores it in the field. From then on the field is not
                ' Nothing, so the next save writes a transferDatum element even if the caller only
                ' inspected it.
                If (Me.ptransferDatum Is Nothing) Then
                    Me.ptransferDatum = New datumType()
                End If
                Return Me.ptransferDatum
            End Get
            Set(ByVal value As datumType)
                ' Assigning Nothing is accepted and clears the field, so the element is dropped on
                ' save. The next read then creates a fresh default instance again.
                Me.ptransferDatum = value
            End Set
        End Property

        ''' <summary>
        ''' File dove salvare i pacchetti NMEA ricevuti.
        ''' </summary>
        <XmlElement("debugFile", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pdebugFile As String
        ''' <summary>
        ''' The path is stored exactly as given; this class neither checks it nor opens the file.
        ''' </summary>
        <XmlIgnore()>
        Public Property debugFile() As String
            Get
                Return Me.pdebugFile
            End Get
            Set(ByVal value As String)
                Me.pdebugFile = value
            End Set
        End Property

        ''' <summary>
        ''' Seriale da aprire.
        ''' </summary>
        <XmlElement("serialPort", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pserialPort As String
        ''' <summary>
        ''' The port name is a plain string, and nothing here checks that such a port exists.
        ''' </summary>
        <XmlIgnore()>
        Public Property serialPort() As String
            Get
                Return Me.pserialPort
            End Get
            Set(ByVal value As String)
                Me.pserialPort = value
            End Set
        End Property

        ''' <summary>
        ''' Parità dati seriali.
        ''' </summary>
        <XmlElement("parity", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pparity As dataParityType
        ''' <summary>
        ''' Parity is a value type and can never be Nothing, so whether it appears in the XML is
        ''' tracked by pparitySpecified instead of by the field itself.
        ''' </summary>
        <XmlIgnore()>
        Public Property parity() As dataParityType
            Get
                Return Me.pparity
            End Get
            Set(ByVal value As dataParityType)
                Me.pparity = value
                ' The flag is raised on every assignment, so even the type's default value is
                ' written out once set through the property. Code that writes pparity directly
                ' skips this line, and the element stays omitted unless the flag is also set.
                Me.pparitySpecified = True
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer pairs a member X with a Boolean named XSpecified. On save it writes
        ''' pparity only while this flag is True, and on load it sets the flag True when a parity
        ''' element is present. The flag starts False, so a record built in code saves without
        ''' parity until the setter runs.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pparitySpecified As Boolean

        ''' <summary>
        ''' Bit di stop.
        ''' </summary>
        <XmlElement("stopBits", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pstopBits As dataStopBitType
        ''' <summary>
        ''' stopBits uses the same presence pattern as parity. A new instance serializes with no
        ''' stopBits element; after any assignment through this property, the element appears.
        ''' </summary>
        <XmlIgnore()>
        Public Property stopBits() As dataStopBitType
            Get
                Return Me.pstopBits
            End Get
            Set(ByVal value As dataStopBitType)
                ' The value is stored before the flag is raised. Both steps sit inside the setter,
                ' so callers never see the flag True while the old value is still in place.
                Me.pstopBits = value
                Me.pstopBitsSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Like pparitySpecified, this flag is read by the serializer to decide whether pstopBits
        ''' is written, and is set by it when loading.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pstopBitsSpecified As Boolean

        ''' <summary>
        ''' Velocità trasferimento dati.
        ''' </summary>
        <XmlElement("transferBaud", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public ptransferBaud As Integer
        ''' <summary>
        ''' An Integer field defaults to 0, so only the flag can tell an unset baud rate apart from
        ''' an explicit 0.
        ''' </summary>
        <XmlIgnore()>
        Public Property transferBaud() As Integer
            Get
                Return Me.ptransferBaud
            End Get
            Set(ByVal value As Integer)
                Me.ptransferBaud = value
                ' Example: transferBaud = 4800 stores 4800 and sets the flag, so the next save
                ' writes transferBaud with 4800. Setting it back to 0 still writes 0, because the
                ' flag stays True.
                Me.ptransferBaudSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class resets this or the other Specified flags to False. Only a direct
        ''' write to the flag field removes the element from later saves.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public ptransferBaudSpecified As Boolean

    End Class

    ''' <summary>
    ''' Definizione dati movimenti NMEA.
    ''' </summary>
    <Serializable()>
    <XmlType(TypeName:="nmeaType", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Class nmeaType

        ''' <summary>
        ''' Datum di trasferimento dei dati.
        ''' </summary>
        <XmlElement("transferDatum", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Type:=GetType(datumType), Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public ptransferDatum As datumType
        ''' <summary>
        ''' This record carries every setting of gpsSerialType except maker, under the same element
        ''' names and namespace. The two classes share no base type, so a change to one must be
        ''' copied by hand to the other.
        ''' </summary>
        <XmlIgnore()>
        Public Property transferDatum() As datumType
            Get
                ' Same lazy creation as in gpsSerialType: reading transferDatum on a record loaded
                ' without that element makes the element appear on the next save.
                If (Me.ptransferDatum Is Nothing) Then
                    Me.ptransferDatum = New datumType()
                End If
                Return Me.ptransferDatum
            End Get
            Set(ByVal value As datumType)
                ' Assigning Nothing clears the field and removes the element from the next save,
                ' until the getter recreates it.
                Me.ptransferDatum = value
            End Set
        End Property

        ''' <summary>
        ''' File dove salvare i pacchetti NMEA ricevuti.
        ''' </summary>
        <XmlElement("debugFile", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pdebugFile As String
        ''' <summary>
        ''' The file path is only held here. An element loaded from XML ends up in this field
        ''' unchanged.
        ''' </summary>
        <XmlIgnore()>
        Public Property debugFile() As String
            Get
                Return Me.pdebugFile
            End Get
            Set(ByVal value As String)
                Me.pdebugFile = value
            End Set
        End Property

        ''' <summary>
        ''' Seriale da aprire.
        ''' </summary>
        <XmlElement("serialPort", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pserialPort As String
        ''' <summary>
        ''' Stored without checks, like the other string settings of this record.
        ''' </summary>
        <XmlIgnore()>
        Public Property serialPort() As String
            Get
                Return Me.pserialPort
            End Get
            Set(ByVal value As String)
                Me.pserialPort = value
            End Set
        End Property

        ''' <summary>
        ''' Parità dati seriali.
        ''' </summary>
        <XmlElement("parity", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pparity As dataParityType
        ''' <summary>
        ''' Parity here relies on its own pparitySpecified flag, which is independent of the one in
        ''' gpsSerialType.
        ''' </summary>
        <XmlIgnore()>
        Public Property parity() As dataParityType
            Get
                Return Me.pparity
            End Get
            Set(ByVal value As dataParityType)
                Me.pparity = value
                ' Setting through the property is what makes parity appear on save. Assigning
                ' pparity directly leaves the flag as it was.
                Me.pparitySpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The serializer checks this flag on save and sets it on load, by the XSpecified naming
        ''' match with pparity.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pparitySpecified As Boolean

        ''' <summary>
        ''' Bit di stop.
        ''' </summary>
        <XmlElement("stopBits", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pstopBits As dataStopBitType
        ''' <summary>
        ''' Same presence rule as parity: the element is written only after the setter or a load has
        ''' raised pstopBitsSpecified.
        ''' </summary>
        <XmlIgnore()>
        Public Property stopBits() As dataStopBitType
            Get
                Return Me.pstopBits
            End Get
            Set(ByVal value As dataStopBitType)
                Me.pstopBits = value
                ' The flag is raised even when the value assigned equals the one already stored.
                Me.pstopBitsSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The flag starts False on a new instance, so stopBits is left out until it is set.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pstopBitsSpecified As Boolean

        ''' <summary>
        ''' Velocità trasferimento dati.
        ''' </summary>
        <XmlElement("transferBaud", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public ptransferBaud As Integer
        ''' <summary>
        ''' The baud rate is an int element, and the getter returns 0 when it was never set or
        ''' loaded.
        ''' </summary>
        <XmlIgnore()>
        Public Property transferBaud() As Integer
            Get
                Return Me.ptransferBaud
            End Get
            Set(ByVal value As Integer)
                Me.ptransferBaud = value
                ' Example: after transferBaud = 9600, a save writes 9600. A record never given a
                ' baud rate writes no transferBaud element at all.
                Me.ptransferBaudSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The flag is never cleared by this class, matching the behaviour in gpsSerialType.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public ptransferBaudSpecified As Boolean

    End Class

    ''' <summary>
    ''' Definizione separata per ascoltatori messaggi del server.
    ''' </summary>
    <Serializable()>
    <XmlType(TypeName:="listenerType", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Class listenerType

        ''' <summary>
        ''' File dove salvare i pacchetti NMEA ricevuti.
        ''' </summary>
        <XmlElement("debugFile", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pdebugFile As String
        ''' <summary>
        ''' The listener's log path is held as a plain string and is omitted from the XML while it
        ''' is Nothing.
        ''' </summary>
        <XmlIgnore()>
        Public Property debugFile() As String
            Get
                Return Me.pdebugFile
            End Get
            Set(ByVal value As String)
                Me.pdebugFile = value
            End Set
        End Property

        ''' <summary>
        ''' Porta TCP ed UDP di messaggistica.
        ''' </summary>
        <XmlElement("port", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pport As Integer
        ''' <summary>
        ''' The setter stores any Integer, including negative values or values above the TCP/UDP
        ''' port range.
        ''' </summary>
        <XmlIgnore()>
        Public Property port() As Integer
            Get
                Return Me.pport
            End Get
            Set(ByVal value As Integer)
                Me.pport = value
                ' Raising the flag makes a port set in code persist. A port of 0 set through this
                ' property is still written out.
                Me.pportSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The serializer writes pport only while this flag is True and sets it when a port element
        ''' is read.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pportSpecified As Boolean

        ''' <summary>
        ''' Encoding per la conversione da ascii.
        ''' </summary>
        <XmlElement("encoding", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pencoding As String
        ''' <summary>
        ''' The encoding is kept as a name, not as an Encoding object. This class never resolves the
        ''' name, so an unrecognised value survives save and load unchanged.
        ''' </summary>
        <XmlIgnore()>
        Public Property encoding() As String
            Get
                Return Me.pencoding
            End Get
            Set(ByVal value As String)
                Me.pencoding = value
            End Set
        End Property

        ''' <summary>
        ''' Tempo di autosalvataggio dei contatori in secondi.
        ''' </summary>
        <XmlElement("autoSaveSec", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pautoSaveSec As Integer
        ''' <summary>
        ''' Per the summary the interval is in seconds. If the element was absent on load, the
        ''' getter reports 0 and pautoSaveSecSpecified stays False.
        ''' </summary>
        <XmlIgnore()>
        Public Property autoSaveSec() As Integer
            Get
                Return Me.pautoSaveSec
            End Get
            Set(ByVal value As Integer)
                Me.pautoSaveSec = value
                ' As with port, any assignment through the property, 0 included, makes the element
                ' part of the next save.
                Me.pautoSaveSecSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' This flag decides whether autoSaveSec is written, by the same XSpecified pairing as
        ''' port.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pautoSaveSecSpecified As Boolean

    End Class

    ''' <summary>
    ''' Definizione separata per trasmettitori verso server.
    ''' </summary>
    <Serializable()>
    <XmlType(TypeName:="talkerType", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Class talkerType

        ''' <summary>
        ''' File dove salvare i pacchetti NMEA.
        ''' </summary>
        <XmlElement("debugFile", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pdebugFile As String
        ''' <summary>
        ''' The talker's log path is independent of the listener's debugFile, even though both use
        ''' the same element name, because each lives in its own record.
        ''' </summary>
        <XmlIgnore()>
        Public Property debugFile() As String
            Get
                Return Me.pdebugFile
            End Get
            Set(ByVal value As String)
                Me.pdebugFile = value
            End Set
        End Property

        ''' <summary>
        ''' Indirizzo host dove mandare i messaggi.
        ''' </summary>
        <XmlElement("host", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public phost As String
        ''' <summary>
        ''' The host is stored as given, and nothing here parses or resolves it.
        ''' </summary>
        <XmlIgnore()>
        Public Property host() As String
            Get
                Return Me.phost
            End Get
            Set(ByVal value As String)
                Me.phost = value
            End Set
        End Property

        ''' <summary>
        ''' Porta TCP ed UDP di messaggistica.
        ''' </summary>
        <XmlElement("port", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pport As Integer
        ''' <summary>
        ''' This is the destination port for the talker, stored without a range check.
        ''' </summary>
        <XmlIgnore()>
        Public Property port() As Integer
            Get
                Return Me.pport
            End Get
            Set(ByVal value As Integer)
                Me.pport = value
                ' Setting the port through the property raises pportSpecified, so it is written on
                ' the next save.
                Me.pportSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The serializer checks this flag on save and sets it on load.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pportSpecified As Boolean

        ''' <summary>
        ''' Encoding per la conversione da ascii.
        ''' </summary>
        <XmlElement("encoding", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pencoding As String
        ''' <summary>
        ''' This is an encoding name, handled like listenerType.encoding: the name is stored as a
        ''' string and never resolved here.
        ''' </summary>
        <XmlIgnore()>
        Public Property encoding() As String
            Get
                Return Me.pencoding
            End Get
            Set(ByVal value As String)
                Me.pencoding = value
            End Set
        End Property

        ''' <summary>
        ''' The id element has no summary in the code; it is a plain string and is omitted while it
        ''' is Nothing.
        ''' </summary>
        <XmlElement("id", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pid As String
        <XmlIgnore()>
        Public Property id() As String
            Get
                Return Me.pid
            End Get
            Set(ByVal value As String)
                Me.pid = value
            End Set
        End Property

        ''' <summary>
        ''' Qualità di compressione jpg (numeric, 0 - 100).
        ''' </summary>
        <XmlElement("imageQuality", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pimageQuality As Integer
        ''' <summary>
        ''' The summary gives 0 to 100, but the setter stores any Integer as given.
        ''' </summary>
        <XmlIgnore()>
        Public Property imageQuality() As Integer
            Get
                Return Me.pimageQuality
            End Get
            Set(ByVal value As Integer)
                Me.pimageQuality = value
                ' Example: imageQuality = 75 stores 75 and raises the flag, so a save writes
                ' imageQuality with 75. An untouched record writes no imageQuality element.
                Me.pimageQualitySpecified = True
            End Set
        End Property

        ''' <summary>
        ''' This flag controls whether pimageQuality is written, through the XSpecified naming
        ''' match.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pimageQualitySpecified As Boolean

        ''' <summary>
        ''' Attributi delle linee
        ''' </summary>
        <XmlElement("line", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Type:=GetType(Cartography.XsdGpxStyle.line), Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pline As Cartography.XsdGpxStyle.line
        ''' <summary>
        ''' The line element is qualified by the GPX style namespace rather than the preferences
        ''' namespace. An element placed in the preferences namespace does not bind to this field
        ''' and is left out on load.
        ''' </summary>
        <XmlIgnore()>
        Public Property line() As Cartography.XsdGpxStyle.line
            Get
                ' Lazy creation, as with transferDatum: any read returns a default style object
                ' and guarantees a line element on the next save.
                If Me.pline Is Nothing Then Me.pline = New Cartography.XsdGpxStyle.line
                Return Me.pline
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.line)
                ' Assigning Nothing removes the line element from the next save, until the getter
                ' recreates a default.
                Me.pline = value
            End Set
        End Property

        ''' <summary>
        ''' Centramento automatico delle mappe in cui spedisco.
        ''' </summary>
        <XmlElement("centerMaps", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pcenterMaps As Boolean
        ''' <summary>
        ''' A Boolean defaults to False, so without the flag an explicit False could not be told
        ''' apart from "not set".
        ''' </summary>
        <XmlIgnore()>
        Public Property centerMaps() As Boolean
            Get
                Return Me.pcenterMaps
            End Get
            Set(ByVal value As Boolean)
                Me.pcenterMaps = value
                ' After centerMaps = False through the property, the element is still written,
                ' with the value false.
                Me.pcenterMapsSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' This flag is read and set by the serializer through its pairing with pcenterMaps.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pcenterMapsSpecified As Boolean

        ''' <summary>
        ''' Centra la mappa sull'ultimo waypoint se destinata a server messaggi.
        ''' </summary>
        <XmlElement("centerMapsWpt", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pcenterMapsWpt As Boolean
        ''' <summary>
        ''' This setting is separate from centerMaps, with its own element and its own presence
        ''' flag.
        ''' </summary>
        <XmlIgnore()>
        Public Property centerMapsWpt() As Boolean
            Get
                Return Me.pcenterMapsWpt
            End Get
            Set(ByVal value As Boolean)
                Me.pcenterMapsWpt = value
                ' Raising the flag on assignment makes the chosen value persist, whether True or
                ' False.
                Me.pcenterMapsWptSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The flag starts False, so a fresh talker saves without centerMapsWpt.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pcenterMapsWptSpecified As Boolean

        ''' <summary>
        ''' Attiva gli allarmi audio all'arrivo di nuovi waypoint.
        ''' </summary>
        <XmlElement("alertWpt", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public palertWpt As Boolean
        ''' <summary>
        ''' The alert setting is a Boolean with the same presence handling as the other two switches
        ''' of this record.
        ''' </summary>
        <XmlIgnore()>
        Public Property alertWpt() As Boolean
            Get
                Return Me.palertWpt
            End Get
            Set(ByVal value As Boolean)
                Me.palertWpt = value
                ' Setting the value through the property is the only way in this class to make
                ' alertWpt appear on save.
                Me.palertWptSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The serializer consults this flag for palertWpt and raises it when an alertWpt element
        ''' is loaded.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public palertWptSpecified As Boolean

    End Class

    ''' <summary>
    ''' Definizione separata per webserver.
    ''' </summary>
    <Serializable()>
    <XmlType(TypeName:="webserverType", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    Public Class webserverType

        ''' <summary>
        ''' Indirizzo web dove mandare i messaggi.
        ''' </summary>
        <XmlElement("host", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public phost As String
        ''' <summary>
        ''' The web server address is a plain string, stored and serialized without parsing.
        ''' </summary>
        <XmlIgnore()>
        Public Property host() As String
            Get
                Return Me.phost
            End Get
            Set(ByVal value As String)
                Me.phost = value
            End Set
        End Property

        ''' <summary>
        ''' Utente autenticato.
        ''' </summary>
        <XmlElement("user", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public puser As String
        ''' <summary>
        ''' The user name is written as an ordinary string element and is omitted while it is
        ''' Nothing.
        ''' </summary>
        <XmlIgnore()>
        Public Property user() As String
            Get
                Return Me.puser
            End Get
            Set(ByVal value As String)
                Me.puser = value
            End Set
        End Property

        ''' <summary>
        ''' Password.
        ''' </summary>
        <XmlElement("password", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public ppassword As String
        ''' <summary>
        ''' The password is held and serialized as an ordinary string element, in the same way as
        ''' user.
        ''' </summary>
        <XmlIgnore()>
        Public Property password() As String
            Get
                Return Me.ppassword
            End Get
            Set(ByVal value As String)
                Me.ppassword = value
            End Set
        End Property

        ''' <summary>
        ''' File dove salvare i pacchetti NMEA ricevuti.
        ''' </summary>
        <XmlElement("debugFileRx", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pdebugFileRx As String
        ''' <summary>
        ''' The receive and transmit sides have separate log paths, debugFileRx and debugFileTx, so
        ''' each can be set on its own.
        ''' </summary>
        <XmlIgnore()>
        Public Property debugFileRx() As String
            Get
                Return Me.pdebugFileRx
            End Get
            Set(ByVal value As String)
                Me.pdebugFileRx = value
            End Set
        End Property

        ''' <summary>
        ''' Id del ricevitore.
        ''' </summary>
        <XmlElement("idRecipientRx", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pidRecipientRx As String
        ''' <summary>
        ''' This is a single receiver id string. The transmit side instead keeps a collection of
        ''' recipient ids.
        ''' </summary>
        <XmlIgnore()>
        Public Property idRecipientRx() As String
            Get
                Return Me.pidRecipientRx
            End Get
            Set(ByVal value As String)
                Me.pidRecipientRx = value
            End Set
        End Property

        ''' <summary>
        ''' Tempo di attesa per la ricezione.
        ''' </summary>
        <XmlElement("delayTimeRx", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pdelayTimeRx As Integer
        ''' <summary>
        ''' The summary gives no unit. The value is stored and serialized as a plain int, and reads
        ''' 0 while unset.
        ''' </summary>
        <XmlIgnore()>
        Public Property delayTimeRx() As Integer
            Get
                Return Me.pdelayTimeRx
            End Get
            Set(ByVal value As Integer)
                Me.pdelayTimeRx = value
                ' Raising the flag makes delayTimeRx persist even when it is set to 0.
                Me.pdelayTimeRxSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The serializer writes pdelayTimeRx only while this flag is True.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pdelayTimeRxSpecified As Boolean

        ''' <summary>
        ''' File dove salvare i pacchetti NMEA trasmessi.
        ''' </summary>
        <XmlElement("debugFileTx", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pdebugFileTx As String
        ''' <summary>
        ''' This is the transmit-side log path, kept independent of debugFileRx.
        ''' </summary>
        <XmlIgnore()>
        Public Property debugFileTx() As String
            Get
                Return Me.pdebugFileTx
            End Get
            Set(ByVal value As String)
                Me.pdebugFileTx = value
            End Set
        End Property

        ''' <summary>
        ''' Id del trasmettitore.
        ''' </summary>
        <XmlElement("idSenderTx", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pidSenderTx As String
        ''' <summary>
        ''' This is the sender id for transmissions, a plain string that is omitted while it is
        ''' Nothing.
        ''' </summary>
        <XmlIgnore()>
        Public Property idSenderTx() As String
            Get
                Return Me.pidSenderTx
            End Get
            Set(ByVal value As String)
                Me.pidSenderTx = value
            End Set
        End Property

        ''' <summary>
        ''' Collection degli id dei destinatari.
        ''' </summary>
        <XmlElement("idRecipientTx", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="string", Type:=GetType(String), Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pidRecipientTxCollection As idRecipientTxCollection
        ''' <summary>
        ''' Because XmlElement is applied to a collection member, XmlSerializer writes each String
        ''' item as its own repeated idRecipientTx element directly under the parent, with no
        ''' wrapper element. On load, every such element is added as one item.
        ''' </summary>
        <XmlIgnore()>
        Public Property idRecipientTxCollection() As idRecipientTxCollection
            Get
                ' The getter never returns Nothing. An empty collection writes no idRecipientTx
                ' elements, so, unlike line, creating it lazily leaves the saved XML unchanged.
                If Me.pidRecipientTxCollection Is Nothing Then Me.pidRecipientTxCollection = New idRecipientTxCollection
                Return Me.pidRecipientTxCollection
            End Get
            Set(ByVal value As idRecipientTxCollection)
                ' Assigning replaces the whole collection object; items held by the previous
                ' instance are not carried over.
                Me.pidRecipientTxCollection = value
            End Set
        End Property

        ''' <summary>
        ''' Qualità di compressione jpg (numeric, 0 - 100).
        ''' </summary>
        <XmlElement("imageQuality", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pimageQuality As Integer
        ''' <summary>
        ''' This repeats talkerType.imageQuality: the value is stored unchecked and has its own
        ''' Specified flag.
        ''' </summary>
        <XmlIgnore()>
        Public Property imageQuality() As Integer
            Get
                Return Me.pimageQuality
            End Get
            Set(ByVal value As Integer)
                Me.pimageQuality = value
                ' Example: imageQuality = 90 makes the next save write 90. The setting is
                ' independent of any talker record's value.
                Me.pimageQualitySpecified = True
            End Set
        End Property

        ''' <summary>
        ''' This flag controls whether pimageQuality is written for the web server record.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pimageQualitySpecified As Boolean

        ''' <summary>
        ''' Attributi delle linee
        ''' </summary>
        <XmlElement("line", IsNullable:=False, Form:=XmlSchemaForm.Qualified, Type:=GetType(Cartography.XsdGpxStyle.line), Namespace:="http://www.topografix.com/GPX/gpx_style/0/2")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pline As Cartography.XsdGpxStyle.line
        ''' <summary>
        ''' The line style again uses the GPX style namespace, and its element name matches the one
        ''' in talkerType.
        ''' </summary>
        <XmlIgnore()>
        Public Property line() As Cartography.XsdGpxStyle.line
            Get
                ' Reading line creates a default style object, so a line element is always present
                ' on the next save.
                If Me.pline Is Nothing Then Me.pline = New Cartography.XsdGpxStyle.line
                Return Me.pline
            End Get
            Set(ByVal value As Cartography.XsdGpxStyle.line)
                ' Assigning Nothing removes the element until the next read recreates it.
                Me.pline = value
            End Set
        End Property

        ''' <summary>
        ''' Centramento automatico delle mappe in cui spedisco.
        ''' </summary>
        <XmlElement("centerMaps", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pcenterMaps As Boolean
        ''' <summary>
        ''' This switch follows the talker's centerMaps: an explicit False is written only because
        ''' the flag is raised.
        ''' </summary>
        <XmlIgnore()>
        Public Property centerMaps() As Boolean
            Get
                Return Me.pcenterMaps
            End Get
            Set(ByVal value As Boolean)
                Me.pcenterMaps = value
                ' The flag is raised with every assignment and is never lowered by this class.
                Me.pcenterMapsSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' This flag is read and set by the serializer through its pairing with pcenterMaps.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pcenterMapsSpecified As Boolean

        ''' <summary>
        ''' Centra la mappa sull'ultimo waypoint se destinata a server messaggi.
        ''' </summary>
        <XmlElement("centerMapsWpt", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pcenterMapsWpt As Boolean
        ''' <summary>
        ''' This switch is kept separate from centerMaps, with its own element and its own flag.
        ''' </summary>
        <XmlIgnore()>
        Public Property centerMapsWpt() As Boolean
            Get
                Return Me.pcenterMapsWpt
            End Get
            Set(ByVal value As Boolean)
                Me.pcenterMapsWpt = value
                ' After any assignment through the property, the element is written on save,
                ' whether the value is True or False.
                Me.pcenterMapsWptSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The flag starts False, so a new web server record omits centerMapsWpt.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public pcenterMapsWptSpecified As Boolean

        ''' <summary>
        ''' Attiva gli allarmi audio all'arrivo di nuovi waypoint.
        ''' </summary>
        <XmlElement("alertWpt", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="boolean", Namespace:="http://www.prefs.example/xsd/preferences/1/1")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public palertWpt As Boolean
        ''' <summary>
        ''' The alert switch mirrors talkerType.alertWpt, so a change to one class must be repeated
        ''' in the other by hand.
        ''' </summary>
        <XmlIgnore()>
        Public Property alertWpt() As Boolean
            Get
                Return Me.palertWpt
            End Get
            Set(ByVal value As Boolean)
                Me.palertWpt = value
                ' Setting through the property is what makes alertWpt persist. A direct write to
                ' palertWpt leaves the flag unchanged.
                Me.palertWptSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' The serializer checks this flag for palertWpt on save and raises it when an alertWpt
        ''' element is loaded.
        ''' </summary>
        <XmlIgnore()>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public palertWptSpecified As Boolean

    End Class

End Namespace
