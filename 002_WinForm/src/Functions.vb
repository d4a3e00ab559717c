''' <summary>
''' Checks whether text converts to a chosen value type, and opens a FormPlus, optionally owned by
''' or docked in another form. Validate reports success through the conversion functions it calls,
''' and VisualizzaForm can first close an open form with the same Name.
''' </summary>
Public Module Functions

    Public Enum ValidTypes
        TypeString = 0
        TypeByte
        TypeShort
        TypeInteger
        TypeLong
        TypeSingle
        TypeDouble
        TypeDecimal
        TypeDateTime
        TypeBoolean
    End Enum

    Public Const cExtXml As String = ".xml"
    Public Const cExtCsv As String = ".csv"
    Public Const cExtHtm1 As String = ".htm"
    Public Const cExtHtm2 As String = ".html"

    ' Restituisce il True/False per qualsiasi lingua
    Friend fTrue, fFalse As String

    Public Function Validate(value As String, Type As ValidTypes) As Boolean
        Try
            ' Each case calls the matching VB conversion and throws the value away; only whether
            ' it throws matters. For example, "300" as TypeByte overflows and gives False, while
            ' "2.5" as TypeInteger converts to 2 and gives True. Number and date parsing follow
            ' the current culture.
            Select Case Type
                Case ValidTypes.TypeString : Return True
                Case ValidTypes.TypeByte : Dim v As Byte = CByte(value)
                Case ValidTypes.TypeShort : Dim v As Short = CShort(value)
                Case ValidTypes.TypeInteger : Dim v As Integer = CInt(value)
                Case ValidTypes.TypeLong : Dim v As Long = CLng(value)
                Case ValidTypes.TypeSingle : Dim v As Single = CSng(value)
                Case ValidTypes.TypeDouble : Dim v As Double = CDbl(value)
                Case ValidTypes.TypeDecimal : Dim v As Decimal = CDec(value)
                Case ValidTypes.TypeDateTime : Dim v As Date = CDate(value)
                Case ValidTypes.TypeBoolean : Dim v As Boolean = CBool(value)
            End Select
            Return True
        Catch ex As Exception : Return False
        End Try
    End Function

    Public Sub VisualizzaForm(formToLoad As FormPlus, Optional ownedForm As FormPlus = Nothing,
                                Optional mdiParentForm As FormPlus = Nothing, Optional closeSameForm As Boolean = True)
        ' Se closeSameForm è true chiude tutte le istanze della form formToLoad
        If closeSameForm Then
            ' Only the first open form whose Name equals formToLoad's is closed. Leaving the loop
            ' right after Close also stops enumerating OpenForms once that collection has changed.
            For Each openForm As FormPlus In Application.OpenForms
                If openForm.Name = formToLoad.Name Then
                    openForm.Close()
                    Exit For
                End If
            Next
        End If

        ' Owner and MDI parent are set before Show, so the form appears already attached to them.
        If Not IsNothing(ownedForm) Then ownedForm.AddOwnedForm(formToLoad)
        If Not IsNothing(mdiParentForm) Then formToLoad.MdiParent = mdiParentForm
        formToLoad.Show()
    End Sub

End Module
