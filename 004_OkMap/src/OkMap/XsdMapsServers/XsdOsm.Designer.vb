Namespace OkMap.XsdMapsServers
	
	<System.SerializableAttribute(),  _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class headCollection
		Inherits System.Collections.ArrayList
		
		Public Overloads Function Add(ByVal obj As String) As String
			MyBase.Add(obj)
			Return obj
		End Function
		
		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As String)
			MyBase.Insert(index, obj)
		End Sub
		
		Public Overloads Sub Remove(ByVal obj As String)
			MyBase.Remove(obj)
		End Sub
		
		Default Public Shadows Property Item(ByVal index As Integer) As String
			Get
				Dim obj As String = CType(MyBase.Item(index),String)
				Return obj
			End Get
			Set
				MyBase.Item(index) = value
			End Set
		End Property
	End Class
End Namespace

Namespace OkMap.XsdOsm
	
	<System.SerializableAttribute(),  _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class gpx_fileCollection
		Inherits System.Collections.ArrayList
		
		Public Overloads Function Add(ByVal obj As OkMap.XsdOsm.gpx_file) As OkMap.XsdOsm.gpx_file
			MyBase.Add(obj)
			Return obj
		End Function
		
		Public Overloads Function Add() As OkMap.XsdOsm.gpx_file
			Dim obj As OkMap.XsdOsm.gpx_file = Add(New OkMap.XsdOsm.gpx_file)
			Return obj
		End Function
		
		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As OkMap.XsdOsm.gpx_file)
			MyBase.Insert(index, obj)
		End Sub
		
		Public Overloads Sub Remove(ByVal obj As OkMap.XsdOsm.gpx_file)
			MyBase.Remove(obj)
		End Sub
		
		Default Public Shadows Property Item(ByVal index As Integer) As OkMap.XsdOsm.gpx_file
			Get
				Dim obj As OkMap.XsdOsm.gpx_file = CType(MyBase.Item(index),OkMap.XsdOsm.gpx_file)
				Return obj
			End Get
			Set
				MyBase.Item(index) = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class userCollection
		Inherits System.Collections.ArrayList
		
		Public Overloads Function Add(ByVal obj As OkMap.XsdOsm.user) As OkMap.XsdOsm.user
			MyBase.Add(obj)
			Return obj
		End Function
		
		Public Overloads Function Add() As OkMap.XsdOsm.user
			Dim obj As OkMap.XsdOsm.user = Add(New OkMap.XsdOsm.user)
			Return obj
		End Function
		
		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As OkMap.XsdOsm.user)
			MyBase.Insert(index, obj)
		End Sub
		
		Public Overloads Sub Remove(ByVal obj As OkMap.XsdOsm.user)
			MyBase.Remove(obj)
		End Sub
		
		Default Public Shadows Property Item(ByVal index As Integer) As OkMap.XsdOsm.user
			Get
				Dim obj As OkMap.XsdOsm.user = CType(MyBase.Item(index),OkMap.XsdOsm.user)
				Return obj
			End Get
			Set
				MyBase.Item(index) = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class changesetCollection
		Inherits System.Collections.ArrayList
		
		Public Overloads Function Add(ByVal obj As OkMap.XsdOsm.changeset) As OkMap.XsdOsm.changeset
			MyBase.Add(obj)
			Return obj
		End Function
		
		Public Overloads Function Add() As OkMap.XsdOsm.changeset
			Dim obj As OkMap.XsdOsm.changeset = Add(New OkMap.XsdOsm.changeset)
			Return obj
		End Function
		
		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As OkMap.XsdOsm.changeset)
			MyBase.Insert(index, obj)
		End Sub
		
		Public Overloads Sub Remove(ByVal obj As OkMap.XsdOsm.changeset)
			MyBase.Remove(obj)
		End Sub
		
		Default Public Shadows Property Item(ByVal index As Integer) As OkMap.XsdOsm.changeset
			Get
				Dim obj As OkMap.XsdOsm.changeset = CType(MyBase.Item(index),OkMap.XsdOsm.changeset)
				Return obj
			End Get
			Set
				MyBase.Item(index) = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class apiCollection
		Inherits System.Collections.ArrayList
		
		Public Overloads Function Add(ByVal obj As OkMap.XsdOsm.api) As OkMap.XsdOsm.api
			MyBase.Add(obj)
			Return obj
		End Function
		
		Public Overloads Function Add() As OkMap.XsdOsm.api
			Dim obj As OkMap.XsdOsm.api = Add(New OkMap.XsdOsm.api)
			Return obj
		End Function
		
		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As OkMap.XsdOsm.api)
			MyBase.Insert(index, obj)
		End Sub
		
		Public Overloads Sub Remove(ByVal obj As OkMap.XsdOsm.api)
			MyBase.Remove(obj)
		End Sub
		
		Default Public Shadows Property Item(ByVal index As Integer) As OkMap.XsdOsm.api
			Get
				Dim obj As OkMap.XsdOsm.api = CType(MyBase.Item(index),OkMap.XsdOsm.api)
				Return obj
			End Get
			Set
				MyBase.Item(index) = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class preferencesCollection
		Inherits System.Collections.ArrayList
		
		Public Overloads Function Add(ByVal obj As OkMap.XsdOsm.preferences) As OkMap.XsdOsm.preferences
			MyBase.Add(obj)
			Return obj
		End Function
		
		Public Overloads Function Add() As OkMap.XsdOsm.preferences
			Dim obj As OkMap.XsdOsm.preferences = Add(New OkMap.XsdOsm.preferences)
			Return obj
		End Function
		
		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As OkMap.XsdOsm.preferences)
			MyBase.Insert(index, obj)
		End Sub
		
		Public Overloads Sub Remove(ByVal obj As OkMap.XsdOsm.preferences)
			MyBase.Remove(obj)
		End Sub
		
		Default Public Shadows Property Item(ByVal index As Integer) As OkMap.XsdOsm.preferences
			Get
				Dim obj As OkMap.XsdOsm.preferences = CType(MyBase.Item(index),OkMap.XsdOsm.preferences)
				Return obj
			End Get
			Set
				MyBase.Item(index) = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Public Class boundCollection
		Inherits System.Collections.ArrayList
		
		Public Overloads Function Add(ByVal obj As OkMap.XsdOsm.bound) As OkMap.XsdOsm.bound
			MyBase.Add(obj)
			Return obj
		End Function
		
		Public Overloads Function Add() As OkMap.XsdOsm.bound
			Dim obj As OkMap.XsdOsm.bound = Add(New OkMap.XsdOsm.bound)
			Return obj
		End Function
		
		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As OkMap.XsdOsm.bound)
			MyBase.Insert(index, obj)
		End Sub
		
		Public Overloads Sub Remove(ByVal obj As OkMap.XsdOsm.bound)
			MyBase.Remove(obj)
		End Sub
		
		Default Public Shadows Property Item(ByVal index As Integer) As OkMap.XsdOsm.bound
			Get
				Dim obj As OkMap.XsdOsm.bound = CType(MyBase.Item(index),OkMap.XsdOsm.bound)
				Return obj
			End Get
			Set
				MyBase.Item(index) = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute(ElementName:="waynodes", IsNullable:=false)>  _
	Public Class waynodes
		
		<System.Xml.Serialization.XmlAttributeAttribute("maximum", DataType:="string"),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public pmaximum As String
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property maximum() As String
			Get
				Return Me.pmaximum
			End Get
			Set
				Me.pmaximum = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute(ElementName:="version", IsNullable:=false)>  _
	Public Class version
		
		<System.Xml.Serialization.XmlAttributeAttribute("minimum", DataType:="string"),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public pminimum As String
		
		<System.Xml.Serialization.XmlAttributeAttribute("maximum", DataType:="string"),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public pmaximum As String
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property minimum() As String
			Get
				Return Me.pminimum
			End Get
			Set
				Me.pminimum = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property maximum() As String
			Get
				Return Me.pmaximum
			End Get
			Set
				Me.pmaximum = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute(ElementName:="preferences", IsNullable:=false)>  _
	Public Class preferences
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
		 System.Xml.Serialization.XmlElementAttribute(GetType(tag), ElementName:="tag", IsNullable:=false)>  _
		Public ptagCollection As Global.OkMap.XsdOsm.tagCollection
		
		<System.Runtime.InteropServices.DispIdAttribute(-4)>  _
		Public Function GetEnumerator() As System.Collections.IEnumerator
			Return Me.tagCollection.GetEnumerator
		End Function
		
		Public Function Add(ByVal obj As tag) As tag
			Return Me.tagCollection.Add(obj)
		End Function
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Default Public ReadOnly Property Item(ByVal index As Integer) As tag
			Get
				Return Me.tagCollection.Item(index)
			End Get
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public ReadOnly Property Count() As Integer
			Get
				Return Me.tagCollection.Count
			End Get
		End Property
		
		Public Sub Clear()
			Me.tagCollection.Clear
		End Sub
		
		Public Function Remove(ByVal index As Integer) As tag
			Dim obj As tag = Me.tagCollection(index)
			Remove = obj
			Me.tagCollection.Remove(obj)
		End Function
		
		Public Sub Remove(ByVal obj As Object)
			Me.tagCollection.Remove(CType(obj,tag))
		End Sub
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property tagCollection() As Global.OkMap.XsdOsm.tagCollection
			Get
				If (Me.ptagCollection Is Nothing) Then
					Me.ptagCollection = New Global.OkMap.XsdOsm.tagCollection
				End If
				Return Me.ptagCollection
			End Get
			Set
				Me.ptagCollection = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlTypeAttribute(TypeName:="bound")>  _
	Public Class bound
		
		<System.Xml.Serialization.XmlAttributeAttribute("box", DataType:="string"),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public pbox As String
		
		<System.Xml.Serialization.XmlAttributeAttribute("origin", DataType:="anyURI"),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public porigin As String
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property box() As String
			Get
				Return Me.pbox
			End Get
			Set
				Me.pbox = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property origin() As String
			Get
				Return Me.porigin
			End Get
			Set
				Me.porigin = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute(ElementName:="changeset", IsNullable:=false)>  _
	Public Class changeset
		
		<System.Xml.Serialization.XmlElementAttribute(GetType(tag), ElementName:="tag", IsNullable:=false),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public ptagCollection As Global.OkMap.XsdOsm.tagCollection
		
		<System.Runtime.InteropServices.DispIdAttribute(-4)>  _
		Public Function GetEnumerator() As System.Collections.IEnumerator
			Return Me.tagCollection.GetEnumerator
		End Function
		
		Public Function Add(ByVal obj As tag) As tag
			Return Me.tagCollection.Add(obj)
		End Function
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Default Public ReadOnly Property Item(ByVal index As Integer) As tag
			Get
				Return Me.tagCollection.Item(index)
			End Get
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public ReadOnly Property Count() As Integer
			Get
				Return Me.tagCollection.Count
			End Get
		End Property
		
		Public Sub Clear()
			Me.tagCollection.Clear
		End Sub
		
		Public Function Remove(ByVal index As Integer) As tag
			Dim obj As tag = Me.tagCollection(index)
			Remove = obj
			Me.tagCollection.Remove(obj)
		End Function
		
		Public Sub Remove(ByVal obj As Object)
			Me.tagCollection.Remove(CType(obj,tag))
		End Sub
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property tagCollection() As Global.OkMap.XsdOsm.tagCollection
			Get
				If (Me.ptagCollection Is Nothing) Then
					Me.ptagCollection = New Global.OkMap.XsdOsm.tagCollection
				End If
				Return Me.ptagCollection
			End Get
			Set
				Me.ptagCollection = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute(ElementName:="gpx_file", IsNullable:=false)>  _
	Public Class gpx_file
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
		 System.Xml.Serialization.XmlAttributeAttribute("user", DataType:="string")>  _
		Public puser As String
		
		<System.Xml.Serialization.XmlAttributeAttribute("name", DataType:="string"),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public pname As String
		
		<System.Xml.Serialization.XmlAttributeAttribute("timestamp", DataType:="string"),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public ptimestamp As String
		
		<System.Xml.Serialization.XmlAttributeAttribute("lat", DataType:="string"),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public plat As String
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
		 System.Xml.Serialization.XmlAttributeAttribute("pending")>  _
		Public ppending As pending
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
		 System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public ppendingSpecified As Boolean
		
		<System.Xml.Serialization.XmlAttributeAttribute("public"),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public ppublic As [public]
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
		 System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public ppublicSpecified As Boolean
		
		<System.Xml.Serialization.XmlAttributeAttribute("lon", DataType:="string"),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public plon As String
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
		 System.Xml.Serialization.XmlAttributeAttribute("id", DataType:="string")>  _
		Public pid As String
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property user() As String
			Get
				Return Me.puser
			End Get
			Set
				Me.puser = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property name() As String
			Get
				Return Me.pname
			End Get
			Set
				Me.pname = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property timestamp() As String
			Get
				Return Me.ptimestamp
			End Get
			Set
				Me.ptimestamp = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property lat() As String
			Get
				Return Me.plat
			End Get
			Set
				Me.plat = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property pending() As pending
			Get
				Return Me.ppending
			End Get
			Set
				Me.ppending = value
				Me.ppendingSpecified = true
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property [public]() As [public]
			Get
				Return Me.ppublic
			End Get
			Set
				Me.ppublic = value
				Me.ppublicSpecified = true
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property lon() As String
			Get
				Return Me.plon
			End Get
			Set
				Me.plon = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property id() As String
			Get
				Return Me.pid
			End Get
			Set
				Me.pid = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute(ElementName:="tracepoints", IsNullable:=false)>  _
	Public Class tracepoints
		
		<System.Xml.Serialization.XmlAttributeAttribute("per_page", DataType:="string"),  _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public pper_page As String
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property per_page() As String
			Get
				Return Me.pper_page
			End Get
			Set
				Me.pper_page = value
			End Set
		End Property
	End Class
	
	<System.SerializableAttribute()>  _
	Public Enum pending
		
		<System.Xml.Serialization.XmlEnumAttribute("true")>  _
		  [true] = 0
		
		<System.Xml.Serialization.XmlEnumAttribute("false")>  _
		  [false] = 1
	End Enum
	
	<System.SerializableAttribute()>  _
	Public Enum [public]
		
		<System.Xml.Serialization.XmlEnumAttribute("true")>  _
		  [true] = 0
		
		<System.Xml.Serialization.XmlEnumAttribute("false")>  _
		  [false] = 1
	End Enum
End Namespace
