Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DatumsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DatumsRow)
        
        Private columnIdDatum As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnIdCRS As Global.System.Data.DataColumn
        
        Private columnCRS As Global.System.Data.DataColumn
        
        Private columnIdArea As Global.System.Data.DataColumn
        
        Private columnArea As Global.System.Data.DataColumn
        
        Private columnIdPrimeMeridian As Global.System.Data.DataColumn
        
        Private columnPrimeMeridian As Global.System.Data.DataColumn
        
        Private columnGreenwichLon As Global.System.Data.DataColumn
        
        Private columnIdEllipsoid As Global.System.Data.DataColumn
        
        Private columnEllipsoid As Global.System.Data.DataColumn
        
        Private columnRMajor As Global.System.Data.DataColumn
        
        Private columnRMinor As Global.System.Data.DataColumn
        
        Private columnIdUnit As Global.System.Data.DataColumn
        
        Private columnUnit As Global.System.Data.DataColumn
        
        Private columnInvFlattening As Global.System.Data.DataColumn
        
        Private columnFlattening As Global.System.Data.DataColumn
        
        Private columnEccentricity As Global.System.Data.DataColumn
        
        Private columnEccentricitySec As Global.System.Data.DataColumn
        
        Private columnCenterX As Global.System.Data.DataColumn
        
        Private columnCenterY As Global.System.Data.DataColumn
        
        Private columnCenterZ As Global.System.Data.DataColumn
        
        Private columnRotationX As Global.System.Data.DataColumn
        
        Private columnRotationY As Global.System.Data.DataColumn
        
        Private columnRotationZ As Global.System.Data.DataColumn
        
        Private columnScaling As Global.System.Data.DataColumn
        
        Private columnDeprecated As Global.System.Data.DataColumn
        
        Private columnNameECW As Global.System.Data.DataColumn
        
        Private columnNameOzi As Global.System.Data.DataColumn
        
        Private columnNameCompeGPS As Global.System.Data.DataColumn
        
        Private columnNameTrackMaker As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Datums"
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
        Public ReadOnly Property IdDatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDatum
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
        Public ReadOnly Property IdCRSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdCRS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CRSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRS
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
        Public ReadOnly Property IdPrimeMeridianColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPrimeMeridian
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PrimeMeridianColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrimeMeridian
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GreenwichLonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGreenwichLon
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdEllipsoidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdEllipsoid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EllipsoidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEllipsoid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RMajorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRMajor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RMinorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRMinor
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
        Public ReadOnly Property InvFlatteningColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInvFlattening
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FlatteningColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlattening
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EccentricityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEccentricity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EccentricitySecColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEccentricitySec
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CenterXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenterX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CenterYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenterY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CenterZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenterZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RotationXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRotationX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RotationYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRotationY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RotationZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRotationZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ScalingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScaling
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DatumsRow
            Get
                Return CType(Me.Rows(index),DatumsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DatumsRowChanging As DatumsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DatumsRowChanged As DatumsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DatumsRowDeleting As DatumsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event DatumsRowDeleted As DatumsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddDatumsRow(ByVal row As DatumsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddDatumsRow( _
                    ByVal IdDatum As Integer,  _
                    ByVal Name As String,  _
                    ByVal IdCRS As Integer,  _
                    ByVal CRS As String,  _
                    ByVal IdArea As Integer,  _
                    ByVal Area As String,  _
                    ByVal IdPrimeMeridian As Integer,  _
                    ByVal PrimeMeridian As String,  _
                    ByVal GreenwichLon As Double,  _
                    ByVal IdEllipsoid As Integer,  _
                    ByVal Ellipsoid As String,  _
                    ByVal RMajor As Double,  _
                    ByVal RMinor As Double,  _
                    ByVal IdUnit As Integer,  _
                    ByVal Unit As String,  _
                    ByVal InvFlattening As Double,  _
                    ByVal Flattening As Double,  _
                    ByVal Eccentricity As Double,  _
                    ByVal EccentricitySec As Double,  _
                    ByVal CenterX As Double,  _
                    ByVal CenterY As Double,  _
                    ByVal CenterZ As Double,  _
                    ByVal RotationX As Double,  _
                    ByVal RotationY As Double,  _
                    ByVal RotationZ As Double,  _
                    ByVal Scaling As Double,  _
                    ByVal Deprecated As Boolean,  _
                    ByVal NameECW As String,  _
                    ByVal NameOzi As String,  _
                    ByVal NameCompeGPS As String,  _
                    ByVal NameTrackMaker As String) As DatumsRow
            Dim rowDatumsRow As DatumsRow = CType(Me.NewRow,DatumsRow)
            Dim columnValuesArray() As Object = New Object() {IdDatum, Name, IdCRS, CRS, IdArea, Area, IdPrimeMeridian, PrimeMeridian, GreenwichLon, IdEllipsoid, Ellipsoid, RMajor, RMinor, IdUnit, Unit, InvFlattening, Flattening, Eccentricity, EccentricitySec, CenterX, CenterY, CenterZ, RotationX, RotationY, RotationZ, Scaling, Deprecated, NameECW, NameOzi, NameCompeGPS, NameTrackMaker}
            rowDatumsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDatumsRow)
            Return rowDatumsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DatumsDataTable = CType(MyBase.Clone,DatumsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DatumsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnIdDatum = MyBase.Columns("IdDatum")
            Me.columnName = MyBase.Columns("Name")
            Me.columnIdCRS = MyBase.Columns("IdCRS")
            Me.columnCRS = MyBase.Columns("CRS")
            Me.columnIdArea = MyBase.Columns("IdArea")
            Me.columnArea = MyBase.Columns("Area")
            Me.columnIdPrimeMeridian = MyBase.Columns("IdPrimeMeridian")
            Me.columnPrimeMeridian = MyBase.Columns("PrimeMeridian")
            Me.columnGreenwichLon = MyBase.Columns("GreenwichLon")
            Me.columnIdEllipsoid = MyBase.Columns("IdEllipsoid")
            Me.columnEllipsoid = MyBase.Columns("Ellipsoid")
            Me.columnRMajor = MyBase.Columns("RMajor")
            Me.columnRMinor = MyBase.Columns("RMinor")
            Me.columnIdUnit = MyBase.Columns("IdUnit")
            Me.columnUnit = MyBase.Columns("Unit")
            Me.columnInvFlattening = MyBase.Columns("InvFlattening")
            Me.columnFlattening = MyBase.Columns("Flattening")
            Me.columnEccentricity = MyBase.Columns("Eccentricity")
            Me.columnEccentricitySec = MyBase.Columns("EccentricitySec")
            Me.columnCenterX = MyBase.Columns("CenterX")
            Me.columnCenterY = MyBase.Columns("CenterY")
            Me.columnCenterZ = MyBase.Columns("CenterZ")
            Me.columnRotationX = MyBase.Columns("RotationX")
            Me.columnRotationY = MyBase.Columns("RotationY")
            Me.columnRotationZ = MyBase.Columns("RotationZ")
            Me.columnScaling = MyBase.Columns("Scaling")
            Me.columnDeprecated = MyBase.Columns("Deprecated")
            Me.columnNameECW = MyBase.Columns("NameECW")
            Me.columnNameOzi = MyBase.Columns("NameOzi")
            Me.columnNameCompeGPS = MyBase.Columns("NameCompeGPS")
            Me.columnNameTrackMaker = MyBase.Columns("NameTrackMaker")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnIdDatum = New Global.System.Data.DataColumn("IdDatum", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDatum)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnIdCRS = New Global.System.Data.DataColumn("IdCRS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdCRS)
            Me.columnCRS = New Global.System.Data.DataColumn("CRS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRS)
            Me.columnIdArea = New Global.System.Data.DataColumn("IdArea", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdArea)
            Me.columnArea = New Global.System.Data.DataColumn("Area", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArea)
            Me.columnIdPrimeMeridian = New Global.System.Data.DataColumn("IdPrimeMeridian", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPrimeMeridian)
            Me.columnPrimeMeridian = New Global.System.Data.DataColumn("PrimeMeridian", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrimeMeridian)
            Me.columnGreenwichLon = New Global.System.Data.DataColumn("GreenwichLon", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGreenwichLon)
            Me.columnIdEllipsoid = New Global.System.Data.DataColumn("IdEllipsoid", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdEllipsoid)
            Me.columnEllipsoid = New Global.System.Data.DataColumn("Ellipsoid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEllipsoid)
            Me.columnRMajor = New Global.System.Data.DataColumn("RMajor", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRMajor)
            Me.columnRMinor = New Global.System.Data.DataColumn("RMinor", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRMinor)
            Me.columnIdUnit = New Global.System.Data.DataColumn("IdUnit", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdUnit)
            Me.columnUnit = New Global.System.Data.DataColumn("Unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnit)
            Me.columnInvFlattening = New Global.System.Data.DataColumn("InvFlattening", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvFlattening)
            Me.columnFlattening = New Global.System.Data.DataColumn("Flattening", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlattening)
            Me.columnEccentricity = New Global.System.Data.DataColumn("Eccentricity", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEccentricity)
            Me.columnEccentricitySec = New Global.System.Data.DataColumn("EccentricitySec", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEccentricitySec)
            Me.columnCenterX = New Global.System.Data.DataColumn("CenterX", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCenterX)
            Me.columnCenterY = New Global.System.Data.DataColumn("CenterY", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCenterY)
            Me.columnCenterZ = New Global.System.Data.DataColumn("CenterZ", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCenterZ)
            Me.columnRotationX = New Global.System.Data.DataColumn("RotationX", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRotationX)
            Me.columnRotationY = New Global.System.Data.DataColumn("RotationY", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRotationY)
            Me.columnRotationZ = New Global.System.Data.DataColumn("RotationZ", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRotationZ)
            Me.columnScaling = New Global.System.Data.DataColumn("Scaling", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnScaling)
            Me.columnDeprecated = New Global.System.Data.DataColumn("Deprecated", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeprecated)
            Me.columnNameECW = New Global.System.Data.DataColumn("NameECW", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNameECW)
            Me.columnNameOzi = New Global.System.Data.DataColumn("NameOzi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNameOzi)
            Me.columnNameCompeGPS = New Global.System.Data.DataColumn("NameCompeGPS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNameCompeGPS)
            Me.columnNameTrackMaker = New Global.System.Data.DataColumn("NameTrackMaker", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNameTrackMaker)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewDatumsRow() As DatumsRow
            Return CType(Me.NewRow,DatumsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DatumsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DatumsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DatumsRowChangedEvent) Is Nothing) Then
                RaiseEvent DatumsRowChanged(Me, New DatumsRowChangeEvent(CType(e.Row,DatumsRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
