''' <summary>
''' SplitContainer that keeps the splitter position in a per-user XML file named after the control,
''' like ToolStripPlus.
''' </summary>
Public Class SplitContainerPlus
    Inherits SplitContainer

    Public Sub New(container As System.ComponentModel.IContainer)
        MyBase.New()
        container.Add(Me)
    End Sub

    Private Function LayoutFile(key As String) As String
        Return Application.LocalUserAppDataPath & "\" & Me.Name & IIf(key = "", "", "_" + key).ToString & cExtXml
    End Function

    ''' <summary>
    ''' Returns False and leaves the splitter where it is when no layout has been saved.
    ''' </summary>
    <System.ComponentModel.Description("Ripristina la posizione del divisore")>
    Public Function LoadLayout(Optional ByVal key As String = "") As Boolean
        Dim lFile As String = LayoutFile(key)
        If Not IO.File.Exists(lFile) Then Return False
        ' A distance saved in a larger window is brought inside the range the splitter accepts.
        Dim lMax As Integer = If(Me.Orientation = Orientation.Vertical, Me.Width, Me.Height) - Me.Panel2MinSize - Me.SplitterWidth
        Me.SplitterDistance = Math.Max(Me.Panel1MinSize, Math.Min(CInt(XElement.Load(lFile).Value), lMax))
        Return True
    End Function

    <System.ComponentModel.Description("Salva la posizione del divisore")>
    Public Sub SaveLayout(Optional ByVal key As String = "")
        Dim lSetting As New XElement("SplitterDistance", Me.SplitterDistance)
        lSetting.Save(LayoutFile(key))
    End Sub

End Class
