Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RoutesRow
        Inherits Global.System.Data.DataRow
        
        Private tableRoutes As RoutesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNumWaypointsNull()
            Me(Me.tableRoutes.NumWaypointsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsTextShiftXNull() As Boolean
            Return Me.IsNull(Me.tableRoutes.TextShiftXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetTextShiftXNull()
            Me(Me.tableRoutes.TextShiftXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsTextShiftYNull() As Boolean
            Return Me.IsNull(Me.tableRoutes.TextShiftYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetTextShiftYNull()
            Me(Me.tableRoutes.TextShiftYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsTextRotationNull() As Boolean
            Return Me.IsNull(Me.tableRoutes.TextRotationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetTextRotationNull()
            Me(Me.tableRoutes.TextRotationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function GetRoutesWaypointsRows() As RoutesWaypointsRow()
            If (Me.Table.ChildRelations("Route Waypoints") Is Nothing) Then
                Return New RoutesWaypointsRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Route Waypoints")),RoutesWaypointsRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class RoutesWaypointsRow
        Inherits Global.System.Data.DataRow
        
        Private tableRoutesWaypoints As RoutesWaypointsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRoutesWaypoints = CType(Me.Table,RoutesWaypointsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IndexFil() As Integer
            Get
                Return CType(Me(Me.tableRoutesWaypoints.IndexFilColumn),Integer)
            End Get
            Set
                Me(Me.tableRoutesWaypoints.IndexFilColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IndexRte() As Integer
            Get
                Return CType(Me(Me.tableRoutesWaypoints.IndexRteColumn),Integer)
            End Get
            Set
                Me(Me.tableRoutesWaypoints.IndexRteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IndexWpt() As Integer
            Get
                Return CType(Me(Me.tableRoutesWaypoints.IndexWptColumn),Integer)
            End Get
            Set
                Me(Me.tableRoutesWaypoints.IndexWptColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WaypointName() As String
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.WaypointNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'WaypointName' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.WaypointNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Comment' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Description' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Source() As String
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.SourceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Source' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.SourceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Link() As String
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.LinkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Link' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.LinkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Symbol() As String
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.SymbolColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Symbol' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.SymbolColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Type() As String
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.TypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Type' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.TypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LongitudeRad() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.LongitudeRadColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'LongitudeRad' nella tabella 'RoutesWaypoints' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.LongitudeRadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LatitudeRad() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.LatitudeRadColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'LatitudeRad' nella tabella 'RoutesWaypoints' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.LatitudeRadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Coordinates() As String
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.CoordinatesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Coordinates' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.CoordinatesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Elevation() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.ElevationColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Elevation' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.ElevationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Datetime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.DatetimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Datetime' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.DatetimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MagVar() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.MagVarColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'MagVar' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.MagVarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GeoidHeight() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.GeoidHeightColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GeoidHeight' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.GeoidHeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Fix() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.FixColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Fix' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.FixColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Sat() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.SatColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Sat' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.SatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HDop() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.HDopColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'HDop' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.HDopColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VDop() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.VDopColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VDop' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.VDopColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PDop() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.PDopColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PDop' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.PDopColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AgeofDgpsData() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.AgeofDgpsDataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AgeofDgpsData' nella tabella 'RoutesWaypoints' è DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.AgeofDgpsDataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DgpsId() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.DgpsIdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DgpsId' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.DgpsIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Selected() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.SelectedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Selected' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.SelectedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ShapeVis() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.ShapeVisColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ShapeVis' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.ShapeVisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LabelVis() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.LabelVisColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'LabelVis' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.LabelVisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ProxCircleVis() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.ProxCircleVisColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ProxCircleVis' nella tabella 'RoutesWaypoints' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.ProxCircleVisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PosBitmap() As String
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.PosBitmapColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PosBitmap' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.PosBitmapColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FontFamily() As String
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.FontFamilyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FontFamily' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.FontFamilyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FontSize() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.FontSizeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FontSize' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.FontSizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FontBold() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.FontBoldColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FontBold' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.FontBoldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FontItalic() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.FontItalicColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FontItalic' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.FontItalicColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FontColor() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRoutesWaypoints.FontColorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FontColor' nella tabella 'RoutesWaypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRoutesWaypoints.FontColorColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
