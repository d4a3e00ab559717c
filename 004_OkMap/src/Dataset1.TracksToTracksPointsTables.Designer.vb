Option Strict Off
Option Explicit On

Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TracksDataTable
        Inherits Global.System.Data.TypedTableBase(Of TracksRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event TracksRowChanged As TracksRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event TracksRowDeleting As TracksRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event TracksRowDeleted As TracksRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddTracksRow(ByVal row As TracksRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddTracksRow( _
                    ByVal IndexFil As Integer,  _
                    ByVal IndexTrk As Integer,  _
                    ByVal Name As String,  _
                    ByVal Comment As String,  _
                    ByVal Description As String,  _
                    ByVal Source As String,  _
                    ByVal Link As String,  _
                    ByVal Type As String,  _
                    ByVal Number As Integer,  _
                    ByVal Selected As Boolean,  _
                    ByVal ShapeVis As Boolean,  _
                    ByVal LabelVis As Boolean,  _
                    ByVal PositionVis As Boolean,  _
                    ByVal ProxCircleVis As Boolean,  _
                    ByVal BandVis As Boolean,  _
                    ByVal BearingLineVis As Boolean,  _
                    ByVal Activity As String,  _
                    ByVal ColoringAccordingTo As String,  _
                    ByVal Color As Integer,  _
                    ByVal LWidth As Short,  _
                    ByVal LPattern As String,  _
                    ByVal ProxCircleColor As Integer,  _
                    ByVal ProxCircleOpacity As Decimal,  _
                    ByVal ProxCircleWidthMeters As Decimal,  _
                    ByVal BandColor As Integer,  _
                    ByVal BandOpacity As Decimal,  _
                    ByVal BandWidthMeters As Decimal,  _
                    ByVal BearingLineColor As Integer,  _
                    ByVal BearingLineWidth As Short,  _
                    ByVal EndPosBitmap As String,  _
                    ByVal FontFamily As String,  _
                    ByVal FontSize As Decimal,  _
                    ByVal FontBold As Boolean,  _
                    ByVal FontItalic As Boolean,  _
                    ByVal FontColor As Integer,  _
                    ByVal NumSegs As Long,  _
                    ByVal NumPoints As Long,  _
                    ByVal TextShiftX As Short,  _
                    ByVal TextShiftY As Short,  _
                    ByVal TextRotation As Decimal) As TracksRow
            Dim rowTracksRow As TracksRow = CType(Me.NewRow,TracksRow)
            Dim columnValuesArray() As Object = New Object() {IndexFil, IndexTrk, Name, Comment, Description, Source, Link, Type, Number, Selected, ShapeVis, LabelVis, PositionVis, ProxCircleVis, BandVis, BearingLineVis, Activity, ColoringAccordingTo, Color, LWidth, LPattern, ProxCircleColor, ProxCircleOpacity, ProxCircleWidthMeters, BandColor, BandOpacity, BandWidthMeters, BearingLineColor, BearingLineWidth, EndPosBitmap, FontFamily, FontSize, FontBold, FontItalic, FontColor, NumSegs, NumPoints, TextShiftX, TextShiftY, TextRotation}
            rowTracksRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTracksRow)
            Return rowTracksRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByIndexFilIndexTrk(ByVal IndexFil As Integer, ByVal IndexTrk As Integer) As TracksRow
            Return CType(Me.Rows.Find(New Object() {IndexFil, IndexTrk}),TracksRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TracksDataTable = CType(MyBase.Clone,TracksDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TracksDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnIndexFil = MyBase.Columns("IndexFil")
            Me.columnIndexTrk = MyBase.Columns("IndexTrk")
            Me.columnName = MyBase.Columns("Name")
            Me.columnComment = MyBase.Columns("Comment")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnSource = MyBase.Columns("Source")
            Me.columnLink = MyBase.Columns("Link")
            Me.columnType = MyBase.Columns("Type")
            Me.columnNumber = MyBase.Columns("Number")
            Me.columnSelected = MyBase.Columns("Selected")
            Me.columnShapeVis = MyBase.Columns("ShapeVis")
            Me.columnLabelVis = MyBase.Columns("LabelVis")
            Me.columnPositionVis = MyBase.Columns("PositionVis")
            Me.columnProxCircleVis = MyBase.Columns("ProxCircleVis")
            Me.columnBandVis = MyBase.Columns("BandVis")
            Me.columnBearingLineVis = MyBase.Columns("BearingLineVis")
            Me.columnActivity = MyBase.Columns("Activity")
            Me.columnColoringAccordingTo = MyBase.Columns("ColoringAccordingTo")
            Me.columnColor = MyBase.Columns("Color")
            Me.columnLWidth = MyBase.Columns("LWidth")
            Me.columnLPattern = MyBase.Columns("LPattern")
            Me.columnProxCircleColor = MyBase.Columns("ProxCircleColor")
            Me.columnProxCircleOpacity = MyBase.Columns("ProxCircleOpacity")
            Me.columnProxCircleWidthMeters = MyBase.Columns("ProxCircleWidthMeters")
            Me.columnBandColor = MyBase.Columns("BandColor")
            Me.columnBandOpacity = MyBase.Columns("BandOpacity")
            Me.columnBandWidthMeters = MyBase.Columns("BandWidthMeters")
            Me.columnBearingLineColor = MyBase.Columns("BearingLineColor")
            Me.columnBearingLineWidth = MyBase.Columns("BearingLineWidth")
            Me.columnEndPosBitmap = MyBase.Columns("EndPosBitmap")
            Me.columnFontFamily = MyBase.Columns("FontFamily")
            Me.columnFontSize = MyBase.Columns("FontSize")
            Me.columnFontBold = MyBase.Columns("FontBold")
            Me.columnFontItalic = MyBase.Columns("FontItalic")
            Me.columnFontColor = MyBase.Columns("FontColor")
            Me.columnNumSegs = MyBase.Columns("NumSegs")
            Me.columnNumPoints = MyBase.Columns("NumPoints")
            Me.columnTextShiftX = MyBase.Columns("TextShiftX")
            Me.columnTextShiftY = MyBase.Columns("TextShiftY")
            Me.columnTextRotation = MyBase.Columns("TextRotation")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnIndexFil = New Global.System.Data.DataColumn("IndexFil", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndexFil)
            Me.columnIndexTrk = New Global.System.Data.DataColumn("IndexTrk", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndexTrk)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnComment = New Global.System.Data.DataColumn("Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComment)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnSource = New Global.System.Data.DataColumn("Source", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSource)
            Me.columnLink = New Global.System.Data.DataColumn("Link", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLink)
            Me.columnType = New Global.System.Data.DataColumn("Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType)
            Me.columnNumber = New Global.System.Data.DataColumn("Number", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumber)
            Me.columnSelected = New Global.System.Data.DataColumn("Selected", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSelected)
            Me.columnShapeVis = New Global.System.Data.DataColumn("ShapeVis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShapeVis)
            Me.columnLabelVis = New Global.System.Data.DataColumn("LabelVis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLabelVis)
            Me.columnPositionVis = New Global.System.Data.DataColumn("PositionVis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPositionVis)
            Me.columnProxCircleVis = New Global.System.Data.DataColumn("ProxCircleVis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxCircleVis)
            Me.columnBandVis = New Global.System.Data.DataColumn("BandVis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBandVis)
            Me.columnBearingLineVis = New Global.System.Data.DataColumn("BearingLineVis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBearingLineVis)
            Me.columnActivity = New Global.System.Data.DataColumn("Activity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivity)
            Me.columnColoringAccordingTo = New Global.System.Data.DataColumn("ColoringAccordingTo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColoringAccordingTo)
            Me.columnColor = New Global.System.Data.DataColumn("Color", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColor)
            Me.columnLWidth = New Global.System.Data.DataColumn("LWidth", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLWidth)
            Me.columnLPattern = New Global.System.Data.DataColumn("LPattern", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLPattern)
            Me.columnProxCircleColor = New Global.System.Data.DataColumn("ProxCircleColor", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxCircleColor)
            Me.columnProxCircleOpacity = New Global.System.Data.DataColumn("ProxCircleOpacity", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxCircleOpacity)
            Me.columnProxCircleWidthMeters = New Global.System.Data.DataColumn("ProxCircleWidthMeters", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProxCircleWidthMeters)
            Me.columnBandColor = New Global.System.Data.DataColumn("BandColor", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBandColor)
            Me.columnBandOpacity = New Global.System.Data.DataColumn("BandOpacity", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBandOpacity)
            Me.columnBandWidthMeters = New Global.System.Data.DataColumn("BandWidthMeters", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBandWidthMeters)
            Me.columnBearingLineColor = New Global.System.Data.DataColumn("BearingLineColor", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBearingLineColor)
            Me.columnBearingLineWidth = New Global.System.Data.DataColumn("BearingLineWidth", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBearingLineWidth)
            Me.columnEndPosBitmap = New Global.System.Data.DataColumn("EndPosBitmap", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEndPosBitmap)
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
            Me.columnNumSegs = New Global.System.Data.DataColumn("NumSegs", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumSegs)
            Me.columnNumPoints = New Global.System.Data.DataColumn("NumPoints", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumPoints)
            Me.columnTextShiftX = New Global.System.Data.DataColumn("TextShiftX", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextShiftX)
            Me.columnTextShiftY = New Global.System.Data.DataColumn("TextShiftY", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextShiftY)
            Me.columnTextRotation = New Global.System.Data.DataColumn("TextRotation", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextRotation)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIndexFil, Me.columnIndexTrk}, true))
            Me.columnIndexFil.AllowDBNull = false
            Me.columnIndexTrk.AllowDBNull = false
            Me.columnProxCircleColor.Caption = "BandColor"
            Me.columnProxCircleOpacity.Caption = "BandOpacity"
            Me.columnProxCircleWidthMeters.Caption = "BandWidthMeters"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewTracksRow() As TracksRow
            Return CType(Me.NewRow,TracksRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TracksRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TracksRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TracksRowChangedEvent) Is Nothing) Then
                RaiseEvent TracksRowChanged(Me, New TracksRowChangeEvent(CType(e.Row,TracksRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TracksRowChangingEvent) Is Nothing) Then
                RaiseEvent TracksRowChanging(Me, New TracksRowChangeEvent(CType(e.Row,TracksRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TracksRowDeletedEvent) Is Nothing) Then
                RaiseEvent TracksRowDeleted(Me, New TracksRowChangeEvent(CType(e.Row,TracksRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TracksRowDeletingEvent) Is Nothing) Then
                RaiseEvent TracksRowDeleting(Me, New TracksRowChangeEvent(CType(e.Row,TracksRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveTracksRow(ByVal row As TracksRow)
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
            attribute2.FixedValue = "TracksDataTable"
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
    Partial Public Class TracksPointsDataTable
        Inherits Global.System.Data.TypedTableBase(Of TracksPointsRow)
        
        Private columnIndexFil As Global.System.Data.DataColumn
        
        Private columnIndexTrk As Global.System.Data.DataColumn
        
        Private columnSegmentNumber As Global.System.Data.DataColumn
        
        Private columnPointNumber As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnComment As Global.System.Data.DataColumn
        
        Private columnDescription As Global.System.Data.DataColumn
        
        Private columnSource As Global.System.Data.DataColumn
        
        Private columnLink As Global.System.Data.DataColumn
        
        Private columnSymbol As Global.System.Data.DataColumn
        
        Private columnType As Global.System.Data.DataColumn
        
        Private columnLongitudeRad As Global.System.Data.DataColumn
        
        Private columnLatitudeRad As Global.System.Data.DataColumn
        
        Private columnCoordinates As Global.System.Data.DataColumn
        
        Private columnElevation As Global.System.Data.DataColumn
        
        Private columnDatetime As Global.System.Data.DataColumn
        
        Private columnMagVar As Global.System.Data.DataColumn
        
        Private columnGeoidHeight As Global.System.Data.DataColumn
        
        Private columnFix As Global.System.Data.DataColumn
        
        Private columnSat As Global.System.Data.DataColumn
        
        Private columnHDop As Global.System.Data.DataColumn
        
        Private columnVDop As Global.System.Data.DataColumn
        
        Private columnPDop As Global.System.Data.DataColumn
        
        Private columnAgeofDgpsData As Global.System.Data.DataColumn
        
        Private columnDgpsId As Global.System.Data.DataColumn
        
        Private columnSelected As Global.System.Data.DataColumn
        
        Private columnAtemp As Global.System.Data.DataColumn
        
        Private columnWTemp As Global.System.Data.DataColumn
        
        Private columnDepth As Global.System.Data.DataColumn
        
        Private columnHR As Global.System.Data.DataColumn
        
        Private columnCad As Global.System.Data.DataColumn
        
        Private columnSpeed As Global.System.Data.DataColumn
        
        Private columnCourse As Global.System.Data.DataColumn
        
        Private columnBearing As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TracksPoints"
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
        Public ReadOnly Property IndexFilColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIndexFil
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IndexTrkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIndexTrk
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SegmentNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSegmentNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PointNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPointNumber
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
        Public ReadOnly Property CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSource
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property LinkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLink
            End Get
        End Property
        
    End Class
    
End Class
