Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Classe di risorse fortemente tipizzata per la ricerca di stringhe localizzate e così via.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "18.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class Messages
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Restituisce l'istanza di ResourceManager nella cache utilizzata da questa classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ImgFreeimage.Messages", GetType(Messages).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Esegue l'override della proprietà CurrentUICulture del thread corrente per tutte le
        '''  ricerche di risorse eseguite utilizzando questa classe di risorse fortemente tipizzata.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Error converting image..
        '''</summary>
        Friend Shared ReadOnly Property ErrorConvertingImage() As String
            Get
                Return ResourceManager.GetString("ErrorConvertingImage", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Error rescaling image..
        '''</summary>
        Friend Shared ReadOnly Property ErrorRescalingImage() As String
            Get
                Return ResourceManager.GetString("ErrorRescalingImage", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Error rotating image..
        '''</summary>
        Friend Shared ReadOnly Property ErrorRotatingImage() As String
            Get
                Return ResourceManager.GetString("ErrorRotatingImage", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Error on metadata tag setting..
        '''</summary>
        Friend Shared ReadOnly Property ErrorSettingTag() As String
            Get
                Return ResourceManager.GetString("ErrorSettingTag", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Image must be bit-depth - 8 and indexed..
        '''</summary>
        Friend Shared ReadOnly Property ImageMustBe8bitIndexed() As String
            Get
                Return ResourceManager.GetString("ImageMustBe8bitIndexed", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Image dimensions too large..
        '''</summary>
        Friend Shared ReadOnly Property ImageTooLarge() As String
            Get
                Return ResourceManager.GetString("ImageTooLarge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Image not valid..
        '''</summary>
        Friend Shared ReadOnly Property InvalidImage() As String
            Get
                Return ResourceManager.GetString("InvalidImage", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Image pixel buffer not valid..
        '''</summary>
        Friend Shared ReadOnly Property InvalidPixelBuffer() As String
            Get
                Return ResourceManager.GetString("InvalidPixelBuffer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a No image frames found..
        '''</summary>
        Friend Shared ReadOnly Property NoImageFrameFound() As String
            Get
                Return ResourceManager.GetString("NoImageFrameFound", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a No image loaded..
        '''</summary>
        Friend Shared ReadOnly Property NoImageLoaded() As String
            Get
                Return ResourceManager.GetString("NoImageLoaded", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Extension not allowed..
        '''</summary>
        Friend Shared ReadOnly Property NotSuppExt() As String
            Get
                Return ResourceManager.GetString("NotSuppExt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Unable to create image..
        '''</summary>
        Friend Shared ReadOnly Property UnableCreateImage() As String
            Get
                Return ResourceManager.GetString("UnableCreateImage", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Unable to create metadata tag..
        '''</summary>
        Friend Shared ReadOnly Property UnableCreateMetadataTag() As String
            Get
                Return ResourceManager.GetString("UnableCreateMetadataTag", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
