Option Strict Off
Option Explicit On

Partial Public Class Dataset1
	Inherits Global.System.Data.DataSet
	
	Partial Public Class DatumsRow
		Inherits Global.System.Data.DataRow
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetGreenwichLonNull()
			Me(Me.tableDatums.GreenwichLonColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsIdEllipsoidNull() As Boolean
			Return Me.IsNull(Me.tableDatums.IdEllipsoidColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetIdEllipsoidNull()
			Me(Me.tableDatums.IdEllipsoidColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsEllipsoidNull() As Boolean
			Return Me.IsNull(Me.tableDatums.EllipsoidColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetEllipsoidNull()
			Me(Me.tableDatums.EllipsoidColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsRMajorNull() As Boolean
			Return Me.IsNull(Me.tableDatums.RMajorColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetRMajorNull()
			Me(Me.tableDatums.RMajorColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsRMinorNull() As Boolean
			Return Me.IsNull(Me.tableDatums.RMinorColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetRMinorNull()
			Me(Me.tableDatums.RMinorColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsIdUnitNull() As Boolean
			Return Me.IsNull(Me.tableDatums.IdUnitColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetIdUnitNull()
			Me(Me.tableDatums.IdUnitColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsUnitNull() As Boolean
			Return Me.IsNull(Me.tableDatums.UnitColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetUnitNull()
			Me(Me.tableDatums.UnitColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsInvFlatteningNull() As Boolean
			Return Me.IsNull(Me.tableDatums.InvFlatteningColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetInvFlatteningNull()
			Me(Me.tableDatums.InvFlatteningColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsFlatteningNull() As Boolean
			Return Me.IsNull(Me.tableDatums.FlatteningColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetFlatteningNull()
			Me(Me.tableDatums.FlatteningColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsEccentricityNull() As Boolean
			Return Me.IsNull(Me.tableDatums.EccentricityColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetEccentricityNull()
			Me(Me.tableDatums.EccentricityColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsEccentricitySecNull() As Boolean
			Return Me.IsNull(Me.tableDatums.EccentricitySecColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetEccentricitySecNull()
			Me(Me.tableDatums.EccentricitySecColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsCenterXNull() As Boolean
			Return Me.IsNull(Me.tableDatums.CenterXColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetCenterXNull()
			Me(Me.tableDatums.CenterXColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsCenterYNull() As Boolean
			Return Me.IsNull(Me.tableDatums.CenterYColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetCenterYNull()
			Me(Me.tableDatums.CenterYColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsCenterZNull() As Boolean
			Return Me.IsNull(Me.tableDatums.CenterZColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetCenterZNull()
			Me(Me.tableDatums.CenterZColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsRotationXNull() As Boolean
			Return Me.IsNull(Me.tableDatums.RotationXColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetRotationXNull()
			Me(Me.tableDatums.RotationXColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsRotationYNull() As Boolean
			Return Me.IsNull(Me.tableDatums.RotationYColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetRotationYNull()
			Me(Me.tableDatums.RotationYColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsRotationZNull() As Boolean
			Return Me.IsNull(Me.tableDatums.RotationZColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetRotationZNull()
			Me(Me.tableDatums.RotationZColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsScalingNull() As Boolean
			Return Me.IsNull(Me.tableDatums.ScalingColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetScalingNull()
			Me(Me.tableDatums.ScalingColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsDeprecatedNull() As Boolean
			Return Me.IsNull(Me.tableDatums.DeprecatedColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetDeprecatedNull()
			Me(Me.tableDatums.DeprecatedColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsNameECWNull() As Boolean
			Return Me.IsNull(Me.tableDatums.NameECWColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetNameECWNull()
			Me(Me.tableDatums.NameECWColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsNameOziNull() As Boolean
			Return Me.IsNull(Me.tableDatums.NameOziColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetNameOziNull()
			Me(Me.tableDatums.NameOziColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsNameCompeGPSNull() As Boolean
			Return Me.IsNull(Me.tableDatums.NameCompeGPSColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetNameCompeGPSNull()
			Me(Me.tableDatums.NameCompeGPSColumn) = Global.System.Convert.DBNull
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Function IsNameTrackMakerNull() As Boolean
			Return Me.IsNull(Me.tableDatums.NameTrackMakerColumn)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Sub SetNameTrackMakerNull()
			Me(Me.tableDatums.NameTrackMakerColumn) = Global.System.Convert.DBNull
		End Sub
	End Class
	
	'''<summary>
	'''Represents strongly named DataRow class.
	'''</summary>
	Partial Public Class ProjectionPresetsRow
		Inherits Global.System.Data.DataRow
		
		Private tableProjectionPresets As ProjectionPresetsDataTable
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
			MyBase.New(rb)
			Me.tableProjectionPresets = CType(Me.Table,ProjectionPresetsDataTable)
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property IdProjectionPreset() As Integer
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.IdProjectionPresetColumn),Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdProjectionPreset' nella tabella 'ProjectionPresets' è D"& _ 
							"BNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.IdProjectionPresetColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property Name() As String
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.NameColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Name' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.NameColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property IdProjectionConv() As Integer
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.IdProjectionConvColumn),Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdProjectionConv' nella tabella 'ProjectionPresets' è D"& _ 
							"BNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.IdProjectionConvColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property ProjectionConv() As String
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.ProjectionConvColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ProjectionConv' nella tabella 'ProjectionPresets' è DBNu"& _ 
							"ll.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.ProjectionConvColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property IdArea() As Integer
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.IdAreaColumn),Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdArea' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.IdAreaColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property Area() As String
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.AreaColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Area' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.AreaColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property IdDatum() As Integer
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.IdDatumColumn),Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdDatum' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.IdDatumColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property Datum() As String
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.DatumColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Datum' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.DatumColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property IdProjection() As Integer
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.IdProjectionColumn),Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdProjection' nella tabella 'ProjectionPresets' è DBNull"& _ 
							".", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.IdProjectionColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property ProjectionName() As String
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.ProjectionNameColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ProjectionName' nella tabella 'ProjectionPresets' è DBNu"& _ 
							"ll.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.ProjectionNameColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property FalseEasting() As Double
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.FalseEastingColumn),Double)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FalseEasting' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.FalseEastingColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property FalseNorthing() As Double
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.FalseNorthingColumn),Double)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FalseNorthing' nella tabella 'ProjectionPresets' è DBNull"& _ 
							".", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.FalseNorthingColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property IdUnit() As Integer
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.IdUnitColumn),Integer)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdUnit' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.IdUnitColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property Unit() As String
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.UnitColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Unit' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.UnitColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property CenterLon() As String
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.CenterLonColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CenterLon' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.CenterLonColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property CenterLat() As String
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.CenterLatColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CenterLat' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.CenterLatColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property ScaleX() As Double
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.ScaleXColumn),Double)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ScaleX' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.ScaleXColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property ScaleY() As Double
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.ScaleYColumn),Double)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ScaleY' nella tabella 'ProjectionPresets' è DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.ScaleYColumn) = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Public Property CenterLineAzimuth() As String
			Get
				Try 
					Return CType(Me(Me.tableProjectionPresets.CenterLineAzimuthColumn),String)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CenterLineAzimuth' nella tabella 'ProjectionPresets' è D"& _ 
							"BNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableProjectionPresets.CenterLineAzimuthColumn) = value
			End Set
		End Property
		
	End Class
	
End Class
