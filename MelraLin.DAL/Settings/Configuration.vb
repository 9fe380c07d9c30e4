Imports System.Data.Common
Imports System.Data.SQLite
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.DAL.Helpers
Imports System.Drawing
Imports System.IO

Namespace Settings
    ''' <summary>
    ''' Settings are stored as key/value rows in the database file: text and numbers go in Settings,
    ''' byte arrays in SettingsBlob. Every get and set opens its own connection.
    ''' </summary>
    Public Class Configuration

        ''' <summary>
        ''' These are the key names. GetValue and SetValue lower-case them, so the stored key is
        ''' "addressbookname" and the case written here does not matter.
        ''' </summary>
        Private Const ADDRESSBOOK_NAME As String = "AddressbookName"
        Private Const ADDRESSBOOK_DESCRIPTION As String = "AddressbookDescription"
        Private Const ADDRESSBOOK_ADMINISTRATOR As String = "AddressbookAdministrator"
        Private Const ADDRESSBOOK_EMAIL As String = "AddressbookEmail"
        Private Const ADDRESSBOOK_PHONE As String = "AddressbookPhone"
        Private Const ADDRESSBOOK_LOGO As String = "AddressbookLogo"
        Private Const DEFAULT_DIRECTORY_ICON_ID As String = "DefaultDirectoryIconId"
        Private Const DEFAULT_CONTACTGROUP_ICON_ID As String = "DefaultContactGroupIconId"
        Private Const DEFAULT_COMPANYGROUP_ICON_ID As String = "DefaultCompanyGroupIconId"
        Private Const DEFAULT_FAVORITE_ICON_ID As String = "DefaultFavoriteIconId"
        Private Const DEFAULT_CAKE_ICON_ID As String = "DefaultCakeIconId"
        Private Const DEFAULT_CONTACT_SORT_ORDER As String = "DefaultContactSortOrder"
        Private Const DEFAULT_COMPANY_SORT_ORDER As String = "DefaultCompanySortOrder"
        Private Const DEFAULT_CONTACT_SORT_COLUMN As String = "DefaultContactSortColumn"
        Private Const DEFAULT_COMPANY_SORT_COLUMN As String = "DefaultCompanySortColumn"


