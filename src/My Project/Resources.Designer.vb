Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TablatureEditor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property pageNext() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pageNext", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pageNextO() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pageNextO", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pagePrevious() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pagePrevious", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pagePreviousO() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pagePreviousO", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property N_whole() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("N_whole", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property N_half() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("N_half", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property N_crotchet() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("N_crotchet", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property N_quaver() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("N_quaver", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property N_semiquaver() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("N_semiquaver", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property N__sharp() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("N__sharp", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property N__flat() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("N__flat", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property timesig24() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("timesig24", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property timesig34() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("timesig34", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property timesig44() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("timesig44", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property timesig68() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("timesig68", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property P_play() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P_play", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property P_stop() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("P_stop", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property staves() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("staves", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property F_print() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("F_print", Nothing), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
