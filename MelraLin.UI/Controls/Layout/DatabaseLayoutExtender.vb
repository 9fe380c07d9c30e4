' Lets the designer mark any component with a RequiresDatabase flag, which is kept per component
' in a Hashtable. LoadLayout then enables or disables each flagged Control or ToolStripItem to
' match IsDatabaseOpen. Setting IsDatabaseOpen on its own changes nothing on screen, so LoadLayout
' must be called after it.
Option Explicit On
Option Strict On

Imports System.ComponentModel

Namespace Controls.Layout
    <ProvideProperty("RequiresDatabase", GetType(Component))> _
    Public Class DatabaseLayoutExtender
        Inherits Component
        Implements IExtenderProvider

        ''' <summary>
        ''' Holds the flags for one component; a component whose flag was never set reads as False.
        ''' </summary>
        Private Class Properties
            Public MyRequiresDatabase As Boolean = False
        End Class

        Public Sub New()
            props = New Hashtable
        End Sub

        Public Sub New(ByVal parent As System.ComponentModel.IContainer)
            Me.New()

            ' Adds this extender to the given container; parent must not be Nothing.
            parent.Add(Me)
        End Sub

        Private props As Hashtable

        <DescriptionAttribute("If set to true the control will be disabled when the database is closed"), _
        CategoryAttribute("Appearance"), BrowsableAttribute(True)> _
        Public Function GetRequiresDatabase(ByVal p As Component) As Boolean
            Return EnsurePropertiesExists(p).MyRequiresDatabase
        End Function
        Public Sub SetRequiresDatabase(ByVal p As Component, ByVal value As Boolean)
            EnsurePropertiesExists(p).MyRequiresDatabase = value
        End Sub

        Private _isDatabaseOpen As Boolean = False
        Public Property IsDatabaseOpen() As Boolean
            Get
                Return _isDatabaseOpen
            End Get
            Set(ByVal Value As Boolean)
                _isDatabaseOpen = Value
            End Set
        End Property

        Private Function CanExtend(ByVal o As Object) As Boolean Implements IExtenderProvider.CanExtend
            If TypeOf o Is Component Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Creates and stores a default entry on first lookup, so even a call to
        ''' GetRequiresDatabase adds the component to props and to the set that LoadLayout walks.
        ''' </summary>
        Private Function EnsurePropertiesExists(ByVal key As Object) As Properties
            Dim w As Properties = CType(props(key), Properties)
            If w Is Nothing Then
                w = New Properties
                props(key) = w
            End If
            Return w
        End Function

        Public Sub LoadLayout()
            ' Every key already has an entry, so EnsurePropertiesExists only finds entries here
            ' and props is not changed while its keys are enumerated. Flagged components that are
            ' neither a Control nor a ToolStripItem are skipped.
            For Each c As Component In props.Keys
                If EnsurePropertiesExists(c).MyRequiresDatabase Then
                    If TypeOf c Is Control Then
                        CType(c, Control).Enabled = IsDatabaseOpen
                    ElseIf TypeOf c Is ToolStripItem Then
                        CType(c, ToolStripItem).Enabled = IsDatabaseOpen
                    End If
                End If
            Next
        End Sub
    End Class
End Namespace
