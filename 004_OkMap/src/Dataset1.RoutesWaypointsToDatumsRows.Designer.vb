Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet

    Partial Public Class RoutesWaypointsRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetTextRotationNull()
            Me(Me.tableRoutesWaypoints.TextRotationColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class DatumsRow
        Inherits Global.System.Data.DataRow

        Private tableDatums As DatumsDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
         Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDatums = CType(Me.Table, DatumsDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property IdDatum() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDatums.IdDatumColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdDatum' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDatums.IdDatumColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property Name() As String
            Get
                Try
                    Return CType(Me(Me.tableDatums.NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Name' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDatums.NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property IdCRS() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDatums.IdCRSColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdCRS' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDatums.IdCRSColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property CRS() As String
            Get
                Try
                    Return CType(Me(Me.tableDatums.CRSColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CRS' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDatums.CRSColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property IdArea() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDatums.IdAreaColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdArea' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDatums.IdAreaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property Area() As String
            Get
                Try
                    Return CType(Me(Me.tableDatums.AreaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Area' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDatums.AreaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property IdPrimeMeridian() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDatums.IdPrimeMeridianColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdPrimeMeridian' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDatums.IdPrimeMeridianColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property PrimeMeridian() As String
            Get
                Try
                    Return CType(Me(Me.tableDatums.PrimeMeridianColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrimeMeridian' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDatums.PrimeMeridianColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property GreenwichLon() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.GreenwichLonColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GreenwichLon' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.GreenwichLonColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property IdEllipsoid() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDatums.IdEllipsoidColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdEllipsoid' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDatums.IdEllipsoidColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property Ellipsoid() As String
            Get
                Try
                    Return CType(Me(Me.tableDatums.EllipsoidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Ellipsoid' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDatums.EllipsoidColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property RMajor() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.RMajorColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RMajor' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.RMajorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property RMinor() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.RMinorColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RMinor' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.RMinorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property IdUnit() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDatums.IdUnitColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IdUnit' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDatums.IdUnitColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property Unit() As String
            Get
                Try
                    Return CType(Me(Me.tableDatums.UnitColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Unit' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDatums.UnitColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property InvFlattening() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.InvFlatteningColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'InvFlattening' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.InvFlatteningColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property Flattening() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.FlatteningColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Flattening' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.FlatteningColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property Eccentricity() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.EccentricityColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Eccentricity' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.EccentricityColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property EccentricitySec() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.EccentricitySecColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'EccentricitySec' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.EccentricitySecColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property CenterX() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.CenterXColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CenterX' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.CenterXColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property CenterY() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.CenterYColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CenterY' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.CenterYColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property CenterZ() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.CenterZColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CenterZ' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.CenterZColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property RotationX() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.RotationXColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RotationX' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.RotationXColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property RotationY() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.RotationYColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RotationY' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.RotationYColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property RotationZ() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.RotationZColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RotationZ' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.RotationZColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property Scaling() As Double
            Get
                Try
                    Return CType(Me(Me.tableDatums.ScalingColumn), Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Scaling' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDatums.ScalingColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property Deprecated() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableDatums.DeprecatedColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Deprecated' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableDatums.DeprecatedColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property NameECW() As String
            Get
                Try
                    Return CType(Me(Me.tableDatums.NameECWColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NameECW' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDatums.NameECWColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property NameOzi() As String
            Get
                Try
                    Return CType(Me(Me.tableDatums.NameOziColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NameOzi' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDatums.NameOziColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property NameCompeGPS() As String
            Get
                Try
                    Return CType(Me(Me.tableDatums.NameCompeGPSColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NameCompeGPS' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDatums.NameCompeGPSColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property NameTrackMaker() As String
            Get
                Try
                    Return CType(Me(Me.tableDatums.NameTrackMakerColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NameTrackMaker' nella tabella 'Datums' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDatums.NameTrackMakerColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsIdDatumNull() As Boolean
            Return Me.IsNull(Me.tableDatums.IdDatumColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetIdDatumNull()
            Me(Me.tableDatums.IdDatumColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableDatums.NameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetNameNull()
            Me(Me.tableDatums.NameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsIdCRSNull() As Boolean
            Return Me.IsNull(Me.tableDatums.IdCRSColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetIdCRSNull()
            Me(Me.tableDatums.IdCRSColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsCRSNull() As Boolean
            Return Me.IsNull(Me.tableDatums.CRSColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetCRSNull()
            Me(Me.tableDatums.CRSColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsIdAreaNull() As Boolean
            Return Me.IsNull(Me.tableDatums.IdAreaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetIdAreaNull()
            Me(Me.tableDatums.IdAreaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsAreaNull() As Boolean
            Return Me.IsNull(Me.tableDatums.AreaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetAreaNull()
            Me(Me.tableDatums.AreaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsIdPrimeMeridianNull() As Boolean
            Return Me.IsNull(Me.tableDatums.IdPrimeMeridianColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetIdPrimeMeridianNull()
            Me(Me.tableDatums.IdPrimeMeridianColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsPrimeMeridianNull() As Boolean
            Return Me.IsNull(Me.tableDatums.PrimeMeridianColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetPrimeMeridianNull()
            Me(Me.tableDatums.PrimeMeridianColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsGreenwichLonNull() As Boolean
            Return Me.IsNull(Me.tableDatums.GreenwichLonColumn)
        End Function

    End Class

End Class
