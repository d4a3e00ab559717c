Option Strict Off
Option Explicit On

Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RoutesWaypointsDataTable
        Inherits Global.System.Data.TypedTableBase(Of RoutesWaypointsRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FontColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFontColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ProxCircleColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxCircleColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ProxCircleOpacityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxCircleOpacity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ProxCircleWidthMetersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxCircleWidthMeters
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RoutesWaypointsRow
            Get
                Return CType(Me.Rows(index),RoutesWaypointsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event RoutesWaypointsRowChanging As RoutesWaypointsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event RoutesWaypointsRowChanged As RoutesWaypointsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event RoutesWaypointsRowDeleting As RoutesWaypointsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event RoutesWaypointsRowDeleted As RoutesWaypointsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddRoutesWaypointsRow(ByVal row As RoutesWaypointsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddRoutesWaypointsRow( _
                    ByVal IndexFil As Integer,  _
                    ByVal IndexRte As Integer,  _
                    ByVal IndexWpt As Integer,  _
                    ByVal WaypointName As String,  _
                    ByVal Comment As String,  _
                    ByVal Description As String,  _
                    ByVal Source As String,  _
                    ByVal Link As String,  _
                    ByVal Symbol As String,  _
                    ByVal Type As String,  _
                    ByVal LongitudeRad As Double,  _
                    ByVal LatitudeRad As Double,  _
                    ByVal Coordinates As String,  _
                    ByVal Elevation As Decimal,  _
                    ByVal Datetime As Date,  _
                    ByVal MagVar As Double,  _
                    ByVal GeoidHeight As Decimal,  _
                    ByVal Fix As Integer,  _
                    ByVal Sat As Integer,  _
                    ByVal HDop As Decimal,  _
                    ByVal VDop As Decimal,  _
                    ByVal PDop As Decimal,  _
                    ByVal AgeofDgpsData As Decimal,  _
                    ByVal DgpsId As Integer,  _
                    ByVal Selected As Boolean,  _
                    ByVal ShapeVis As Boolean,  _
                    ByVal LabelVis As Boolean,  _
                    ByVal ProxCircleVis As Boolean,  _
                    ByVal PosBitmap As String,  _
                    ByVal FontFamily As String,  _
                    ByVal FontSize As Decimal,  _
                    ByVal FontBold As Boolean,  _
                    ByVal FontItalic As Boolean,  _
                    ByVal FontColor As Integer,  _
                    ByVal ProxCircleColor As Integer,  _
                    ByVal ProxCircleOpacity As Decimal,  _
                    ByVal ProxCircleWidthMeters As Decimal,  _
                    ByVal TextShiftX As Short,  _
                    ByVal TextShiftY As Short,  _
                    ByVal TextRotation As Decimal) As RoutesWaypointsRow
            Dim rowRoutesWaypointsRow As RoutesWaypointsRow = CType(Me.NewRow,RoutesWaypointsRow)
            Dim columnValuesArray() As Object = New Object() {IndexFil, IndexRte, IndexWpt, WaypointName, Comment, Description, Source, Link, Symbol, Type, LongitudeRad, LatitudeRad, Coordinates, Elevation, Datetime, MagVar, GeoidHeight, Fix, Sat, HDop, VDop, PDop, AgeofDgpsData, DgpsId, Selected, ShapeVis, LabelVis, ProxCircleVis, PosBitmap, FontFamily, FontSize, FontBold, FontItalic, FontColor, ProxCircleColor, ProxCircleOpacity, ProxCircleWidthMeters, TextShiftX, TextShiftY, TextRotation}
            rowRoutesWaypointsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRoutesWaypointsRow)
            Return rowRoutesWaypointsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByIndexFilIndexRteIndexWpt(ByVal IndexFil As Integer, ByVal IndexRte As Integer, ByVal IndexWpt As Integer) As RoutesWaypointsRow
            Return CType(Me.Rows.Find(New Object() {IndexFil, IndexRte, IndexWpt}),RoutesWaypointsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RoutesWaypointsDataTable = CType(MyBase.Clone,RoutesWaypointsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RoutesWaypointsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnIndexFil = MyBase.Columns("IndexFil")
            Me.columnIndexRte = MyBase.Columns("IndexRte")
            Me.columnIndexWpt = MyBase.Columns("IndexWpt")
            Me.columnWaypointName = MyBase.Columns("WaypointName")
            Me.columnComment = MyBase.Columns("Comment")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnSource = MyBase.Columns("Source")
            Me.columnLink = MyBase.Columns("Link")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnType = MyBase.Columns("Type")
            Me.columnLongitudeRad = MyBase.Columns("LongitudeRad")
            Me.columnLatitudeRad = MyBase.Columns("LatitudeRad")
            Me.columnCoordinates = MyBase.Columns("Coordinates")
            Me.columnElevation = MyBase.Columns("Elevation")
            Me.columnDatetime = MyBase.Columns("Datetime")
            Me.columnMagVar = MyBase.Columns("MagVar")
            Me.columnGeoidHeight = MyBase.Columns("GeoidHeight")
            Me.columnFix = MyBase.Columns("Fix")
            Me.columnSat = MyBase.Columns("Sat")
            Me.columnHDop = MyBase.Columns("HDop")
            Me.columnVDop = MyBase.Columns("VDop")
            Me.columnPDop = MyBase.Columns("PDop")
            Me.columnAgeofDgpsData = MyBase.Columns("AgeofDgpsData")
            Me.columnDgpsId = MyBase.Columns("DgpsId")
            Me.columnSelected = MyBase.Columns("Selected")
            Me.columnShapeVis = MyBase.Columns("ShapeVis")
            Me.columnLabelVis = MyBase.Columns("LabelVis")
            Me.columnProxCircleVis = MyBase.Columns("ProxCircleVis")
            Me.columnPosBitmap = MyBase.Columns("PosBitmap")
            Me.columnFontFamily = MyBase.Columns("FontFamily")
            Me.columnFontSize = MyBase.Columns("FontSize")
            Me.columnFontBold = MyBase.Columns("FontBold")
            Me.columnFontItalic = MyBase.Columns("FontItalic")
            Me.columnFontColor = MyBase.Columns("FontColor")
            Me.columnProxCircleColor = MyBase.Columns("ProxCircleColor")
            Me.columnProxCircleOpacity = MyBase.Columns("ProxCircleOpacity")
            Me.columnProxCircleWidthMeters = MyBase.Columns("ProxCircleWidthMeters")
            Me.columnTextShiftX = MyBase.Columns("TextShiftX")
            Me.columnTextShiftY = MyBase.Columns("TextShiftY")
            Me.columnTextRotation = MyBase.Columns("TextRotation")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnIndexFil = New Global.System.Data.DataColumn("IndexFil", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndexFil)
            Me.columnIndexRte = New Global.System.Data.DataColumn("IndexRte", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndexRte)
            Me.columnIndexWpt = New Global.System.Data.DataColumn("IndexWpt", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndexWpt)
            Me.columnWaypointName = New Global.System.Data.DataColumn("WaypointName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWaypointName)
            Me.columnComment = New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComment)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnSource = New Global.System.Data.DataColumn("Source", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSource)
            Me.columnLink = New Global.System.Data.DataColumn("Link", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLink)
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnType = New Global.System.Data.DataColumn("Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType)
            Me.columnLongitudeRad = New Global.System.Data.DataColumn("LongitudeRad", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongitudeRad)
            Me.columnLatitudeRad = New Global.System.Data.DataColumn("LatitudeRad", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLatitudeRad)
            Me.columnCoordinates = New Global.System.Data.DataColumn("Coordinates", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCoordinates)
            Me.columnElevation = New Global.System.Data.DataColumn("Elevation", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnElevation)
            Me.columnDatetime = New Global.System.Data.DataColumn("Datetime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatetime)
            Me.columnMagVar = New Global.System.Data.DataColumn("MagVar", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMagVar)
            Me.columnGeoidHeight = New Global.System.Data.DataColumn("GeoidHeight", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGeoidHeight)
            Me.columnFix = New Global.System.Data.DataColumn("Fix", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFix)
            Me.columnSat = New Global.System.Data.DataColumn("Sat", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSat)
            Me.columnHDop = New Global.System.Data.DataColumn("HDop", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHDop)
            Me.columnVDop = New Global.System.Data.DataColumn("VDop", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDop)
            Me.columnPDop = New Global.System.Data.DataColumn("PDop", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDop)
            Me.columnAgeofDgpsData = New Global.System.Data.DataColumn("AgeofDgpsData", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgeofDgpsData)
            Me.columnDgpsId = New Global.System.Data.DataColumn("DgpsId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDgpsId)
            Me.columnSelected = New Global.System.Data.DataColumn("Selected", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSelected)
            Me.columnShapeVis = New Global.System.Data.DataColumn("ShapeVis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShapeVis)
            Me.columnLabelVis = New Global.System.Data.DataColumn("LabelVis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLabelVis)
            Me.columnProxCircleVis = New Global.System.Data.DataColumn("ProxCircleVis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxCircleVis)
            Me.columnPosBitmap = New Global.System.Data.DataColumn("PosBitmap", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPosBitmap)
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
            Me.columnProxCircleColor = New Global.System.Data.DataColumn("ProxCircleColor", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxCircleColor)
            Me.columnProxCircleOpacity = New Global.System.Data.DataColumn("ProxCircleOpacity", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxCircleOpacity)
            Me.columnProxCircleWidthMeters = New Global.System.Data.DataColumn("ProxCircleWidthMeters", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxCircleWidthMeters)
            Me.columnTextShiftX = New Global.System.Data.DataColumn("TextShiftX", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextShiftX)
            Me.columnTextShiftY = New Global.System.Data.DataColumn("TextShiftY", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextShiftY)
            Me.columnTextRotation = New Global.System.Data.DataColumn("TextRotation", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextRotation)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIndexFil, Me.columnIndexRte, Me.columnIndexWpt}, true))
            Me.columnIndexFil.AllowDBNull = false
            Me.columnIndexRte.AllowDBNull = false
            Me.columnIndexWpt.AllowDBNull = false
            Me.columnProxCircleColor.Caption = "BandColor"
            Me.columnProxCircleOpacity.Caption = "BandOpacity"
            Me.columnProxCircleWidthMeters.Caption = "BandWidthMeters"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewRoutesWaypointsRow() As RoutesWaypointsRow
            Return CType(Me.NewRow,RoutesWaypointsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RoutesWaypointsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RoutesWaypointsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RoutesWaypointsRowChangedEvent) Is Nothing) Then
                RaiseEvent RoutesWaypointsRowChanged(Me, New RoutesWaypointsRowChangeEvent(CType(e.Row,RoutesWaypointsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RoutesWaypointsRowChangingEvent) Is Nothing) Then
                RaiseEvent RoutesWaypointsRowChanging(Me, New RoutesWaypointsRowChangeEvent(CType(e.Row,RoutesWaypointsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RoutesWaypointsRowDeletedEvent) Is Nothing) Then
                RaiseEvent RoutesWaypointsRowDeleted(Me, New RoutesWaypointsRowChangeEvent(CType(e.Row,RoutesWaypointsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RoutesWaypointsRowDeletingEvent) Is Nothing) Then
                RaiseEvent RoutesWaypointsRowDeleting(Me, New RoutesWaypointsRowChangeEvent(CType(e.Row,RoutesWaypointsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveRoutesWaypointsRow(ByVal row As RoutesWaypointsRow)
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
            attribute2.FixedValue = "RoutesWaypointsDataTable"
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
End Class
