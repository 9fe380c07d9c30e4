' Stores application settings as name/value rows and reads or writes them as integer, string or
' boolean. InsertOption creates a row, but the property setters only UPDATE. A name must therefore
' be inserted before its setter has any effect, and a setter on an unknown name changes zero rows
' without error. The getters read the stored value back as text, convert it, and close their
' reader in a Finally block.
Imports System.Data.SQLite
Imports MelraLin.Lib.Database.Connection
Namespace Options
''' <summary>
''' Settings are name/value rows in melralin_options. Every insert, read, update and delete lowercases
''' the name, so "MyOption" and "myoption" are the same setting.
''' </summary>
Public Class OptionsFunctions
    ''' <summary>
    ''' Tells InsertOption how to convert the default value before storing it.
    ''' </summary>
    Enum Types
        Int
        Str
        Bool
    End Enum

    Public Shared Sub InsertOption(ByVal name As String, ByVal valueType As Types, ByVal valueDefault As Object)
        Dim cmd As New SQLiteCommand("INSERT INTO melralin_options (option_name,option_value) VALUES (@fieldName,@fieldValue)", conn)
        Dim param_fieldName As New SQLiteParameter("@fieldName", DbType.String)
        ' DbType.Object leaves the stored type to whatever value the Select Case below assigns.
        Dim param_fieldValue As New SQLiteParameter("@fieldValue", DbType.Object)

        param_fieldName.Value = name.ToLower
        ' Booleans are stored as 1 or 0, and an Int default goes through CInt, so the string "12"
        ' is stored as 12.
        Select Case valueType
            Case Types.Int
                param_fieldValue.Value = CInt(valueDefault)
            Case Types.Str
                param_fieldValue.Value = CStr(valueDefault)
            Case Types.Bool
                If CBool(valueDefault) = True Then
                    param_fieldValue.Value = 1
                Else
                    param_fieldValue.Value = 0
                End If
        End Select

        cmd.Parameters.Add(param_fieldName)
        cmd.Parameters.Add(param_fieldValue)

        cmd.ExecuteNonQuery()
    End Sub

#Region "Int"
    Public Shared Property IntOption(ByVal name As String) As Integer
        Get
            Dim cmd As New SQLiteCommand("SELECT option_value FROM melralin_options WHERE option_name=@OptionName ", conn)
            Dim reader As SQLiteDataReader
            Dim returnValue As Integer = 0

            cmd.Parameters.Add("@OptionName", DbType.String).Value = name.ToLower
            reader = cmd.ExecuteReader

            ' The result of Read is not checked, so the name must exist: with no row, GetString
            ' has no current row to read. The Finally block closes the reader either way.
            Try
                reader.Read()
                ' The value is fetched as text and converted with CInt, so a stored "42" returns
                ' 42.
                returnValue = CInt(reader.GetString(0))
            Finally
                reader.Close()
            End Try

            Return returnValue
        End Get
        Set(ByVal value As Integer)
            Dim cmd As New SQLiteCommand("UPDATE melralin_options SET option_value=@OptionValue WHERE option_name=@OptionName", conn)

            cmd.Parameters.Add("@OptionName", DbType.String).Value = name.ToLower
            ' Like every setter here, this updates an existing row only and never creates one.
            cmd.Parameters.Add("@OptionValue", DbType.Int32).Value = value

            cmd.ExecuteNonQuery()
        End Set
    End Property
#End Region
#Region "String"
    Public Shared Property StringOption(ByVal name As String) As String
        Get
            Dim cmd As New SQLiteCommand("SELECT option_value FROM melralin_options WHERE option_name=@OptionName ", conn)
            cmd.Parameters.Add("@OptionName", DbType.String).Value = name.ToLower

            Dim reader As SQLiteDataReader = cmd.ExecuteReader
            Dim returnValue As String = String.Empty

            Try
                reader.Read()
                returnValue = reader.GetString(0)
            Finally
                reader.Close()
            End Try

            Return returnValue
        End Get
        Set(ByVal value As String)
            Dim cmd As New SQLiteCommand("UPDATE melralin_options SET option_value=@OptionValue WHERE option_name=@OptionName", conn)

            cmd.Parameters.Add("@OptionName", DbType.String).Value = name.ToLower
            cmd.Parameters.Add("@OptionValue", DbType.String).Value = value

            cmd.ExecuteNonQuery()
        End Set
    End Property
#End Region
#Region "Boolean"
    Public Shared Property BoolOption(ByVal name As String) As Boolean
        Get
            Dim cmd As New SQLiteCommand("SELECT option_value FROM melralin_options WHERE option_name=@OptionName ", conn)
            Dim reader As SQLiteDataReader
            Dim returnValue As Boolean = False

            cmd.Parameters.Add("@OptionName", DbType.String).Value = name.ToLower
            reader = cmd.ExecuteReader

            Try
                reader.Read()
                ' CBool on a numeric string treats any nonzero number as True. Both the 1 written
                ' by InsertOption and the -1 written by the setter therefore read back as True,
                ' and 0 reads back as False.
                returnValue = CBool(reader.GetString(0))
            Finally
                reader.Close()
            End Try

            Return returnValue
        End Get
        Set(ByVal value As Boolean)
            Dim cmd As New SQLiteCommand("UPDATE melralin_options SET option_value=@OptionValue WHERE option_name=@OptionName", conn)

            cmd.Parameters.Add("@OptionName", DbType.String).Value = name.ToLower
            ' In Visual Basic CInt(True) is -1, so this setter stores -1 for True and 0 for False.
            cmd.Parameters.Add("@OptionValue", DbType.Int32).Value = CInt(value)

            cmd.ExecuteNonQuery()
        End Set
    End Property
#End Region

    Public Shared Sub DeleteOption(ByVal name As String)
        ' Deleting an unknown name removes nothing and raises no error.
        Dim cmd As New SQLiteCommand("DELETE FROM melralin_options WHERE option_name=@OptionName", conn)

        cmd.Parameters.Add("@OptionName", DbType.String).Value = name.ToLower

        cmd.ExecuteNonQuery()
    End Sub
End Class
End Namespace
