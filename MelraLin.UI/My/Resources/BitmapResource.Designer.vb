Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the program's images.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module BitmapResource

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.BitmapResource", GetType(BitmapResource).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property application_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("application_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property application_delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("application_delete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property application_double() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("application_double", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property application_view_icons_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("application_view_icons_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property asterisk_orange() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("asterisk_orange", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property book() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("book", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property book_open_mark() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("book_open_mark", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property building() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("building", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property building_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("building_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property building_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("building_go", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property buildings() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("buildings", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property buildings_shortcut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("buildings_shortcut", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property buildings_tag() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("buildings_tag", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cake() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cake", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chart_pie() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chart_pie", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clock_error() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("clock_error", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property comment() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("comment", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property connect() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("connect", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property default_image() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("default_image", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("disk", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk_black() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("disk_black", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk_clone() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("disk_clone", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email_note() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email_note", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property emails_recursive() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("emails_recursive", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property find_category() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("find_category", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property find_lightning() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("find_lightning", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property find_tag() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("find_tag", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_bookmark() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_bookmark", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_building() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_building", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_table() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_table", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_user() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_user", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_wrench() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_wrench", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property group() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("group", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property group_company() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("group_company", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property group_shortcut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("group_shortcut", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property group_tag() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("group_tag", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property house_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("house_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lightning() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lightning", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property link_break() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("link_break", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property map() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("map", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property note() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("note", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_go", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_refresh() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_refresh", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_magnify() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_magnify", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pencil", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picture_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picture_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picture_edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picture_edit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property script_palette_gray() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("script_palette_gray", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property shape_3d() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("shape_3d", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property star_gold() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("star_gold", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tag_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tag_blue", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tag_blue_delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tag_blue_delete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tag_lightning2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tag_lightning2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user_go", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_suit_black() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user_suit_black", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
