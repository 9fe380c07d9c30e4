' Holds one email address together with a description and a usage count. Both strings pass through
' HelperValidator before storage and raise a change notification, and ToString shows the address
' itself.
Imports MelraLin.Domain.Helpers
Imports MelraLin.Domain.Exceptions

Namespace Entities

    <Serializable()> _
    Public Class Email
        Inherits EntityBase
        Friend _email As String
        Friend _description As String
        ''' <summary>
        ''' No code in this class changes the count; it is exposed read-only and can only be written
        ''' through this Friend field from elsewhere in the assembly.
        ''' </summary>
        Friend _timesUsed As Integer

        Public Sub New()
        End Sub

        Public Property Description As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                _description = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Description")
            End Set
        End Property
        Public Property Email As String
            Get
                Return _email
            End Get
            Set(ByVal value As String)
                _email = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Email")
            End Set
        End Property
        Public ReadOnly Property TimesUsed As Integer
            Get
                Return _timesUsed
            End Get
        End Property

        ''' <summary>
        ''' Returns the stored address, which can be Nothing when none was set.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Email
        End Function
    End Class

End Namespace