#Region "public Properties"

        ''' <summary>
        ''' The Name of The Addressbook
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Property AddressbookName() As String
            Get
                ' Nothing is returned when the key is absent or its value is NULL.
                Return GetValue(Of String)(ADDRESSBOOK_NAME)
            End Get
            Set(ByVal value As String)
                SetValue(ADDRESSBOOK_NAME, value)
            End Set
        End Property

        ''' <summary>
        ''' The telephone Number of the Addressbook (put in account)
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Property AddressbookPhone() As String
            Get
                Return GetValue(Of String)(ADDRESSBOOK_PHONE)
            End Get
            Set(ByVal value As String)
                SetValue(ADDRESSBOOK_PHONE, value)
            End Set
        End Property

        ''' <summary>
        ''' The email Number of the Addressbook (put in account)
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Property AddressbookEmail() As String
            Get
                Return GetValue(Of String)(ADDRESSBOOK_EMAIL)
            End Get
            Set(ByVal value As String)
                SetValue(ADDRESSBOOK_EMAIL, value)
            End Set
        End Property

        ''' <summary>
        ''' The Logo of the Addressbook Owner
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Property AddressbookLogo() As Bitmap
            Get
                ' T is Byte(), so this reads from SettingsBlob; the result is Nothing when no logo
                ' is stored.
                Dim _val As Object = GetValue(Of Byte())(ADDRESSBOOK_LOGO)
                If _val IsNot Nothing Then
                    ' The MemoryStream is not disposed because GDI+ needs the stream to stay open
                    ' for as long as the bitmap is in use.
                    Return Bitmap.FromStream(New MemoryStream(CType(_val, Byte())))
                End If
                Return Nothing
            End Get
            Set(ByVal value As Bitmap)
                If value IsNot Nothing Then
                    Dim _ms As New IO.MemoryStream
                    ' Saving with RawFormat keeps the encoding the image was loaded with; when that
                    ' format has no encoder (for example an in-memory bitmap), PNG is used instead.
                    value.Save(_ms, HelperImageFormat.StoreFormat(value))
                    ' ToArray returns Byte(), so T is inferred as Byte() and the row goes to
                    ' SettingsBlob.
                    SetValue(ADDRESSBOOK_LOGO, _ms.ToArray)
                Else
                    ' Of Byte() is given explicitly so the NULL lands in SettingsBlob, which is
                    ' the table GetValue(Of Byte()) reads.
                    SetValue(Of Byte())(ADDRESSBOOK_LOGO, Nothing)
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Name of the administrator in charge
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Property AddressbookAdministrator() As String
            Get
                Return GetValue(Of String)(ADDRESSBOOK_ADMINISTRATOR)
            End Get
            Set(ByVal value As String)
                SetValue(ADDRESSBOOK_ADMINISTRATOR, value)
            End Set
        End Property


        ''' <summary>
        ''' A Describtion of the address Book and it's goal
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Property AddressbookDescription() As String
            Get
                Return GetValue(Of String)(ADDRESSBOOK_DESCRIPTION)
            End Get
            Set(ByVal value As String)
                SetValue(ADDRESSBOOK_DESCRIPTION, value)
            End Set
        End Property


        ''' <summary>
        ''' The ID number of the icon set as 'default' for new groups
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Property DefaultDirectoryIconId() As Integer
            Get
                ' An unset key reads as 0.
                Return GetValue(Of Integer)(DEFAULT_DIRECTORY_ICON_ID)
            End Get
            Set(ByVal value As Integer)
                SetValue(DEFAULT_DIRECTORY_ICON_ID, value)
            End Set
        End Property

        ''' <summary>
        ''' The ID number of the icon set as 'default' for new contactgroups
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Property DefaultContactGroupIconId() As Integer
            Get
                Return GetValue(Of Integer)(DEFAULT_CONTACTGROUP_ICON_ID)
            End Get
            Set(ByVal value As Integer)
                SetValue(DEFAULT_CONTACTGROUP_ICON_ID, value)
            End Set
        End Property

        ''' <summary>
        ''' The ID number of the icon set as 'default' for new companygroups
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Property DefaultCompanyGroupIconId() As Integer
            Get
                Return GetValue(Of Integer)(DEFAULT_COMPANYGROUP_ICON_ID)
            End Get
            Set(ByVal value As Integer)
                SetValue(DEFAULT_COMPANYGROUP_ICON_ID, value)
            End Set
        End Property

        ''' <summary>
        ''' The ID number of the icon set as favorite icon
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Property DefaultFavoriteIconId() As Integer
            Get
                Return GetValue(Of Integer)(DEFAULT_FAVORITE_ICON_ID)
            End Get
            Set(ByVal value As Integer)
                SetValue(DEFAULT_FAVORITE_ICON_ID, value)
            End Set
        End Property

        ''' <summary>
        ''' The ID number of the icon set as cake icon
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Property DefaultCakeIconId() As Integer
            Get
                Return GetValue(Of Integer)(DEFAULT_CAKE_ICON_ID)
            End Get
            Set(ByVal value As Integer)
                SetValue(DEFAULT_CAKE_ICON_ID, value)
            End Set
        End Property


        Public Shared Property DefaultContactSortOrder() As ComponentModel.ListSortDirection
            Get
                ' The value is stored as an Integer and converted back to ListSortDirection, where
                ' 0 is Ascending and 1 is Descending. An unset key reads as Ascending.
                Return GetValue(Of Integer)(DEFAULT_CONTACT_SORT_ORDER)
            End Get
            Set(ByVal value As ComponentModel.ListSortDirection)
                SetValue(DEFAULT_CONTACT_SORT_ORDER, CInt(value))
            End Set
        End Property

        Public Shared Property DefaultCompanySortOrder() As ComponentModel.ListSortDirection
            Get
                Return GetValue(Of Integer)(DEFAULT_COMPANY_SORT_ORDER)
            End Get
            Set(ByVal value As ComponentModel.ListSortDirection)
                SetValue(DEFAULT_COMPANY_SORT_ORDER, CInt(value))
            End Set
        End Property

        Public Shared Property DefaultContactSortColumn() As EntityColumns
            Get
                ' The value is stored as the integer of the EntityColumns member, and an unset key
                ' reads as 0.
                Return GetValue(Of Integer)(DEFAULT_CONTACT_SORT_COLUMN)
            End Get
            Set(ByVal value As EntityColumns)
                SetValue(DEFAULT_CONTACT_SORT_COLUMN, CInt(value))
            End Set
        End Property
        Public Shared Property DefaultCompanySortColumn() As EntityColumns
            Get
                Return GetValue(Of Integer)(DEFAULT_COMPANY_SORT_COLUMN)
            End Get
            Set(ByVal value As EntityColumns)
                SetValue(DEFAULT_COMPANY_SORT_COLUMN, CInt(value))
            End Set
        End Property

