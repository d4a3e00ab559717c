Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.ComponentModel
#If _ExcludeParentSchema <> 1 Then
    Namespace XsdTrackPointExtension
    ''' <summary>
    ''' Same Specified pattern as toponymType, but every value here is a child element, not an
    ''' attribute. Elements are written in declaration order.
    ''' </summary>
    <System.Serializable(),  _
     XmlType(TypeName:="TrackPointExtension_t", [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"),  _
     EditorBrowsable(EditorBrowsableState.Advanced)>  _
    Public Class TrackPointExtension_t

        ''' <summary>
        ''' Double goes through XmlConvert, so infinities and NaN are written as INF, -INF and NaN.
        ''' </summary>
        <XmlElement(ElementName:="atemp", IsNullable:=False, DataType:="double", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public patemp As Double

        ''' <summary>
        ''' XmlSerializer pairs this flag with patemp by name: False omits atemp on write, and a
        ''' read sets it to True only when an atemp element is present. While it is False, patemp
        ''' reads 0 whether or not the file had a value, so callers must check this flag to tell an
        ''' absent value from zero.
        ''' </summary>
        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public patempSpecified As Boolean

        <XmlElement(ElementName:="wtemp", IsNullable:=False, DataType:="double", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pwtemp As Double

        ''' <summary>
        ''' Same pairing for wtemp; the depth, hr, cad, speed, course and bearing flags below work
        ''' the same way.
        ''' </summary>
        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pwtempSpecified As Boolean

        <XmlElement(ElementName:="depth", IsNullable:=False, DataType:="double", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pdepth As Double

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pdepthSpecified As Boolean

        ''' <summary>
        ''' Maps to Byte, range 0 to 255. A larger hr value in a file fails deserialization.
        ''' </summary>
        <XmlElement(ElementName:="hr", IsNullable:=False, DataType:="unsignedByte", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public phr As Byte

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public phrSpecified As Boolean

        ''' <summary>
        ''' Same Byte mapping as phr, so a negative or too large cad in a file fails
        ''' deserialization.
        ''' </summary>
        <XmlElement(ElementName:="cad", IsNullable:=False, DataType:="unsignedByte", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pcad As Byte

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pcadSpecified As Boolean

        <XmlElement(ElementName:="speed", IsNullable:=False, DataType:="double", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pspeed As Double

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pspeedSpecified As Boolean

        ''' <summary>
        ''' course and bearing use Decimal while the other measurements use Double. Changing the CLR
        ''' type changes which XML values parse.
        ''' </summary>
        <XmlElement(ElementName:="course", IsNullable:=False, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pcourse As Decimal

        ''' <summary>
        ''' As a decimal, a course of 180 in a file parses but 1.8E2 does not. INF and NaN, which
        ''' the Double fields above accept, are rejected here too.
        ''' </summary>
        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pcourseSpecified As Boolean

        <XmlElement(ElementName:="bearing", IsNullable:=False, DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pbearing As Decimal

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pbearingSpecified As Boolean

        ''' <summary>
        ''' A nested Extensions element, written only when pExtensions is non-null.
        ''' </summary>
        <XmlElement(GetType(Extensions_t), ElementName:="Extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pExtensions As Extensions_t

        ''' <summary>
        ''' XmlIgnore stops the serializer from mapping the property as a second atemp element
        ''' beside the field. The setter marks the value present for any input, so atemp = 0 writes
        ''' an atemp element of 0.
        ''' </summary>
        <XmlIgnore()> _
        Public Property atemp As Double
            Get
                Return patemp
            End Get
            Set(value As Double)
                patemp = value
                patempSpecified = True
            End Set
        End Property
        <XmlIgnore()> _
        Public Property wtemp As Double
            Get
                Return pwtemp
            End Get
            Set(value As Double)
                pwtemp = value
                pwtempSpecified = True
            End Set
        End Property
        <XmlIgnore()> _
        Public Property depth As Double
            Get
                Return pdepth
            End Get
            Set(value As Double)
                pdepth = value
                pdepthSpecified = True
            End Set
        End Property
        <XmlIgnore()> _
        Public Property hr As Byte
            Get
                Return phr
            End Get
            Set(value As Byte)
                phr = value
                ' Marks hr present after storing it. No setter path clears phrSpecified, so
                ' removing a value means setting that field to False directly.
                phrSpecified = True
            End Set
        End Property
        <XmlIgnore()> _
        Public Property cad As Byte
            Get
                Return pcad
            End Get
            Set(value As Byte)
                pcad = value
                pcadSpecified = True
            End Set
        End Property
        <XmlIgnore()> _
        Public Property speed As Double
            Get
                Return pspeed
            End Get
            Set(value As Double)
                pspeed = value
                pspeedSpecified = True
            End Set
        End Property
        <XmlIgnore()> _
        Public Property course As Decimal
            Get
                Return pcourse
            End Get
            Set(value As Decimal)
                pcourse = value
                pcourseSpecified = True
            End Set
        End Property
        <XmlIgnore()> _
        Public Property bearing As Decimal
            Get
                Return pbearing
            End Get
            Set(value As Decimal)
                pbearing = value
                ' Like course, bearing is written once assigned, even when it is 0.
                pbearingSpecified = True
            End Set
        End Property
        ''' <summary>
        ''' Reading this property creates an empty Extensions_t, which then serializes as an empty
        ''' Extensions element.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Extensions As Extensions_t
            Get
                ' Once the getter has created an instance, assigning Nothing through the setter is
                ' the only way back to leaving the element out.
                If pExtensions Is Nothing Then
                    pExtensions = New Extensions_t
                End If
                Return pExtensions
            End Get
            Set(value As Extensions_t)
                pExtensions = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Holds extension content that this schema does not model; it has no typed members, only the
    ''' elements captured in Any.
    ''' </summary>
    <System.Serializable(),  _
     XmlType(TypeName:="Extensions_t", [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"),  _
     EditorBrowsable(EditorBrowsableState.Advanced)>  _
    Public Class Extensions_t

        ''' <summary>
        ''' Collects every child element not mapped to a member, in document order, so unknown
        ''' content survives a read and write. It is Nothing when there are none.
        ''' </summary>
        <XmlAnyElement()>  _
        Public Any() As System.Xml.XmlElement

    End Class
    ''' <summary>
    ''' Root element for a standalone TrackPointExtension document; its members are inherited.
    ''' </summary>
    <System.Serializable(),  _
    XmlRoot(ElementName:="TrackPointExtension", [Namespace]:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2", IsNullable:=False)>  _
    Public Class TrackPointExtension
        Inherits TrackPointExtension_t
    End Class
End Namespace
#End If
