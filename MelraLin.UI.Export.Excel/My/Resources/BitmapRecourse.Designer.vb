Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the BitmapRecourse resources (BitmapRecourse.resx).
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module BitmapRecourse

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Export.Excel.BitmapRecourse", GetType(BitmapRecourse).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property page_white_excel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_excel", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_office() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_office", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
