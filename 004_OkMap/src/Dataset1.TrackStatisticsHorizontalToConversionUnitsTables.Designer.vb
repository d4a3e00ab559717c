Partial Public Class Dataset1
    Inherits Global.System.Data.DataSet

    Partial Public Class TrackStatisticsHorizontalDataTable
        Inherits Global.System.Data.TypedTableBase(Of TrackStatisticsHorizontalRow)

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Function FindByTrkId(ByVal TrkId As Integer) As TrackStatisticsHorizontalRow
            Return CType(Me.Rows.Find(New Object() {TrkId}), TrackStatisticsHorizontalRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TrackStatisticsHorizontalDataTable = CType(MyBase.Clone(), TrackStatisticsHorizontalDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TrackStatisticsHorizontalDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Friend Sub InitVars()
            Me.columnTrkId = MyBase.Columns("TrkId")
            Me.columnTrkName = MyBase.Columns("TrkName")
            Me.columnTrkDescription = MyBase.Columns("TrkDescription")
            Me.columnTrkComment = MyBase.Columns("TrkComment")
            Me.columnTrkActivity = MyBase.Columns("TrkActivity")
            Me.columnTrkParts = MyBase.Columns("TrkParts")
            Me.columnTrkPoints = MyBase.Columns("TrkPoints")
            Me.columnDisTotal = MyBase.Columns("DisTotal")
            Me.columnDisFlat = MyBase.Columns("DisFlat")
            Me.columnDisUphill = MyBase.Columns("DisUphill")
            Me.columnDisDownhill = MyBase.Columns("DisDownhill")
            Me.columnTimTotal = MyBase.Columns("TimTotal")
            Me.columnTimStop = MyBase.Columns("TimStop")
            Me.columnTimMotion = MyBase.Columns("TimMotion")
            Me.columnTimFlat = MyBase.Columns("TimFlat")
            Me.columnTimUphill = MyBase.Columns("TimUphill")
            Me.columnTimDownhill = MyBase.Columns("TimDownhill")
            Me.columnAltStart = MyBase.Columns("AltStart")
            Me.columnAltStop = MyBase.Columns("AltStop")
            Me.columnAltMin = MyBase.Columns("AltMin")
            Me.columnAltMax = MyBase.Columns("AltMax")
            Me.columnAltTotUphill = MyBase.Columns("AltTotUphill")
            Me.columnAltTotDownhill = MyBase.Columns("AltTotDownhill")
            Me.columnHouStartTravel = MyBase.Columns("HouStartTravel")
            Me.columnHouStopTravel = MyBase.Columns("HouStopTravel")
            Me.columnSpeMin = MyBase.Columns("SpeMin")
            Me.columnSpeMax = MyBase.Columns("SpeMax")
            Me.columnSpeAverage = MyBase.Columns("SpeAverage")
            Me.columnSpeAverageMotion = MyBase.Columns("SpeAverageMotion")
            Me.columnSpeAverageFlat = MyBase.Columns("SpeAverageFlat")
            Me.columnSpeAverageUphill = MyBase.Columns("SpeAverageUphill")
            Me.columnSpeAverageDownhill = MyBase.Columns("SpeAverageDownhill")
            Me.columnRatUphill = MyBase.Columns("RatUphill")
            Me.columnRatDownhill = MyBase.Columns("RatDownhill")
            Me.columnSloPAverageUphill = MyBase.Columns("SloPAverageUphill")
            Me.columnSloPAverageDownhill = MyBase.Columns("SloPAverageDownhill")
            Me.columnSloGAverageUphill = MyBase.Columns("SloGAverageUphill")
            Me.columnSloGAverageDownhill = MyBase.Columns("SloGAverageDownhill")
            Me.columnExtATempMin = MyBase.Columns("ExtATempMin")
            Me.columnExtATempMax = MyBase.Columns("ExtATempMax")
            Me.columnExtWTempMin = MyBase.Columns("ExtWTempMin")
            Me.columnExtWTempMax = MyBase.Columns("ExtWTempMax")
            Me.columnExtDepthStart = MyBase.Columns("ExtDepthStart")
            Me.columnExtDepthStop = MyBase.Columns("ExtDepthStop")
            Me.columnExtDepthMin = MyBase.Columns("ExtDepthMin")
            Me.columnExtDepthMax = MyBase.Columns("ExtDepthMax")
            Me.columnExtHRMin = MyBase.Columns("ExtHRMin")
            Me.columnExtHRMax = MyBase.Columns("ExtHRMax")
            Me.columnExtCadMin = MyBase.Columns("ExtCadMin")
            Me.columnExtCadMax = MyBase.Columns("ExtCadMax")
            Me.columnExtSpeedMin = MyBase.Columns("ExtSpeedMin")
            Me.columnExtSpeedMax = MyBase.Columns("ExtSpeedMax")
            Me.columnEstSunExposureMin = MyBase.Columns("EstSunExposureMin")
            Me.columnEstSunExposureMax = MyBase.Columns("EstSunExposureMax")
            Me.columnEstSunExposureAve = MyBase.Columns("EstSunExposureAve")
            Me.columnEstTemperatureMin = MyBase.Columns("EstTemperatureMin")
            Me.columnEstTemperatureMax = MyBase.Columns("EstTemperatureMax")
            Me.columnEstTemperatureAve = MyBase.Columns("EstTemperatureAve")
            Me.columnEstEffortMax = MyBase.Columns("EstEffortMax")
            Me.columnEstEffortAve = MyBase.Columns("EstEffortAve")
            Me.columnEstKcal = MyBase.Columns("EstKcal")
            Me.columnEstWeiLostKg = MyBase.Columns("EstWeiLostKg")
            Me.columnEstWaterConsumptionMin = MyBase.Columns("EstWaterConsumptionMin")
            Me.columnEstWaterConsumptionMax = MyBase.Columns("EstWaterConsumptionMax")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Private Sub InitClass()
            Me.columnTrkId = New Global.System.Data.DataColumn("TrkId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrkId)
            Me.columnTrkName = New Global.System.Data.DataColumn("TrkName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrkName)
            Me.columnTrkDescription = New Global.System.Data.DataColumn("TrkDescription", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrkDescription)
            Me.columnTrkComment = New Global.System.Data.DataColumn("TrkComment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrkComment)
            Me.columnTrkActivity = New Global.System.Data.DataColumn("TrkActivity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrkActivity)
            Me.columnTrkParts = New Global.System.Data.DataColumn("TrkParts", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrkParts)
            Me.columnTrkPoints = New Global.System.Data.DataColumn("TrkPoints", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrkPoints)
            Me.columnDisTotal = New Global.System.Data.DataColumn("DisTotal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisTotal)
            Me.columnDisFlat = New Global.System.Data.DataColumn("DisFlat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisFlat)
            Me.columnDisUphill = New Global.System.Data.DataColumn("DisUphill", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisUphill)
            Me.columnDisDownhill = New Global.System.Data.DataColumn("DisDownhill", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisDownhill)
            Me.columnTimTotal = New Global.System.Data.DataColumn("TimTotal", GetType(Global.System.TimeSpan), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimTotal)
            Me.columnTimStop = New Global.System.Data.DataColumn("TimStop", GetType(Global.System.TimeSpan), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimStop)
            Me.columnTimMotion = New Global.System.Data.DataColumn("TimMotion", GetType(Global.System.TimeSpan), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimMotion)
            Me.columnTimFlat = New Global.System.Data.DataColumn("TimFlat", GetType(Global.System.TimeSpan), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimFlat)
            Me.columnTimUphill = New Global.System.Data.DataColumn("TimUphill", GetType(Global.System.TimeSpan), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimUphill)
            Me.columnTimDownhill = New Global.System.Data.DataColumn("TimDownhill", GetType(Global.System.TimeSpan), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimDownhill)
            Me.columnAltStart = New Global.System.Data.DataColumn("AltStart", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAltStart)
            Me.columnAltStop = New Global.System.Data.DataColumn("AltStop", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAltStop)
            Me.columnAltMin = New Global.System.Data.DataColumn("AltMin", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAltMin)
            Me.columnAltMax = New Global.System.Data.DataColumn("AltMax", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAltMax)
            Me.columnAltTotUphill = New Global.System.Data.DataColumn("AltTotUphill", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAltTotUphill)
            Me.columnAltTotDownhill = New Global.System.Data.DataColumn("AltTotDownhill", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAltTotDownhill)
            Me.columnHouStartTravel = New Global.System.Data.DataColumn("HouStartTravel", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHouStartTravel)
            Me.columnHouStopTravel = New Global.System.Data.DataColumn("HouStopTravel", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHouStopTravel)
            Me.columnSpeMin = New Global.System.Data.DataColumn("SpeMin", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeMin)
            Me.columnSpeMax = New Global.System.Data.DataColumn("SpeMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeMax)
            Me.columnSpeAverage = New Global.System.Data.DataColumn("SpeAverage", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeAverage)
            Me.columnSpeAverageMotion = New Global.System.Data.DataColumn("SpeAverageMotion", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeAverageMotion)
            Me.columnSpeAverageFlat = New Global.System.Data.DataColumn("SpeAverageFlat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeAverageFlat)
            Me.columnSpeAverageUphill = New Global.System.Data.DataColumn("SpeAverageUphill", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeAverageUphill)
            Me.columnSpeAverageDownhill = New Global.System.Data.DataColumn("SpeAverageDownhill", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeAverageDownhill)
            Me.columnRatUphill = New Global.System.Data.DataColumn("RatUphill", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRatUphill)
            Me.columnRatDownhill = New Global.System.Data.DataColumn("RatDownhill", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRatDownhill)
            Me.columnSloPAverageUphill = New Global.System.Data.DataColumn("SloPAverageUphill", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSloPAverageUphill)
            Me.columnSloPAverageDownhill = New Global.System.Data.DataColumn("SloPAverageDownhill", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSloPAverageDownhill)
            Me.columnSloGAverageUphill = New Global.System.Data.DataColumn("SloGAverageUphill", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSloGAverageUphill)
            Me.columnSloGAverageDownhill = New Global.System.Data.DataColumn("SloGAverageDownhill", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSloGAverageDownhill)
            Me.columnExtATempMin = New Global.System.Data.DataColumn("ExtATempMin", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtATempMin)
            Me.columnExtATempMax = New Global.System.Data.DataColumn("ExtATempMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtATempMax)
            Me.columnExtWTempMin = New Global.System.Data.DataColumn("ExtWTempMin", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtWTempMin)
            Me.columnExtWTempMax = New Global.System.Data.DataColumn("ExtWTempMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtWTempMax)
            Me.columnExtDepthStart = New Global.System.Data.DataColumn("ExtDepthStart", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtDepthStart)
            Me.columnExtDepthStop = New Global.System.Data.DataColumn("ExtDepthStop", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtDepthStop)
            Me.columnExtDepthMin = New Global.System.Data.DataColumn("ExtDepthMin", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtDepthMin)
            Me.columnExtDepthMax = New Global.System.Data.DataColumn("ExtDepthMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtDepthMax)
            Me.columnExtHRMin = New Global.System.Data.DataColumn("ExtHRMin", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtHRMin)
            Me.columnExtHRMax = New Global.System.Data.DataColumn("ExtHRMax", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtHRMax)
            Me.columnExtCadMin = New Global.System.Data.DataColumn("ExtCadMin", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtCadMin)
            Me.columnExtCadMax = New Global.System.Data.DataColumn("ExtCadMax", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtCadMax)
            Me.columnExtSpeedMin = New Global.System.Data.DataColumn("ExtSpeedMin", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtSpeedMin)
            Me.columnExtSpeedMax = New Global.System.Data.DataColumn("ExtSpeedMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtSpeedMax)
            Me.columnEstSunExposureMin = New Global.System.Data.DataColumn("EstSunExposureMin", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstSunExposureMin)
            Me.columnEstSunExposureMax = New Global.System.Data.DataColumn("EstSunExposureMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstSunExposureMax)
            Me.columnEstSunExposureAve = New Global.System.Data.DataColumn("EstSunExposureAve", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstSunExposureAve)
            Me.columnEstTemperatureMin = New Global.System.Data.DataColumn("EstTemperatureMin", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstTemperatureMin)
            Me.columnEstTemperatureMax = New Global.System.Data.DataColumn("EstTemperatureMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstTemperatureMax)
            Me.columnEstTemperatureAve = New Global.System.Data.DataColumn("EstTemperatureAve", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstTemperatureAve)
            Me.columnEstEffortMax = New Global.System.Data.DataColumn("EstEffortMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstEffortMax)
            Me.columnEstEffortAve = New Global.System.Data.DataColumn("EstEffortAve", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstEffortAve)
            Me.columnEstKcal = New Global.System.Data.DataColumn("EstKcal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstKcal)
            Me.columnEstWeiLostKg = New Global.System.Data.DataColumn("EstWeiLostKg", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstWeiLostKg)
            Me.columnEstWaterConsumptionMin = New Global.System.Data.DataColumn("EstWaterConsumptionMin", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstWaterConsumptionMin)
            Me.columnEstWaterConsumptionMax = New Global.System.Data.DataColumn("EstWaterConsumptionMax", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstWaterConsumptionMax)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnTrkId}, True))
            Me.columnTrkId.AllowDBNull = False
            Me.columnTrkId.Unique = True
            Me.columnTrkName.Caption = "Value"
            Me.columnTrkDescription.Caption = "Value"
            Me.columnTrkComment.Caption = "Value"
            Me.columnTrkParts.Caption = "Value"
            Me.columnTrkPoints.Caption = "Value"
            Me.columnDisTotal.Caption = "Value"
            Me.columnDisFlat.Caption = "Value"
            Me.columnDisUphill.Caption = "Value"
            Me.columnDisDownhill.Caption = "Value"
            Me.columnTimTotal.Caption = "Value"
            Me.columnTimStop.Caption = "Value"
            Me.columnTimMotion.Caption = "Value"
            Me.columnTimFlat.Caption = "Value"
            Me.columnTimUphill.Caption = "Value"
            Me.columnTimDownhill.Caption = "Value"
            Me.columnAltStart.Caption = "Value"
            Me.columnAltStop.Caption = "Value"
            Me.columnAltMin.Caption = "Value"
            Me.columnAltMax.Caption = "Value"
            Me.columnAltTotUphill.Caption = "Value"
            Me.columnAltTotDownhill.Caption = "Value"
            Me.columnHouStartTravel.Caption = "Value"
            Me.columnHouStopTravel.Caption = "Value"
            Me.columnSpeMin.Caption = "Value"
            Me.columnSpeMax.Caption = "Value"
            Me.columnSpeAverage.Caption = "Value"
            Me.columnSpeAverageMotion.Caption = "Value"
            Me.columnSpeAverageFlat.Caption = "Value"
            Me.columnSpeAverageUphill.Caption = "Value"
            Me.columnSpeAverageDownhill.Caption = "Value"
            Me.columnRatUphill.Caption = "Value"
            Me.columnRatDownhill.Caption = "Value"
            Me.columnSloPAverageUphill.Caption = "Value"
            Me.columnSloPAverageDownhill.Caption = "Value"
            Me.columnSloGAverageUphill.Caption = "Value"
            Me.columnSloGAverageDownhill.Caption = "Value"
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Function NewTrackStatisticsHorizontalRow() As TrackStatisticsHorizontalRow
            Return CType(Me.NewRow(), TrackStatisticsHorizontalRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TrackStatisticsHorizontalRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TrackStatisticsHorizontalRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TrackStatisticsHorizontalRowChangedEvent) Is Nothing) Then
                RaiseEvent TrackStatisticsHorizontalRowChanged(Me, New TrackStatisticsHorizontalRowChangeEvent(CType(e.Row, TrackStatisticsHorizontalRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TrackStatisticsHorizontalRowChangingEvent) Is Nothing) Then
                RaiseEvent TrackStatisticsHorizontalRowChanging(Me, New TrackStatisticsHorizontalRowChangeEvent(CType(e.Row, TrackStatisticsHorizontalRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TrackStatisticsHorizontalRowDeletedEvent) Is Nothing) Then
                RaiseEvent TrackStatisticsHorizontalRowDeleted(Me, New TrackStatisticsHorizontalRowChangeEvent(CType(e.Row, TrackStatisticsHorizontalRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TrackStatisticsHorizontalRowDeletingEvent) Is Nothing) Then
                RaiseEvent TrackStatisticsHorizontalRowDeleting(Me, New TrackStatisticsHorizontalRowChangeEvent(CType(e.Row, TrackStatisticsHorizontalRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub RemoveTrackStatisticsHorizontalRow(ByVal row As TrackStatisticsHorizontalRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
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
            attribute2.FixedValue = "TrackStatisticsHorizontalDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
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
    <Global.System.Serializable(), Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>
    Partial Public Class ConversionUnitsDataTable
        Inherits Global.System.Data.TypedTableBase(Of ConversionUnitsRow)

        Private columnIdUnit As Global.System.Data.DataColumn

        Private columnName As Global.System.Data.DataColumn

        Private columnType As Global.System.Data.DataColumn

        Private columnNick As Global.System.Data.DataColumn

        Private columnNickArea As Global.System.Data.DataColumn

        Private columnScale As Global.System.Data.DataColumn

        Private columnOffset As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New()
            MyBase.New
            Me.TableName = "ConversionUnits"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property IdUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdUnit
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property TypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnType
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Event ConversionUnitsRowChanging As ConversionUnitsRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Event ConversionUnitsRowChanged As ConversionUnitsRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Event ConversionUnitsRowDeleting As ConversionUnitsRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Event ConversionUnitsRowDeleted As ConversionUnitsRowChangeEventHandler

    End Class

End Class
