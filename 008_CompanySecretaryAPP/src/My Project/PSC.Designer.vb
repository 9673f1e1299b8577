Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    '''   A strongly-typed resource class, for looking up localized strings, etc.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module PSC

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        ''' <summary>
        '''   Returns the cached ResourceManager instance used by this class.
        ''' </summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CompanySecretary_APP.PSC", GetType(PSC).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        '''   Overrides the current thread's CurrentUICulture property for all
        '''   resource lookups using this strongly typed resource class.
        ''' </summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        ''' <summary>
        '''   Looks up a localized resource of type String.
        ''' </summary>
        Friend ReadOnly Property Company_Con_1() As String
            Get
                Return ResourceManager.GetString("Company_Con_1", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Looks up a localized resource of type String.
        ''' </summary>
        Friend ReadOnly Property Company_Con_2() As String
            Get
                Return ResourceManager.GetString("Company_Con_2", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Looks up a localized resource of type String.
        ''' </summary>
        Friend ReadOnly Property Company_Con_3() As String
            Get
                Return ResourceManager.GetString("Company_Con_3", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Looks up a localized resource of type String.
        ''' </summary>
        Friend ReadOnly Property Company_Con_4() As String
            Get
                Return ResourceManager.GetString("Company_Con_4", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Looks up a localized resource of type String.
        ''' </summary>
        Friend ReadOnly Property LLP_Con_1() As String
            Get
                Return ResourceManager.GetString("LLP_Con_1", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Looks up a localized resource of type String.
        ''' </summary>
        Friend ReadOnly Property LLP_Con_2() As String
            Get
                Return ResourceManager.GetString("LLP_Con_2", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Looks up a localized resource of type String.
        ''' </summary>
        Friend ReadOnly Property LLP_Con_3() As String
            Get
                Return ResourceManager.GetString("LLP_Con_3", resourceCulture)
            End Get
        End Property

        ''' <summary>
        '''   Looks up a localized resource of type String.
        ''' </summary>
        Friend ReadOnly Property LLP_Con_4() As String
            Get
                Return ResourceManager.GetString("LLP_Con_4", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
