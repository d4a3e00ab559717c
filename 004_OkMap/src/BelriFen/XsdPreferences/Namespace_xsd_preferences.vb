' Declares the preferences module's SchemaVersion constant and two serializable enums for parity
' and stop-bit settings. XmlSerializer reads and writes each enum member as the lowercase word in
' its XmlEnum attribute, not as its number.
Option Strict On
Option Explicit On
Option Infer Off

Imports Microsoft.Win32.SafeHandles
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports BelriFen
Imports System.IO.Ports
Imports System.Xml.Serialization

Namespace BelriFen.XsdPreferences

    ''' <summary>Preferenze applicative per la centralina appplicativa.</summary>
    Public Module Declarations
        Public Const SchemaVersion As String = "http://www.geosoftware.example/xsd/preferences/1/1"
    End Module

    ''' <summary>
    ''' Values run 0 to 4 in declaration order. They differ from System.IO.Ports.Parity, where None
    ''' is 0, so an integer cast between the two gives a different parity.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Enum dataParityType
        ''' <summary>0</summary>
        <System.Xml.Serialization.XmlEnumAttribute("odd")> odd

        ''' <summary>1</summary>
        <System.Xml.Serialization.XmlEnumAttribute("even")> even

        ''' <summary>2</summary>
        <System.Xml.Serialization.XmlEnumAttribute("mark")> mark

        ''' <summary>3</summary>
        <System.Xml.Serialization.XmlEnumAttribute("none")> none

        ''' <summary>4</summary>
        <System.Xml.Serialization.XmlEnumAttribute("space")> space
    End Enum

    ''' <summary>
    ''' Values run 0 to 3 in declaration order. System.IO.Ports.StopBits has None as 0, so a numeric
    ''' cast does not carry over the setting.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Enum dataStopBitType
        ''' <summary>0</summary>
        <System.Xml.Serialization.XmlEnumAttribute("one")> one

        ''' <summary>1</summary>
        <System.Xml.Serialization.XmlEnumAttribute("two")> two

        ''' <summary>2</summary>
        <System.Xml.Serialization.XmlEnumAttribute("none")> none

        ''' <summary>3</summary>
        <System.Xml.Serialization.XmlEnumAttribute("onepointfive")> onepointfive
    End Enum

End Namespace