#End Region

#Region "Private manipulators"

        ''' <summary>
        ''' Gets the value
        ''' </summary>
        ''' <typeparam name="T">The type of the value</typeparam>
        ''' <param name="key">The key as a string</param>
        ''' <returns>the value of the setting for a specific type</returns>
        ''' <remarks></remarks>
        Private Shared Function GetValue(Of T)(ByVal key As String) As T
            ' Byte() values go to SettingsBlob and every other type to Settings; this must match
            ' the choice in SetValue, or a value is written to one table and read from the other.
            Dim _type = GetType(T)
            Dim _tablename = "Settings"
            If _type.Equals(GetType(Byte())) Then
                _tablename = "SettingsBlob"
            End If

            ' Only the two fixed table names can be formatted in, and the key is passed as a
            ' parameter.
            Dim cmd As New SQLiteCommand(String.Format("SELECT Value FROM {0} WHERE Key=@Key ", _tablename))
            ' The key is lower-cased to match SetValue.
            cmd.Parameters.Add("@Key", System.Data.DbType.String).Value = key.ToLower

            'get the connection
            Using cnn As DbConnection = SQLiteFactory.Instance.CreateConnection
                cnn.ConnectionString = Connection.ConnectionString
                cnn.Open()

                'create the command
                Using cmd
                    With cmd
                        ' ExecuteScalar gives Nothing when no row matches and DBNull when the row
                        ' holds NULL. Both cases end up as T's default, for example 0 for Integer.
                        .Connection = cnn


                        'determine if Value is null or not
                        If Not (IsDBNull(.ExecuteScalar)) Then
                            Return .ExecuteScalar
                        Else
                            Return Nothing
                        End If

                    End With
                End Using

            End Using

        End Function


        ''' <summary>
        ''' Sets the value of the setting
        ''' </summary>
        ''' <typeparam name="T">the type of the value</typeparam>
        ''' <param name="key">the key as a string</param>
        ''' <param name="value">the value of type T</param>
        ''' <remarks></remarks>
        Private Shared Sub SetValue(Of T)(ByVal key As String, ByVal value As T)
            Dim _type As Type = GetType(T)
            Dim _tablename As String = "Settings"
            If _type.Equals(GetType(Byte())) Then
                _tablename = "SettingsBlob"
            End If

            'Set the command
            Dim cmd As New SQLiteCommand(String.Format("INSERT OR REPLACE INTO {0} (Key,Value) VALUES(@Key,@Value)", _tablename))
            ' INSERT OR REPLACE overwrites an existing row only when Key has a UNIQUE or PRIMARY
            ' KEY constraint in the table.
            Dim typeMapper As New HelperTypeToDbType

            cmd.Parameters.Add("@Key", System.Data.DbType.String).Value = key.ToLower
            ' The DbType is chosen from the value passed in.
            cmd.Parameters.Add("@Value", typeMapper.GetDbType(value)).Value = value

            'get the connection
            Using cnn As DbConnection = SQLiteFactory.Instance.CreateConnection
                cnn.ConnectionString = Connection.ConnectionString
                cnn.Open()

                'create the command
                Using cmd
                    With cmd
                        .Connection = cnn

                        'Execute the command
                        .ExecuteNonQuery()
                    End With
                End Using

            End Using

        End Sub

#End Region


    End Class

End Namespace
