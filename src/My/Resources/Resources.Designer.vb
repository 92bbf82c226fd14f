Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  강력하게 형식화된 리소스 클래스입니다. 지역화된 문자열 등을 검색하기 위한 클래스입니다.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  이 클래스에서 사용하는 캐시된 ResourceManager 인스턴스를 반환합니다.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("作図ツール.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  이 강력한 형식의 리소스 클래스를 사용하여 모든 리소스 조회에 대한 현재 스레드의 CurrentUICulture
        '''  속성을 재정의합니다.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property cha01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cha01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cha06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cha06", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property eru01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eru01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property eru02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eru02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property eru03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eru03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara04", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara05", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara06", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara07() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara07", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara07S() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara07S", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara08() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara08", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara09() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara09", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara12", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara13", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara14", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara15() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara15", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara17() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara17", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property kurara18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kurara18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
