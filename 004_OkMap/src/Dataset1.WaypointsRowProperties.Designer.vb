Option Strict Off
Option Explicit On

Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class WaypointsRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Link() As String
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.LinkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Link' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.LinkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Symbol() As String
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.SymbolColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Symbol' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.SymbolColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Type() As String
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.TypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Type' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.TypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LongitudeRad() As Double
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.LongitudeRadColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'LongitudeRad' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.LongitudeRadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LatitudeRad() As Double
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.LatitudeRadColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'LatitudeRad' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.LatitudeRadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Coordinates() As String
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.CoordinatesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Coordinates' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.CoordinatesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Elevation() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.ElevationColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Elevation' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.ElevationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Datetime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.DatetimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Datetime' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.DatetimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MagVar() As Double
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.MagVarColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'MagVar' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.MagVarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property GeoidHeight() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.GeoidHeightColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GeoidHeight' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.GeoidHeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Fix() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.FixColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Fix' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.FixColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Sat() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.SatColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Sat' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.SatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HDop() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.HDopColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'HDop' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.HDopColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VDop() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.VDopColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VDop' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.VDopColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PDop() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.PDopColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PDop' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.PDopColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AgeofDgpsData() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.AgeofDgpsDataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AgeofDgpsData' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.AgeofDgpsDataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DgpsId() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.DgpsIdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DgpsId' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.DgpsIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Selected() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.SelectedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Selected' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.SelectedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ShapeVis() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.ShapeVisColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ShapeVis' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.ShapeVisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LabelVis() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.LabelVisColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'LabelVis' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.LabelVisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ProxCircleVis() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.ProxCircleVisColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ProxCircleVis' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.ProxCircleVisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PosBitmap() As String
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.PosBitmapColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PosBitmap' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.PosBitmapColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FontFamily() As String
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.FontFamilyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FontFamily' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.FontFamilyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FontSize() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.FontSizeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FontSize' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.FontSizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FontBold() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.FontBoldColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FontBold' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.FontBoldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FontItalic() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.FontItalicColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FontItalic' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.FontItalicColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FontColor() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.FontColorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FontColor' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.FontColorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DistSel() As Double
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.DistSelColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DistSel' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.DistSelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AziSel() As Double
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.AziSelColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AziSel' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.AziSelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ProxCircleColor() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.ProxCircleColorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ProxCircleColor' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.ProxCircleColorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ProxCircleOpacity() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.ProxCircleOpacityColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ProxCircleOpacity' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.ProxCircleOpacityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ProxCircleWidthMeters() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.ProxCircleWidthMetersColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ProxCircleWidthMeters' nella tabella 'Waypoints' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.ProxCircleWidthMetersColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Image() As String
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.ImageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Image' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.ImageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Width() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.WidthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Width' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.WidthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Height() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.HeightColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Height' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.HeightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Direction() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.DirectionColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Direction' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.DirectionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DirectionRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.DirectionRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DirectionRef' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.DirectionRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TextShiftX() As Short
            Get
                Try 
                    Return CType(Me(Me.tableWaypoints.TextShiftXColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TextShiftX' nella tabella 'Waypoints' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWaypoints.TextShiftXColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
