' Exposes the address book's identity and default icon ids as shared properties with no state of
' their own: every getter reads, and every setter writes, the matching member of
' DAL.Settings.Configuration, so a value set here is seen at once by any other reader of that DAL
' class. Only the address book name is checked before it is stored. The database version is
' read-only and comes from the DAL connection settings.
Option Explicit On
Option Strict On
Option Infer On

Imports MelraLin.BLL.Database
Imports Connection = MelraLin.DAL.Settings.Connection

Namespace Settings
Public Class Configuration

#Region "Properties"

    ' Properties
    Public Shared Property AddressbookName() As String
        Get
            Return DAL.Settings.Configuration.AddressbookName
        End Get
        Set(ByVal value As String)
            ' Both Nothing and "" throw NoNullAllowedException before the DAL is touched, so this
            ' property can never store a blank name; a name of " " still passes, because
            ' IsNullOrEmpty does not treat whitespace as empty.
            If String.IsNullOrEmpty(value) Then Throw New NoNullAllowedException
            DAL.Settings.Configuration.AddressbookName = value
        End Set
    End Property

    Public Shared Property AddressbookPhone() As String
        Get
            Return DAL.Settings.Configuration.AddressbookPhone
        End Get
        Set(ByVal value As String)
            ' Unlike the name, the phone, email, logo, administrator and description setters
            ' forward their value unchecked, so Nothing or an empty value reaches the DAL as is.
            DAL.Settings.Configuration.AddressbookPhone = value
        End Set
    End Property

    Public Shared Property AddressbookEmail() As String
        Get
            Return DAL.Settings.Configuration.AddressbookEmail
        End Get
        Set(ByVal value As String)
            DAL.Settings.Configuration.AddressbookEmail = value
        End Set
    End Property


    Public Shared Property AddressbookLogo() As System.Drawing.Bitmap
        Get
            Return DAL.Settings.Configuration.AddressbookLogo
        End Get
        Set(ByVal value As System.Drawing.Bitmap)
            DAL.Settings.Configuration.AddressbookLogo = value
        End Set
    End Property

    Public Shared Property AddressbookAdministrator() As String
        Get
            Return DAL.Settings.Configuration.AddressbookAdministrator
        End Get
        Set(ByVal value As String)
            DAL.Settings.Configuration.AddressbookAdministrator = value
        End Set
    End Property

    Public Shared Property AddressbookDescription() As String
        Get
            Return DAL.Settings.Configuration.AddressbookDescription
        End Get
        Set(ByVal value As String)
            DAL.Settings.Configuration.AddressbookDescription = value
        End Set
    End Property


#End Region

#Region "Iconindex"

    ''' <summary>
    ''' Icon ids are forwarded without any range check, so zero or negative values are stored as
    ''' given.
    ''' </summary>
    Public Shared Property DefaultDirectoryIconId() As Int32
        Get
            Return DAL.Settings.Configuration.DefaultDirectoryIconId
        End Get
        Set(ByVal value As Int32)
            DAL.Settings.Configuration.DefaultDirectoryIconId = value
        End Set
    End Property

    Public Shared Property DefaultContactGroupIconId() As Int32
        Get
            Return DAL.Settings.Configuration.DefaultContactGroupIconId
        End Get
        Set(ByVal value As Int32)
            DAL.Settings.Configuration.DefaultContactGroupIconId = value
        End Set
    End Property

    Public Shared Property DefaultCompanyGroupIconId() As Int32
        Get
            Return DAL.Settings.Configuration.DefaultCompanyGroupIconId
        End Get
        Set(ByVal value As Int32)
            DAL.Settings.Configuration.DefaultCompanyGroupIconId = value
        End Set
    End Property

    Public Shared Property DefaultFavoriteGroupIconId() As Int32
        Get
            ' The backing DAL member is DefaultFavoriteIconId, without "Group", so searching the
            ' DAL for this property's own name will not find it.
            Return DAL.Settings.Configuration.DefaultFavoriteIconId
        End Get
        Set(ByVal value As Int32)
            DAL.Settings.Configuration.DefaultFavoriteIconId = value
        End Set
    End Property

    Public Shared Property DefaultCakeIconId() As Int32
        Get
            Return DAL.Settings.Configuration.DefaultCakeIconId
        End Get
        Set(ByVal value As Int32)
            DAL.Settings.Configuration.DefaultCakeIconId = value
        End Set
    End Property
#End Region


    Public Shared ReadOnly Property ApplicationDatabaseVersion() As Int32
        Get
            ' Connection is the import alias for DAL.Settings.Connection, not a type from the
            ' imported BLL.Database namespace.
            Return Connection.ApplicationDatabaseVersion
        End Get
    End Property

End Class
End Namespace
