Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TrackStatisticsHorizontalDataTable
        Inherits Global.System.Data.TypedTableBase(Of TrackStatisticsHorizontalRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TrkIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrkId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TrkNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrkName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TrkDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrkDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TrkCommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrkComment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TrkActivityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrkActivity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TrkPartsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrkParts
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TrkPointsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrkPoints
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DisTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DisFlatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisFlat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DisUphillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisUphill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DisDownhillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisDownhill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TimTotalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimTotal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TimStopColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimStop
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TimMotionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimMotion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TimFlatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimFlat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TimUphillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimUphill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TimDownhillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimDownhill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AltStartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAltStart
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AltStopColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAltStop
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AltMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAltMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AltMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAltMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AltTotUphillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAltTotUphill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AltTotDownhillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAltTotDownhill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property HouStartTravelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHouStartTravel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property HouStopTravelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHouStopTravel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SpeMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpeMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SpeMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpeMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SpeAverageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpeAverage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SpeAverageMotionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpeAverageMotion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SpeAverageFlatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpeAverageFlat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SpeAverageUphillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpeAverageUphill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SpeAverageDownhillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSpeAverageDownhill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RatUphillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRatUphill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RatDownhillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRatDownhill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SloPAverageUphillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSloPAverageUphill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SloPAverageDownhillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSloPAverageDownhill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SloGAverageUphillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSloGAverageUphill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SloGAverageDownhillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSloGAverageDownhill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtATempMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtATempMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtATempMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtATempMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtWTempMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtWTempMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtWTempMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtWTempMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtDepthStartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtDepthStart
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtDepthStopColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtDepthStop
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtDepthMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtDepthMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtDepthMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtDepthMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtHRMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtHRMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtHRMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtHRMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtCadMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtCadMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtCadMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtCadMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtSpeedMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtSpeedMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExtSpeedMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtSpeedMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstSunExposureMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstSunExposureMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstSunExposureMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstSunExposureMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstSunExposureAveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstSunExposureAve
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstTemperatureMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstTemperatureMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstTemperatureMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstTemperatureMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstTemperatureAveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstTemperatureAve
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstEffortMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstEffortMax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstEffortAveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstEffortAve
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstKcalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstKcal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstWeiLostKgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstWeiLostKg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstWaterConsumptionMinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstWaterConsumptionMin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EstWaterConsumptionMaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstWaterConsumptionMax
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TrackStatisticsHorizontalRow
            Get
                Return CType(Me.Rows(index),TrackStatisticsHorizontalRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event TrackStatisticsHorizontalRowChanging As TrackStatisticsHorizontalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event TrackStatisticsHorizontalRowChanged As TrackStatisticsHorizontalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event TrackStatisticsHorizontalRowDeleting As TrackStatisticsHorizontalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event TrackStatisticsHorizontalRowDeleted As TrackStatisticsHorizontalRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddTrackStatisticsHorizontalRow(ByVal row As TrackStatisticsHorizontalRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddTrackStatisticsHorizontalRow(ByVal TrkId As Integer,ByVal TrkName As String,ByVal TrkDescription As String,ByVal TrkComment As String,ByVal TrkActivity As String,ByVal TrkParts As Integer,ByVal TrkPoints As Integer,ByVal DisTotal As Decimal,ByVal DisFlat As Decimal,ByVal DisUphill As Decimal,ByVal DisDownhill As Decimal,ByVal TimTotal As Global.System.TimeSpan,ByVal TimStop As Global.System.TimeSpan,ByVal TimMotion As Global.System.TimeSpan,ByVal TimFlat As Global.System.TimeSpan,ByVal TimUphill As Global.System.TimeSpan,ByVal TimDownhill As Global.System.TimeSpan,ByVal AltStart As Integer,ByVal AltStop As Integer,ByVal AltMin As Integer,ByVal AltMax As Integer,ByVal AltTotUphill As Integer,ByVal AltTotDownhill As Integer,ByVal HouStartTravel As Date,ByVal HouStopTravel As Date,ByVal SpeMin As Decimal,ByVal SpeMax As Decimal,ByVal SpeAverage As Decimal,ByVal SpeAverageMotion As Decimal,ByVal SpeAverageFlat As Decimal,ByVal SpeAverageUphill As Decimal,ByVal SpeAverageDownhill As Decimal,ByVal RatUphill As Integer,ByVal RatDownhill As Integer,ByVal SloPAverageUphill As Decimal,ByVal SloPAverageDownhill As Decimal,ByVal SloGAverageUphill As Decimal,ByVal SloGAverageDownhill As Decimal,ByVal ExtATempMin As Decimal,ByVal ExtATempMax As Decimal,ByVal ExtWTempMin As Decimal,ByVal ExtWTempMax As Decimal,ByVal ExtDepthStart As Decimal,ByVal ExtDepthStop As Decimal,ByVal ExtDepthMin As Decimal,ByVal ExtDepthMax As Decimal,ByVal ExtHRMin As Integer,ByVal ExtHRMax As Integer,ByVal ExtCadMin As Integer,ByVal ExtCadMax As Integer,ByVal ExtSpeedMin As Decimal,ByVal ExtSpeedMax As Decimal,ByVal EstSunExposureMin As Decimal,ByVal EstSunExposureMax As Decimal,ByVal EstSunExposureAve As Decimal,ByVal EstTemperatureMin As Decimal,ByVal EstTemperatureMax As Decimal,ByVal EstTemperatureAve As Decimal,ByVal EstEffortMax As Decimal,ByVal EstEffortAve As Decimal,ByVal EstKcal As Decimal,ByVal EstWeiLostKg As Decimal,ByVal EstWaterConsumptionMin As Decimal,ByVal EstWaterConsumptionMax As Decimal) As TrackStatisticsHorizontalRow
            Dim rowTrackStatisticsHorizontalRow As TrackStatisticsHorizontalRow =CType(Me.NewRow,TrackStatisticsHorizontalRow)
            Dim columnValuesArray() As Object = New Object() {TrkId, TrkName, TrkDescription, TrkComment, TrkActivity, TrkParts, TrkPoints, DisTotal, DisFlat, DisUphill, DisDownhill, TimTotal, TimStop, TimMotion, TimFlat, TimUphill, TimDownhill, AltStart, AltStop, AltMin, AltMax, AltTotUphill, AltTotDownhill, HouStartTravel, HouStopTravel, SpeMin, SpeMax, SpeAverage, SpeAverageMotion, SpeAverageFlat, SpeAverageUphill, SpeAverageDownhill, RatUphill, RatDownhill, SloPAverageUphill, SloPAverageDownhill, SloGAverageUphill, SloGAverageDownhill, ExtATempMin, ExtATempMax, ExtWTempMin, ExtWTempMax, ExtDepthStart, ExtDepthStop, ExtDepthMin, ExtDepthMax, ExtHRMin, ExtHRMax, ExtCadMin, ExtCadMax, ExtSpeedMin, ExtSpeedMax, EstSunExposureMin, EstSunExposureMax, EstSunExposureAve, EstTemperatureMin, EstTemperatureMax, EstTemperatureAve, EstEffortMax, EstEffortAve, EstKcal, EstWeiLostKg, EstWaterConsumptionMin, EstWaterConsumptionMax}
            rowTrackStatisticsHorizontalRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTrackStatisticsHorizontalRow)
            Return rowTrackStatisticsHorizontalRow
        End Function
        
    End Class
    
End Class
