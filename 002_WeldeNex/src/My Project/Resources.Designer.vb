Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>The program's own pictures and sounds (blank placeholders), read from Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WeldeNex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_down"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("disk"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property if_Find_132785() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("if_Find_132785"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property keyboard() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("keyboard"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lorry() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lorry"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_excel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_excel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_get() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_get"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printer"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property text_list_bullets() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("text_list_bullets"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property IndustrialAlarm() As System.IO.Stream
            Get
                Return CType(ResourceManager.GetObject("IndustrialAlarm"), System.IO.Stream)
            End Get
        End Property
    End Module
End Namespace
