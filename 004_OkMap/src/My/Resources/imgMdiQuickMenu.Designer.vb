Namespace My.Resources
    
    '''<summary>
    '''  Uma classe de recurso de tipo de alta segurança, para pesquisar cadeias de caracteres localizadas etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class imgMdiQuickMenu
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Retorna a instância de ResourceManager armazenada em cache usada por essa classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("imgMdiQuickMenu", GetType(imgMdiQuickMenu).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Substitui a propriedade CurrentUICulture do thread atual para todas as
        '''  pesquisas de recursos que usam essa classe de recurso de tipo de alta segurança.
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
        
        Friend Shared ReadOnly Property FileManager() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FileManager", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListPho() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ListPho", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListRou() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ListRou", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListTop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ListTop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListTrk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ListTrk", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListWpt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ListWpt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LoadGpx() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LoadGpx", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LoadMap() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LoadMap", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LoadPho() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LoadPho", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LoadProject() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LoadProject", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LoadTop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LoadTop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NewMapRaster() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewMapRaster", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NewMapVect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewMapVect", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NewMapWeb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NewMapWeb", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SaveGpx() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveGpx", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SaveMap() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveMap", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SavePho() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SavePho", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SaveProject() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveProject", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SaveTop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveTop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UtPreferences() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UtPreferences", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
