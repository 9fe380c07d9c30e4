Imports System.Drawing
Imports MelraLin.Domain.Helpers

Namespace Entities

    ''' <summary>
    ''' A named colour that contacts, companies and groups can carry in their Categories collection.
    ''' </summary>
    <Serializable()>
    Public Class Category : Inherits EntityBase

        ''' <summary>
        ''' Friend fields let code in the same assembly fill a category directly, without the
        ''' setters, so no PropertyChanged is raised for values set that way.
        ''' </summary>
        Friend _name As String
        Friend _color As Color
        ''' <summary>
        ''' There is no public setter; only assembly code writing this field changes the count that
        ''' TimesUsed reports.
        ''' </summary>
        Friend _timesUsed As Integer

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                ' The value is stored in the form HelperValidator returns, which may differ from
                ' what was assigned. The notice is raised after the store, so listeners read the
                ' new name.
                _name = HelperValidator.FilterAndTrimIsNullOrEmpty(Value)
                OnPropertyChanged("Name")
            End Set
        End Property

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(ByVal Value As Color)
                _color = Value
                OnPropertyChanged("Color")
            End Set
        End Property

        Public ReadOnly Property TimesUsed As Integer
            Get
                Return _timesUsed
            End Get
        End Property

        Public Overrides Function ToString() As String
            ' A category with no name returns Nothing here.
            Return Name
        End Function

    End Class

End Namespace
