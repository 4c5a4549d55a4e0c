Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("GmailNotifier.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property EmailError() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("EmailError", resourceCulture), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property Interval() As String
            Get
                Return ResourceManager.GetString("Interval", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Mail() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Mail", resourceCulture), System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property notify() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("notify", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ShowMsgInterval() As String
            Get
                Return ResourceManager.GetString("ShowMsgInterval", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
