Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  制限された、型指定のリソース クラスです。文字列の検索などを行います。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class resMessage
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("hj_Conv.resMessage", GetType(resMessage).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  すべてについて、現在のスレッドの CurrentUICulture プロパティをオーバーライドします
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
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
        
        Friend Shared ReadOnly Property M03001() As String
            Get
                Return ResourceManager.GetString("M03001", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property M03005() As String
            Get
                Return ResourceManager.GetString("M03005", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property M03103() As String
            Get
                Return ResourceManager.GetString("M03103", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property M11001() As String
            Get
                Return ResourceManager.GetString("M11001", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property M12001() As String
            Get
                Return ResourceManager.GetString("M12001", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property M12002() As String
            Get
                Return ResourceManager.GetString("M12002", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property M12003() As String
            Get
                Return ResourceManager.GetString("M12003", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property M12004() As String
            Get
                Return ResourceManager.GetString("M12004", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property M15001() As String
            Get
                Return ResourceManager.GetString("M15001", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property M15002() As String
            Get
                Return ResourceManager.GetString("M15002", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property M16001() As String
            Get
                Return ResourceManager.GetString("M16001", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
