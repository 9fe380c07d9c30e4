' Three attributes that take their visible text from the CommonLanguage resources of the executing
' assembly instead of from the string passed to them. The display name attribute looks up
' "Property_" plus the key. The category attribute looks up the category string itself. The
' description attribute looks up the key with no prefix.
Imports System.Reflection
Imports System.ComponentModel
Imports System.Resources

Namespace Attributes

    ''' <summary>
    ''' Displays a human readable name in PropertyViewer
    ''' </summary>
    Public Class LocDisplayNameAttribute
        Inherits DisplayNameAttribute
        ''' <summary>
        ''' Raw key from the constructor. The base class stores it too, but the overridden
        ''' DisplayName never returns it.
        ''' </summary>
        Private key As String

        Sub New(ByVal c As String)
            MyBase.New(c)
            Me.key = c
        End Sub

        Public Overrides ReadOnly Property DisplayName() As String
            Get
                ' A new ResourceManager is built on every read and resolves against the current UI
                ' culture. For the key "Name", the resource looked up is "Property_Name".
                Dim rm As ResourceManager = New ResourceManager("MelraLin.UI.CommonLanguage", Assembly.GetExecutingAssembly())
                Return rm.GetString("Property_" & Me.key)
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return DisplayName
        End Function
    End Class

    Public Class LocCategoryAttribute
        Inherits CategoryAttribute

        Sub New(ByVal c As String)
            MyBase.New(c)
        End Sub

        ''' <summary>
        ''' CategoryAttribute calls this with the constructor string the first time Category is
        ''' read. If the lookup yields Nothing, the base keeps the raw string.
        ''' </summary>
        Protected Overrides Function GetLocalizedString(ByVal value As String) As String

            Dim rm As ResourceManager = New ResourceManager("MelraLin.UI.CommonLanguage", Assembly.GetExecutingAssembly())
            Return rm.GetString(value)
        End Function
    End Class

    Public Class LocDescriptionAttribute
        Inherits DescriptionAttribute
        Private key As String

        Sub New(ByVal c As String)
            MyBase.New(c)
            Me.key = c
        End Sub

        Public Overrides ReadOnly Property Description() As String
            Get
                Dim rm As ResourceManager = New ResourceManager("MelraLin.UI.CommonLanguage", Assembly.GetExecutingAssembly())
                ' Unlike display names, descriptions are looked up with the bare key.
                Return rm.GetString(Me.key)
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return (Description)
        End Function
    End Class

End Namespace
