Option Strict On
Option Explicit On


Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("IxroVan.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property td() As String
            Get
                Return ResourceManager.GetString("td", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property td_hover() As String
            Get
                Return ResourceManager.GetString("td_hover", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a() As String
            Get
                Return ResourceManager.GetString("a", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a_hover() As String
            Get
                Return ResourceManager.GetString("a_hover", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property body() As String
            Get
                Return ResourceManager.GetString("body", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property table() As String
            Get
                Return ResourceManager.GetString("table", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property div() As String
            Get
                Return ResourceManager.GetString("div", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
