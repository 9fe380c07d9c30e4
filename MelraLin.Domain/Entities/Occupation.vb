Imports MelraLin.Domain.Helpers
Imports MelraLin.Domain.Exceptions

Namespace Entities

    ''' <summary>
    ''' Base for job records holding title, department, description, phone, mobile and e-mail.
    ''' Employee derives from it.
    ''' </summary>
    <Serializable()> _
    Public MustInherit Class Occupation
        Inherits EntityBase
        ''' <summary>
        ''' Holds the job and contact details shared by derived records such as Employee, with one
        ''' field per property. Each string setter passes its value through
        ''' HelperValidator.FilterAndTrimIsNullOrEmpty, stores the result and then calls
        ''' OnPropertyChanged with the property name, while Email is stored unchanged. The fields
        ''' are Friend, so code in the same assembly can assign them directly, which skips both the
        ''' filter and the notification.
        ''' </summary>
        Friend _title As String
        Friend _department As String
        Friend _description As String
        Friend _phone As String
        Friend _mobile As String
        Friend _email As Email

        Public Sub New()
            MyBase.new()
        End Sub

        Public Property Department As String
            Get
                Return _department
            End Get
            Set(ByVal value As String)
                _department = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                ' Raised after the field is assigned, so a handler reading Department sees the new
                ' value; there is no comparison with the old value, so every assignment notifies,
                ' even one that leaves it unchanged.
                OnPropertyChanged("Department")
            End Set
        End Property
        Public Property Description As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                _description = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Description")
            End Set
        End Property
        ''' <summary>
        ''' Holds an Email entity rather than a string, so the value is stored as given, without
        ''' filtering.
        ''' </summary>
        Public Property Email As Email
            Get
                Return _email
            End Get
            Set(ByVal value As Email)
                _email = value
                OnPropertyChanged("Email")
            End Set
        End Property
        Public Property Mobile As String
            Get
                Return _mobile
            End Get
            Set(ByVal value As String)
                ' Mobile and Phone go through the same filter as free text such as Description,
                ' and this class applies no phone-specific format check.
                _mobile = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Mobile")
            End Set
        End Property
        Public Property Phone As String
            Get
                Return _phone
            End Get
            Set(ByVal value As String)
                _phone = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Phone")
            End Set
        End Property
        Public Property Title As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Title")
            End Set
        End Property
        ''' <summary>
        ''' Title may be Nothing, so ToString can return Nothing.
        ''' </summary>
        Public Overrides Function ToString() As String
            ' Reads the property rather than _title, which here gives the same stored, already
            ' filtered value.
            Return Title
        End Function
    End Class

End Namespace
