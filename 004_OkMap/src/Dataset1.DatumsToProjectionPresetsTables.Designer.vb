Option Strict Off
Option Explicit On

Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DatumsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DatumsRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DatumsRowChangingEvent) Is Nothing) Then
                RaiseEvent DatumsRowChanging(Me, New DatumsRowChangeEvent(CType(e.Row,DatumsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DatumsRowDeletedEvent) Is Nothing) Then
                RaiseEvent DatumsRowDeleted(Me, New DatumsRowChangeEvent(CType(e.Row,DatumsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DatumsRowDeletingEvent) Is Nothing) Then
                RaiseEvent DatumsRowDeleting(Me, New DatumsRowChangeEvent(CType(e.Row,DatumsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveDatumsRow(ByVal row As DatumsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Dataset1 = New Dataset1()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "DatumsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ProjectionPresetsDataTable
        Inherits Global.System.Data.TypedTableBase(Of ProjectionPresetsRow)
        
        Private columnIdProjectionPreset As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnIdProjectionConv As Global.System.Data.DataColumn
        
        Private columnProjectionConv As Global.System.Data.DataColumn
        
        Private columnIdArea As Global.System.Data.DataColumn
        
        Private columnArea As Global.System.Data.DataColumn
        
        Private columnIdDatum As Global.System.Data.DataColumn
        
        Private columnDatum As Global.System.Data.DataColumn
        
        Private columnIdProjection As Global.System.Data.DataColumn
        
        Private columnProjectionName As Global.System.Data.DataColumn
        
        Private columnFalseEasting As Global.System.Data.DataColumn
        
        Private columnFalseNorthing As Global.System.Data.DataColumn
        
        Private columnIdUnit As Global.System.Data.DataColumn
        
        Private columnUnit As Global.System.Data.DataColumn
        
        Private columnCenterLon As Global.System.Data.DataColumn
        
        Private columnCenterLat As Global.System.Data.DataColumn
        
        Private columnScaleX As Global.System.Data.DataColumn
        
        Private columnScaleY As Global.System.Data.DataColumn
        
        Private columnCenterLineAzimuth As Global.System.Data.DataColumn
        
        Private columnCenterLineBearing As Global.System.Data.DataColumn
        
        Private columnFirstStdLat As Global.System.Data.DataColumn
        
        Private columnSecondStdLat As Global.System.Data.DataColumn
        
        Private columnDeprecated As Global.System.Data.DataColumn
        
        Private columnNameECW As Global.System.Data.DataColumn
        
        Private columnNameOzi As Global.System.Data.DataColumn
        
        Private columnNameCompeGPS As Global.System.Data.DataColumn
        
        Private columnNameTrackMaker As Global.System.Data.DataColumn
        
        Private columnNameOruxMap As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ProjectionPresets"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdProjectionPresetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdProjectionPreset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdProjectionConvColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdProjectionConv
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ProjectionConvColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectionConv
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdAreaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdArea
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AreaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArea
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdDatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDatum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdProjectionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdProjection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ProjectionNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectionName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FalseEastingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFalseEasting
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FalseNorthingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFalseNorthing
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property UnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CenterLonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenterLon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CenterLatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenterLat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ScaleXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScaleX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ScaleYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScaleY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CenterLineAzimuthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenterLineAzimuth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CenterLineBearingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenterLineBearing
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FirstStdLatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFirstStdLat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SecondStdLatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSecondStdLat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DeprecatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDeprecated
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NameECWColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNameECW
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NameOziColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNameOzi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NameCompeGPSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNameCompeGPS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NameTrackMakerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNameTrackMaker
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NameOruxMapColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNameOruxMap
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ProjectionPresetsRow
            Get
                Return CType(Me.Rows(index),ProjectionPresetsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ProjectionPresetsRowChanging As ProjectionPresetsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ProjectionPresetsRowChanged As ProjectionPresetsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ProjectionPresetsRowDeleting As ProjectionPresetsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ProjectionPresetsRowDeleted As ProjectionPresetsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddProjectionPresetsRow(ByVal row As ProjectionPresetsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddProjectionPresetsRow(ByVal IdProjectionPreset As Integer, ByVal Name As String, ByVal IdProjectionConv As Integer, ByVal ProjectionConv As String, ByVal IdArea As Integer, ByVal Area As String, ByVal IdDatum As Integer, ByVal Datum As String, ByVal IdProjection As Integer, ByVal ProjectionName As String, ByVal FalseEasting As Double, ByVal FalseNorthing As Double, ByVal IdUnit As Integer, ByVal Unit As String, ByVal CenterLon As String, ByVal CenterLat As String, ByVal ScaleX As Double, ByVal ScaleY As Double, ByVal CenterLineAzimuth As String, ByVal CenterLineBearing As String, ByVal FirstStdLat As String, ByVal SecondStdLat As String, ByVal Deprecated As Boolean, ByVal NameECW As String, ByVal NameOzi As String, ByVal NameCompeGPS As String, ByVal NameTrackMaker As String, ByVal NameOruxMap As String) As ProjectionPresetsRow
            Dim rowProjectionPresetsRow As ProjectionPresetsRow = CType(Me.NewRow,ProjectionPresetsRow)
            Dim columnValuesArray() As Object = New Object() {IdProjectionPreset, Name, IdProjectionConv, ProjectionConv, IdArea, Area, IdDatum, Datum, IdProjection, ProjectionName, FalseEasting, FalseNorthing, IdUnit, Unit, CenterLon, CenterLat, ScaleX, ScaleY, CenterLineAzimuth, CenterLineBearing, FirstStdLat, SecondStdLat, Deprecated, NameECW, NameOzi, NameCompeGPS, NameTrackMaker, NameOruxMap}
            rowProjectionPresetsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowProjectionPresetsRow)
            Return rowProjectionPresetsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ProjectionPresetsDataTable = CType(MyBase.Clone,ProjectionPresetsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ProjectionPresetsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnIdProjectionPreset = MyBase.Columns("IdProjectionPreset")
            Me.columnName = MyBase.Columns("Name")
            Me.columnIdProjectionConv = MyBase.Columns("IdProjectionConv")
            Me.columnProjectionConv = MyBase.Columns("ProjectionConv")
            Me.columnIdArea = MyBase.Columns("IdArea")
            Me.columnArea = MyBase.Columns("Area")
            Me.columnIdDatum = MyBase.Columns("IdDatum")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnIdProjection = MyBase.Columns("IdProjection")
            Me.columnProjectionName = MyBase.Columns("ProjectionName")
            Me.columnFalseEasting = MyBase.Columns("FalseEasting")
            Me.columnFalseNorthing = MyBase.Columns("FalseNorthing")
            Me.columnIdUnit = MyBase.Columns("IdUnit")
            Me.columnUnit = MyBase.Columns("Unit")
            Me.columnCenterLon = MyBase.Columns("CenterLon")
            Me.columnCenterLat = MyBase.Columns("CenterLat")
            Me.columnScaleX = MyBase.Columns("ScaleX")
            Me.columnScaleY = MyBase.Columns("ScaleY")
            Me.columnCenterLineAzimuth = MyBase.Columns("CenterLineAzimuth")
            Me.columnCenterLineBearing = MyBase.Columns("CenterLineBearing")
            Me.columnFirstStdLat = MyBase.Columns("FirstStdLat")
            Me.columnSecondStdLat = MyBase.Columns("SecondStdLat")
            Me.columnDeprecated = MyBase.Columns("Deprecated")
            Me.columnNameECW = MyBase.Columns("NameECW")
            Me.columnNameOzi = MyBase.Columns("NameOzi")
            Me.columnNameCompeGPS = MyBase.Columns("NameCompeGPS")
            Me.columnNameTrackMaker = MyBase.Columns("NameTrackMaker")
            Me.columnNameOruxMap = MyBase.Columns("NameOruxMap")
        End Sub
        
    End Class
    
End Class
