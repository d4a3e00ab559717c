Namespace XsdGpx

    ''' <summary>
    ''' This is a typed wrapper over ArrayList: Add, Insert and Item take and return wptType. The
    ''' inherited untyped members still accept any object. Item's CType then throws
    ''' InvalidCastException on an element of another type.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class wptTypeCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Add returns the object it added, so a caller can create, add and fill it in one
        ''' expression. Overloads keeps ArrayList.Add(Object) callable beside it.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As wptType) As wptType
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' wptTypeCollection is the only collection here with a typed Insert. The others insert
        ''' through the untyped ArrayList.Insert.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As wptType)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Shadows hides ArrayList's Object indexer by name only. Through a variable typed as
        ''' ArrayList, the untyped indexer is used and no cast happens. An index outside 0 to Count
        ''' - 1 throws ArgumentOutOfRangeException from ArrayList.
        ''' </summary>
        Default Public Shadows Property Item(ByVal index As Integer) As wptType
            Get
                Return CType(MyBase.Item(index), wptType)
            End Get
            Set(ByVal Value As wptType)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This repeats the wptTypeCollection pattern for rteType, without a typed Insert.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class rteTypeCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As rteType) As rteType
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Shadows Property Item(ByVal index As Integer) As rteType
            Get
                Return CType(MyBase.Item(index), rteType)
            End Get
            Set(ByVal Value As rteType)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This is the same typed ArrayList pattern for trkType. Items added through the base class are
    ''' not checked until read back through Item.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class trkTypeCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As trkType) As trkType
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Shadows Property Item(ByVal index As Integer) As trkType
            Get
                Return CType(MyBase.Item(index), trkType)
            End Get
            Set(ByVal Value As trkType)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This is the same pattern for trksegType. The cast in Item is the only type check.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class trksegTypeCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As trksegType) As trksegType
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Shadows Property Item(ByVal index As Integer) As trksegType
            Get
                Return CType(MyBase.Item(index), trksegType)
            End Get
            Set(ByVal Value As trksegType)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This is the same pattern for linkType. It is used by both metadataType and rteType for their
    ''' link elements.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class linkTypeCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As linkType) As linkType
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Shadows Property Item(ByVal index As Integer) As linkType
            Get
                Return CType(MyBase.Item(index), linkType)
            End Get
            Set(ByVal Value As linkType)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This is the same pattern for ptType. Serializable applies to binary serialization, which
    ''' also requires every stored element to be serializable.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class ptTypeCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As ptType) As ptType
            MyBase.Add(obj)
            Return obj
        End Function

        Default Public Shadows Property Item(ByVal index As Integer) As ptType
            Get
                Return CType(MyBase.Item(index), ptType)
            End Get
            Set(ByVal Value As ptType)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

End Namespace
