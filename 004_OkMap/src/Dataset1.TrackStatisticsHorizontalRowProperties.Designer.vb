Option Strict Off
Option Explicit On

Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class TrackStatisticsHorizontalRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AltMin() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.AltMinColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AltMin' nella tabella 'TrackStatisticsHorizontal' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.AltMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AltMax() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.AltMaxColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AltMax' nella tabella 'TrackStatisticsHorizontal' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.AltMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AltTotUphill() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.AltTotUphillColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AltTotUphill' nella tabella 'TrackStatisticsHorizontal' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.AltTotUphillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AltTotDownhill() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.AltTotDownhillColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AltTotDownhill' nella tabella 'TrackStatisticsHorizontal"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.AltTotDownhillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HouStartTravel() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.HouStartTravelColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'HouStartTravel' nella tabella 'TrackStatisticsHorizontal'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.HouStartTravelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HouStopTravel() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.HouStopTravelColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'HouStopTravel' nella tabella 'TrackStatisticsHorizontal' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.HouStopTravelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SpeMin() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.SpeMinColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SpeMin' nella tabella 'TrackStatisticsHorizontal' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.SpeMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SpeMax() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.SpeMaxColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SpeMax' nella tabella 'TrackStatisticsHorizontal' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.SpeMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SpeAverage() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.SpeAverageColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SpeAverage' nella tabella 'TrackStatisticsHorizontal' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.SpeAverageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SpeAverageMotion() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.SpeAverageMotionColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SpeAverageMotion' nella tabella 'TrackStatisticsHorizonta"& _ 
                            "l' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.SpeAverageMotionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SpeAverageFlat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.SpeAverageFlatColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SpeAverageFlat' nella tabella 'TrackStatisticsHorizontal' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.SpeAverageFlatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SpeAverageUphill() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.SpeAverageUphillColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SpeAverageUphill' nella tabella 'TrackStatisticsHorizonta"& _ 
                            "l' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.SpeAverageUphillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SpeAverageDownhill() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.SpeAverageDownhillColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SpeAverageDownhill' nella tabella 'TrackStatisticsHorizon"& _ 
                            "tal' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.SpeAverageDownhillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RatUphill() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.RatUphillColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RatUphill' nella tabella 'TrackStatisticsHorizontal' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.RatUphillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RatDownhill() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.RatDownhillColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RatDownhill' nella tabella 'TrackStatisticsHorizontal' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.RatDownhillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SloPAverageUphill() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.SloPAverageUphillColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SloPAverageUphill' nella tabella 'TrackStatisticsHorizonta"& _ 
                            "l' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.SloPAverageUphillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SloPAverageDownhill() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.SloPAverageDownhillColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SloPAverageDownhill' nella tabella 'TrackStatisticsHorizon"& _ 
                            "tal' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.SloPAverageDownhillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SloGAverageUphill() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.SloGAverageUphillColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SloGAverageUphill' nella tabella 'TrackStatisticsHorizonta"& _ 
                            "l' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.SloGAverageUphillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SloGAverageDownhill() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.SloGAverageDownhillColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SloGAverageDownhill' nella tabella 'TrackStatisticsHorizon"& _ 
                            "tal' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.SloGAverageDownhillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtATempMin() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtATempMinColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtATempMin' nella tabella 'TrackStatisticsHorizontal' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtATempMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtATempMax() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtATempMaxColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtATempMax' nella tabella 'TrackStatisticsHorizontal' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtATempMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtWTempMin() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtWTempMinColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtWTempMin' nella tabella 'TrackStatisticsHorizontal' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtWTempMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtWTempMax() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtWTempMaxColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtWTempMax' nella tabella 'TrackStatisticsHorizontal' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtWTempMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtDepthStart() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtDepthStartColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtDepthStart' nella tabella 'TrackStatisticsHorizontal' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtDepthStartColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtDepthStop() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtDepthStopColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtDepthStop' nella tabella 'TrackStatisticsHorizontal' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtDepthStopColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtDepthMin() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtDepthMinColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtDepthMin' nella tabella 'TrackStatisticsHorizontal' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtDepthMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtDepthMax() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtDepthMaxColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtDepthMax' nella tabella 'TrackStatisticsHorizontal' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtDepthMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtHRMin() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtHRMinColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtHRMin' nella tabella 'TrackStatisticsHorizontal' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtHRMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtHRMax() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtHRMaxColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtHRMax' nella tabella 'TrackStatisticsHorizontal' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtHRMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtCadMin() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtCadMinColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtCadMin' nella tabella 'TrackStatisticsHorizontal' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtCadMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtCadMax() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtCadMaxColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtCadMax' nella tabella 'TrackStatisticsHorizontal' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtCadMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtSpeedMin() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtSpeedMinColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtSpeedMin' nella tabella 'TrackStatisticsHorizontal' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtSpeedMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExtSpeedMax() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.ExtSpeedMaxColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ExtSpeedMax' nella tabella 'TrackStatisticsHorizontal' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.ExtSpeedMaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property EstSunExposureMin() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.EstSunExposureMinColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'EstSunExposureMin' nella tabella 'TrackStatisticsHorizont"& _ 
                            "al' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.EstSunExposureMinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property EstSunExposureMax() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrackStatisticsHorizontal.EstSunExposureMaxColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'EstSunExposureMax' nella tabella 'TrackStatisticsHorizont"& _ 
                            "al' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrackStatisticsHorizontal.EstSunExposureMaxColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
