Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Messages

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("XsdPreferences.Messages", GetType(Messages).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property AddTracks() As String
            Get
                Return ResourceManager.GetString("AddTracks", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AddWaypoints() As String
            Get
                Return ResourceManager.GetString("AddWaypoints", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CeateTerrainModel() As String
            Get
                Return ResourceManager.GetString("CeateTerrainModel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DescEle() As String
            Get
                Return ResourceManager.GetString("DescEle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DescLink() As String
            Get
                Return ResourceManager.GetString("DescLink", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DescTrk() As String
            Get
                Return ResourceManager.GetString("DescTrk", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DescWpt() As String
            Get
                Return ResourceManager.GetString("DescWpt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FieldOfView() As String
            Get
                Return ResourceManager.GetString("FieldOfView", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property IlluminationIntensity() As String
            Get
                Return ResourceManager.GetString("IlluminationIntensity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapOpacity() As String
            Get
                Return ResourceManager.GetString("MapOpacity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoSuppImageType() As String
            Get
                Return ResourceManager.GetString("NoSuppImageType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PointsWithMissingElevation() As String
            Get
                Return ResourceManager.GetString("PointsWithMissingElevation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property StepsGridSmall() As String
            Get
                Return ResourceManager.GetString("StepsGridSmall", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ZExaggeration() As String
            Get
                Return ResourceManager.GetString("ZExaggeration", resourceCulture)
            End Get
        End Property

    End Class

End Namespace
