Imports System
Imports System.Xml.Serialization
Namespace XsdRibbonSettings

    ''' <summary>
    ''' Impostazioni del ribbon (XSD).
    ''' Classe pubblica, concreta e tipizzata.
    ''' XmlRoot indica che classe viene processata da XmlSerializer.
    ''' </summary>
    <Serializable(), XmlRoot("ribbonSettings", Namespace:="http://www.ribbon-schema.example/xsd/ribbonSettings/1/1", IsNullable:=False)> _
    Public Class ribbonSettings
        Inherits ribbonSettingsType

        ''' <remarks>Fix problema assembly senza costruttore.</remarks>
        Public Sub New()
        End Sub

    End Class


End Namespace
