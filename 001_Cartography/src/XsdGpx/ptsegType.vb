' Wraps a list of GPX pt elements in a small collection type that XmlSerializer writes as repeated
' qualified pt children. Every helper, including Add, Count, the indexer and both removals, goes
' through ptCollection. That property creates the list on first use, so a new segment reports a
' Count of 0 instead of failing.
Namespace XsdGpx
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="ptsegType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ptsegType
        Inherits Object

        <System.Xml.Serialization.XmlElementAttribute("pt", GetType(ptType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pptCollection As ptTypeCollection

        ''' <summary>
        ''' DispId -4 is the COM new-enumerator id, which lets COM clients enumerate the points with
        ''' For Each.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(-4)> _
        Public Function GetEnumerator() As System.Collections.IEnumerator
            Return Me.ptCollection.GetEnumerator()
        End Function

        Public Function Add(ByVal obj As ptType) As ptType
            Return Me.ptCollection.Add(obj)
        End Function

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Default Public ReadOnly Property Item(ByVal index As Integer) As ptType
            Get
                Return Me.ptCollection(index)
            End Get
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.ptCollection.Count
            End Get
        End Property

        Public Sub Clear()
            Me.ptCollection.Clear()
        End Sub

        ''' <summary>
        ''' The item is fetched first, so an invalid index fails in the indexer before anything is
        ''' removed. The removal itself is by object, through the collection's own Remove.
        ''' </summary>
        Public Function Remove(ByVal index As Integer) As ptType
            Dim e As ptType = Me.ptCollection(index)
            Remove = e
            Me.ptCollection.Remove(e)
        End Function

        ''' <summary>
        ''' Overload resolution sends Integer arguments to the index version. Any other argument
        ''' lands here and must be a ptType or Nothing, or CType throws.
        ''' </summary>
        Public Sub Remove(ByVal obj As Object)
            Me.ptCollection.Remove(CType(obj, ptType))
        End Sub

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ptCollection() As ptTypeCollection
            Get
                If (Me.pptCollection Is Nothing) Then
                    Me.pptCollection = New ptTypeCollection
                End If
                Return Me.pptCollection
            End Get
            Set(ByVal Value As ptTypeCollection)
                Me.pptCollection = Value
            End Set
        End Property
    End Class


End Namespace
