Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TracksPointsDataTable
        Inherits Global.System.Data.TypedTableBase(Of TracksPointsRow)
        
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
            attribute2.FixedValue = "TracksPointsDataTable"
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
    Partial Public Class ThemesDataTable
        Inherits Global.System.Data.TypedTableBase(Of ThemesRow)
        
        Private columnDesc As Global.System.Data.DataColumn
        
        Private columnOrderKey As Global.System.Data.DataColumn
        
        Private columnSelected As Global.System.Data.DataColumn
        
        Private columnNumPoints As Global.System.Data.DataColumn
        
        Private columnNumMultipoints As Global.System.Data.DataColumn
        
        Private columnNumPolylines As Global.System.Data.DataColumn
        
        Private columnNumPolygons As Global.System.Data.DataColumn
        
        Private columnNumPies As Global.System.Data.DataColumn
        
        Private columnMtPixDraw As Global.System.Data.DataColumn
        
        Private columnMtPixDrawLabel As Global.System.Data.DataColumn
        
        Private columnLabelVis As Global.System.Data.DataColumn
        
        Private columnShapeVis As Global.System.Data.DataColumn
        
        Private columnColor As Global.System.Data.DataColumn
        
        Private columnLWidth As Global.System.Data.DataColumn
        
        Private columnLPattern As Global.System.Data.DataColumn
        
        Private columnFColor As Global.System.Data.DataColumn
        
        Private columnFOpacity As Global.System.Data.DataColumn
        
        Private columnFontFamily As Global.System.Data.DataColumn
        
        Private columnFontSize As Global.System.Data.DataColumn
        
        Private columnFontBold As Global.System.Data.DataColumn
        
        Private columnFontItalic As Global.System.Data.DataColumn
        
        Private columnFontColor As Global.System.Data.DataColumn
        
        Private columnTextShiftX As Global.System.Data.DataColumn
        
        Private columnTextShiftY As Global.System.Data.DataColumn
        
        Private columnTextRotation As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Themes"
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
        Public ReadOnly Property DescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDesc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property OrderKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrderKey
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SelectedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSelected
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NumPointsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumPoints
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NumMultipointsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumMultipoints
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NumPolylinesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumPolylines
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NumPolygonsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumPolygons
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NumPiesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumPies
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MtPixDrawColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMtPixDraw
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MtPixDrawLabelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMtPixDrawLabel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property LabelVisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLabelVis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ShapeVisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShapeVis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property LWidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLWidth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property LPatternColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLPattern
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FOpacityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFOpacity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FontFamilyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFontFamily
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FontSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFontSize
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FontBoldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFontBold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FontItalicColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFontItalic
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FontColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFontColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TextShiftXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTextShiftX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TextShiftYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTextShiftY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TextRotationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTextRotation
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ThemesRow
            Get
                Return CType(Me.Rows(index),ThemesRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ThemesRowChanging As ThemesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ThemesRowChanged As ThemesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ThemesRowDeleting As ThemesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event ThemesRowDeleted As ThemesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddThemesRow(ByVal row As ThemesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddThemesRow( _
                    ByVal Desc As String,  _
                    ByVal OrderKey As Integer,  _
                    ByVal Selected As Boolean,  _
                    ByVal NumPoints As Long,  _
                    ByVal NumMultipoints As Long,  _
                    ByVal NumPolylines As Long,  _
                    ByVal NumPolygons As Long,  _
                    ByVal NumPies As Long,  _
                    ByVal MtPixDraw As Decimal,  _
                    ByVal MtPixDrawLabel As Decimal,  _
                    ByVal LabelVis As Boolean,  _
                    ByVal ShapeVis As Boolean,  _
                    ByVal Color As Long,  _
                    ByVal LWidth As Short,  _
                    ByVal LPattern As String,  _
                    ByVal FColor As Long,  _
                    ByVal FOpacity As Decimal,  _
                    ByVal FontFamily As String,  _
                    ByVal FontSize As Decimal,  _
                    ByVal FontBold As Boolean,  _
                    ByVal FontItalic As Boolean,  _
                    ByVal FontColor As Integer,  _
                    ByVal TextShiftX As Short,  _
                    ByVal TextShiftY As Short,  _
                    ByVal TextRotation As Decimal) As ThemesRow
            Dim rowThemesRow As ThemesRow = CType(Me.NewRow,ThemesRow)
            Dim columnValuesArray() As Object = New Object() {Desc, OrderKey, Selected, NumPoints, NumMultipoints, NumPolylines, NumPolygons, NumPies, MtPixDraw, MtPixDrawLabel, LabelVis, ShapeVis, Color, LWidth, LPattern, FColor, FOpacity, FontFamily, FontSize, FontBold, FontItalic, FontColor, TextShiftX, TextShiftY, TextRotation}
            rowThemesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowThemesRow)
            Return rowThemesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByDesc(ByVal Desc As String) As ThemesRow
            Return CType(Me.Rows.Find(New Object() {Desc}),ThemesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ThemesDataTable = CType(MyBase.Clone,ThemesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ThemesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnDesc = MyBase.Columns("Desc")
            Me.columnOrderKey = MyBase.Columns("OrderKey")
            Me.columnSelected = MyBase.Columns("Selected")
            Me.columnNumPoints = MyBase.Columns("NumPoints")
            Me.columnNumMultipoints = MyBase.Columns("NumMultipoints")
            Me.columnNumPolylines = MyBase.Columns("NumPolylines")
            Me.columnNumPolygons = MyBase.Columns("NumPolygons")
            Me.columnNumPies = MyBase.Columns("NumPies")
            Me.columnMtPixDraw = MyBase.Columns("MtPixDraw")
            Me.columnMtPixDrawLabel = MyBase.Columns("MtPixDrawLabel")
            Me.columnLabelVis = MyBase.Columns("LabelVis")
            Me.columnShapeVis = MyBase.Columns("ShapeVis")
            Me.columnColor = MyBase.Columns("Color")
            Me.columnLWidth = MyBase.Columns("LWidth")
            Me.columnLPattern = MyBase.Columns("LPattern")
            Me.columnFColor = MyBase.Columns("FColor")
            Me.columnFOpacity = MyBase.Columns("FOpacity")
            Me.columnFontFamily = MyBase.Columns("FontFamily")
            Me.columnFontSize = MyBase.Columns("FontSize")
            Me.columnFontBold = MyBase.Columns("FontBold")
            Me.columnFontItalic = MyBase.Columns("FontItalic")
            Me.columnFontColor = MyBase.Columns("FontColor")
            Me.columnTextShiftX = MyBase.Columns("TextShiftX")
            Me.columnTextShiftY = MyBase.Columns("TextShiftY")
            Me.columnTextRotation = MyBase.Columns("TextRotation")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnDesc = New Global.System.Data.DataColumn("Desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesc)
            Me.columnOrderKey = New Global.System.Data.DataColumn("OrderKey", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderKey)
            Me.columnSelected = New Global.System.Data.DataColumn("Selected", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSelected)
            Me.columnNumPoints = New Global.System.Data.DataColumn("NumPoints", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumPoints)
            Me.columnNumMultipoints = New Global.System.Data.DataColumn("NumMultipoints", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumMultipoints)
            Me.columnNumPolylines = New Global.System.Data.DataColumn("NumPolylines", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumPolylines)
            Me.columnNumPolygons = New Global.System.Data.DataColumn("NumPolygons", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumPolygons)
            Me.columnNumPies = New Global.System.Data.DataColumn("NumPies", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumPies)
            Me.columnMtPixDraw = New Global.System.Data.DataColumn("MtPixDraw", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMtPixDraw)
            Me.columnMtPixDrawLabel = New Global.System.Data.DataColumn("MtPixDrawLabel", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMtPixDrawLabel)
            Me.columnLabelVis = New Global.System.Data.DataColumn("LabelVis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLabelVis)
            Me.columnShapeVis = New Global.System.Data.DataColumn("ShapeVis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShapeVis)
            Me.columnColor = New Global.System.Data.DataColumn("Color", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColor)
            Me.columnLWidth = New Global.System.Data.DataColumn("LWidth", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLWidth)
            Me.columnLPattern = New Global.System.Data.DataColumn("LPattern", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLPattern)
            Me.columnFColor = New Global.System.Data.DataColumn("FColor", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFColor)
            Me.columnFOpacity = New Global.System.Data.DataColumn("FOpacity", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFOpacity)
            Me.columnFontFamily = New Global.System.Data.DataColumn("FontFamily", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFontFamily)
            Me.columnFontSize = New Global.System.Data.DataColumn("FontSize", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFontSize)
            Me.columnFontBold = New Global.System.Data.DataColumn("FontBold", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFontBold)
            Me.columnFontItalic = New Global.System.Data.DataColumn("FontItalic", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFontItalic)
            Me.columnFontColor = New Global.System.Data.DataColumn("FontColor", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFontColor)
            Me.columnTextShiftX = New Global.System.Data.DataColumn("TextShiftX", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextShiftX)
            Me.columnTextShiftY = New Global.System.Data.DataColumn("TextShiftY", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextShiftY)
            Me.columnTextRotation = New Global.System.Data.DataColumn("TextRotation", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextRotation)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnDesc}, true))
            Me.columnDesc.AllowDBNull = false
            Me.columnDesc.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewThemesRow() As ThemesRow
            Return CType(Me.NewRow,ThemesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ThemesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ThemesRow)
        End Function
        
    End Class
    
End Class
