Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Public Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PCmeasure.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  すべてについて、現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  "1000" に類似したローカライズされた文字列を検索します。
        '''</summary>
        Public ReadOnly Property Freqency() As String
            Get
                Return ResourceManager.GetString("Freqency", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  "25" に類似したローカライズされた文字列を検索します。
        '''</summary>
        Public ReadOnly Property MasterClock() As String
            Get
                Return ResourceManager.GetString("MasterClock", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  "&lt;402100&gt;&lt;100100&gt;&lt;4044324000&gt;" に類似したローカライズされた文字列を検索します。
        '''</summary>
        Public ReadOnly Property TestData() As String
            Get
                Return ResourceManager.GetString("TestData", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  "100" に類似したローカライズされた文字列を検索します。
        '''</summary>
        Public ReadOnly Property WaitTime() As String
            Get
                Return ResourceManager.GetString("WaitTime", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
