Imports System.Data.SQLite

Namespace Global.MelraLin.UI.Settings

''' <summary>
''' The program's options, one row each in melralin_options of Options.db. An option never written
''' reads as its default. Integers of 0 mean "not stored" to the callers (window size and place,
''' dock portions). TreeviewDockState holds a WeifenLuo DockState and EntityListGridlines an
''' XPTable GridLines value, both as numbers.
''' </summary>
Public Class Configuration

    ''' <summary>
    ''' Each property reads and writes one row whose option_name is the property's name without the
    ''' Application prefix. Nothing is cached, so every get and every set opens the options file
    ''' anew and sees the latest stored value.
    ''' </summary>
    Public Shared Property ApplicationShowWelcomeWizard() As Boolean
        Get
            ' A never-written row reads as True here, as it does for most Boolean options in this
            ' class; IsMaximized, EntitylistAlternateColorEnable and EntitylistSortColumnMark
            ' default to False instead.
            Return GetValue(Of Boolean)("ShowWelcomeWizard", True)
        End Get
        Set(ByVal value As Boolean)
            ' The write goes straight to the file, and setting the same option again replaces its
            ' row rather than adding a second one.
            SetValue("ShowWelcomeWizard", value)
        End Set
    End Property

    Public Shared Property ApplicationShowSplashScreen() As Boolean
        Get
            Return GetValue(Of Boolean)("ShowSplashScreen", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("ShowSplashScreen", value)
        End Set
    End Property

    Public Shared Property ApplicationAutoUpdateStartup() As Boolean
        Get
            Return GetValue(Of Boolean)("AutoUpdateStartup", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("AutoUpdateStartup", value)
        End Set
    End Property

    Public Shared Property ApplicationMessageApplicationExit() As Boolean
        Get
            Return GetValue(Of Boolean)("MessageApplicationExit", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("MessageApplicationExit", value)
        End Set
    End Property

    Public Shared Property ApplicationMessageUnsavedData() As Boolean
        Get
            Return GetValue(Of Boolean)("MessageUnsavedData", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("MessageUnsavedData", value)
        End Set
    End Property

    Public Shared Property ApplicationMessageApplicationEmail() As Boolean
        Get
            Return GetValue(Of Boolean)("MessageApplicationEmail", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("MessageApplicationEmail", value)
        End Set
    End Property

    Public Shared Property ApplicationMessageApplicationURL() As Boolean
        Get
            Return GetValue(Of Boolean)("MessageApplicationURL", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("MessageApplicationURL", value)
        End Set
    End Property

    Public Shared Property ApplicationStoreRecentlyOpenedAddressbooks() As Boolean
        Get
            Return GetValue(Of Boolean)("StoreRecentlyOpenedAddressbooks", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("StoreRecentlyOpenedAddressbooks", value)
        End Set
    End Property

    Public Shared Property ApplicationIsMaximized() As Boolean
        Get
            Return GetValue(Of Boolean)("IsMaximized", False)
        End Get
        Set(ByVal value As Boolean)
            SetValue("IsMaximized", value)
        End Set
    End Property

    ''' <summary>
    ''' Height, Width, X and Y are separate rows written by separate calls, so saving a window's
    ''' bounds takes four writes, none of them tied to the others.
    ''' </summary>
    Public Shared Property ApplicationHeight() As Integer
        Get
            Return GetValue(Of Integer)("Height", 0)
        End Get
        Set(ByVal value As Integer)
            SetValue("Height", value)
        End Set
    End Property

    Public Shared Property ApplicationWidth() As Integer
        Get
            Return GetValue(Of Integer)("Width", 0)
        End Get
        Set(ByVal value As Integer)
            SetValue("Width", value)
        End Set
    End Property

    Public Shared Property ApplicationX() As Integer
        Get
            Return GetValue(Of Integer)("X", 0)
        End Get
        Set(ByVal value As Integer)
            SetValue("X", value)
        End Set
    End Property

    Public Shared Property ApplicationY() As Integer
        Get
            Return GetValue(Of Integer)("Y", 0)
        End Get
        Set(ByVal value As Integer)
            SetValue("Y", value)
        End Set
    End Property

    Public Shared Property ApplicationSummaryHeight() As Integer
        Get
            Return GetValue(Of Integer)("SummaryHeight", 0)
        End Get
        Set(ByVal value As Integer)
            SetValue("SummaryHeight", value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other integer options, this one defaults to 400 and not 0, so a never-written row
    ''' reads as 400 and the zero-means-unset rule does not apply to it.
    ''' </summary>
    Public Shared Property ApplicationSummarySplitterDistance() As Integer
        Get
            Return GetValue(Of Integer)("SummarySplitterDistance", 400)
        End Get
        Set(ByVal value As Integer)
            SetValue("SummarySplitterDistance", value)
        End Set
    End Property

    Public Shared Property ApplicationSummaryEnabled() As Boolean
        Get
            Return GetValue(Of Boolean)("SummaryEnabled", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("SummaryEnabled", value)
        End Set
    End Property

    Public Shared Property ApplicationSummaryEnableGrid() As Boolean
        Get
            Return GetValue(Of Boolean)("SummaryEnableGrid", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("SummaryEnableGrid", value)
        End Set
    End Property

    Public Shared Property ApplicationSummaryShowCategories() As Boolean
        Get
            Return GetValue(Of Boolean)("SummaryShowCategories", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("SummaryShowCategories", value)
        End Set
    End Property

    Public Shared Property ApplicationSummaryShowPicture() As Boolean
        Get
            Return GetValue(Of Boolean)("SummaryShowPicture", True)
        End Get
        Set(ByVal value As Boolean)
            SetValue("SummaryShowPicture", value)
        End Set
    End Property

    Public Shared Property ApplicationTreeviewWidth() As Integer
        Get
            Return GetValue(Of Integer)("TreeviewWidth", 0)
        End Get
        Set(ByVal value As Integer)
            SetValue("TreeviewWidth", value)
        End Set
    End Property

    ''' <summary>
    ''' This option is read as a Double: the 0 default is widened to 0.0, and GetValue converts
    ''' whatever number the file returns to Double.
    ''' </summary>
    Public Shared Property ApplicationTreeviewAutoHidewWidth() As Double
        Get
            Return GetValue(Of Double)("TreeviewAutoHidewWidth", 0)
        End Get
        Set(ByVal value As Double)
            SetValue("TreeviewAutoHidewWidth", value)
        End Set
    End Property

    Public Shared Property ApplicationTreeviewDockState() As Integer
        Get
            Return GetValue(Of Integer)("TreeviewDockState", 0)
        End Get
        Set(ByVal value As Integer)
            SetValue("TreeviewDockState", value)
        End Set
    End Property

    Public Shared Property ApplicationEntityListGridlines() As Integer
        Get
            Return GetValue(Of Integer)("EntityListGridlines", 0)
        End Get
        Set(ByVal value As Integer)
            SetValue("EntityListGridlines", value)
        End Set
    End Property

    Public Shared Property ApplicationEntitylistAlternateColorEnable() As Boolean
        Get
            Return GetValue(Of Boolean)("EntitylistAlternateColorEnable", False)
        End Get
        Set(ByVal value As Boolean)
            SetValue("EntitylistAlternateColorEnable", value)
        End Set
    End Property

    ''' <summary>
    ''' A never-written span reads as 1, not 0.
    ''' </summary>
    Public Shared Property ApplicationEntitylistAlternateColorSpan() As Integer
        Get
            Return GetValue(Of Integer)("EntitylistAlternateColorSpan", 1)
        End Get
        Set(ByVal value As Integer)
            SetValue("EntitylistAlternateColorSpan", value)
        End Set
    End Property

    Public Shared Property ApplicationEntitylistSortColumnMark() As Boolean
        Get
            Return GetValue(Of Boolean)("EntitylistSortColumnMark", False)
        End Get
        Set(ByVal value As Boolean)
            SetValue("EntitylistSortColumnMark", value)
        End Set
    End Property

    ''' <summary>
    ''' Colors are kept as the Int32 from ToArgb and rebuilt with FromArgb, so alpha, red, green and
    ''' blue round-trip exactly. The rebuilt color has no known-color name, so comparing it with =
    ''' to Color.WhiteSmoke gives False even when the ARGB values match; compare the ToArgb results
    ''' instead.
    ''' </summary>
    Public Shared Property ApplicationEntitylistAlternateColor() As Color
        Get
            Return Color.FromArgb(GetValue(Of Integer)("EntitylistAlternateColor", Color.WhiteSmoke.ToArgb()))
        End Get
        Set(ByVal value As Color)
            SetValue("EntitylistAlternateColor", value.ToArgb())
        End Set
    End Property

    Public Shared Property ApplicationEntitylistSortColumnColor() As Color
        Get
            Return Color.FromArgb(GetValue(Of Integer)("EntitylistSortColumnColor", Color.AliceBlue.ToArgb()))
        End Get
        Set(ByVal value As Color)
            SetValue("EntitylistSortColumnColor", value.ToArgb())
        End Set
    End Property

    ''' <summary>
    ''' Looks up one option by name on a fresh connection, which the Using block closes again.
    ''' OpenDatabase in this namespace does not create the file, and FailIfMissing is set, so
    ''' CheckDatabaseScheme must have created Options.db and its table before the first read, or
    ''' this throws.
    ''' </summary>
    Friend Shared Function GetValue(Of T)(ByVal name As String, ByVal defaultValue As T) As T
        Using conn As SQLiteConnection = Connection.OpenDatabase()
            Dim cmd As New SQLiteCommand("SELECT option_value FROM melralin_options WHERE option_name = @name", conn)
            cmd.Parameters.AddWithValue("@name", name)
            ' ExecuteScalar gives the first column of the first row, or Nothing when no row has
            ' this name.
            Dim value As Object = cmd.ExecuteScalar()
            ' A missing row and a row holding NULL both fall back to the caller's default.
            If value Is Nothing OrElse value Is DBNull.Value Then Return defaultValue
            ' Convert.ChangeType turns the value, as the provider returns it, into T. For example,
            ' a stored 600 read as Integer gives 600, a stored nonzero number read as Boolean
            ' gives True, and a number outside Int32's range read as Integer throws
            ' OverflowException.
            Return CType(Convert.ChangeType(value, GetType(T)), T)
        End Using
    End Function

    ''' <summary>
    ''' Writes one option on its own connection. The statement runs outside any transaction, so each
    ''' set is saved as soon as it returns.
    ''' </summary>
    Friend Shared Sub SetValue(ByVal name As String, ByVal value As Object)
        Using conn As SQLiteConnection = Connection.OpenDatabase()
            ' option_name is the primary key, so INSERT OR REPLACE overwrites an existing row of
            ' that name instead of failing or duplicating it. option_value has no declared type,
            ' so the value keeps whatever storage class the provider binds it as.
            Dim cmd As New SQLiteCommand("INSERT OR REPLACE INTO melralin_options (option_name, option_value) VALUES (@name, @value)", conn)
            cmd.Parameters.AddWithValue("@name", name)
            cmd.Parameters.AddWithValue("@value", value)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class

End Namespace
