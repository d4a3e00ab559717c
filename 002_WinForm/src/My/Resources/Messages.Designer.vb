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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("WinForm.Messages", GetType(Messages).Assembly)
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
        '''  Cerca una stringa localizzata simile a Creating thumbnail....
        '''</summary>
        Friend Shared ReadOnly Property CreatingThumbnail() As String
            Get
                Return ResourceManager.GetString("CreatingThumbnail", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a The error message has been copied to the clipboard..
        '''</summary>
        Friend Shared ReadOnly Property ErrorCopiedToClipboard() As String
            Get
                Return ResourceManager.GetString("ErrorCopiedToClipboard", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Invalid date or time..
        '''</summary>
        Friend Shared ReadOnly Property ErrorDateTime() As String
            Get
                Return ResourceManager.GetString("ErrorDateTime", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Error copying file {0} to {1}.
        '''</summary>
        Friend Shared ReadOnly Property FileErrCopy() As String
            Get
                Return ResourceManager.GetString("FileErrCopy", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a The graph has not been initialized..
        '''</summary>
        Friend Shared ReadOnly Property GrapNotIni() As String
            Get
                Return ResourceManager.GetString("GrapNotIni", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Error displaying the image..
        '''</summary>
        Friend Shared ReadOnly Property ImageDisplayError() As String
            Get
                Return ResourceManager.GetString("ImageDisplayError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a The image {0} is too large to be loaded..
        '''</summary>
        Friend Shared ReadOnly Property ImageTooLarge() As String
            Get
                Return ResourceManager.GetString("ImageTooLarge", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Invalid image: {0}.
        '''</summary>
        Friend Shared ReadOnly Property InvalidImage() As String
            Get
                Return ResourceManager.GetString("InvalidImage", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Loading image....
        '''</summary>
        Friend Shared ReadOnly Property LoadingImage() As String
            Get
                Return ResourceManager.GetString("LoadingImage", resourceCulture)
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
        '''  Cerca una stringa localizzata simile a The extension {0} is not supported..
        '''</summary>
        Friend Shared ReadOnly Property NotSuppExt() As String
            Get
                Return ResourceManager.GetString("NotSuppExt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una stringa localizzata simile a Separator.
        '''</summary>
        Friend Shared ReadOnly Property Separator() As String
            Get
                Return ResourceManager.GetString("Separator", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
