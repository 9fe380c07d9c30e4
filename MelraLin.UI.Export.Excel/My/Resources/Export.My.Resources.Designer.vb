Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class LanguageRecourse
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MelraLin.UI.Export.Excel.LanguageRecourse", GetType(LanguageRecourse).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Comma Separated File (*.csv).
        '''</summary>
        Friend Shared ReadOnly Property CSVExportDescription() As String
            Get
                Return ResourceManager.GetString("CSVExportDescription", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Comma Separated File(CSV).
        '''</summary>
        Friend Shared ReadOnly Property CSVExportTitle() As String
            Get
                Return ResourceManager.GetString("CSVExportTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Excel file (*.xlsx).
        '''</summary>
        Friend Shared ReadOnly Property ExcelExportDescription() As String
            Get
                Return ResourceManager.GetString("ExcelExportDescription", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Excel (Excel 2000 or higher).
        '''</summary>
        Friend Shared ReadOnly Property ExcelExportTitle() As String
            Get
                Return ResourceManager.GetString("ExcelExportTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Export To File.
        '''</summary>
        Friend Shared ReadOnly Property ExportCategory() As String
            Get
                Return ResourceManager.GetString("ExportCategory", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cancel.
        '''</summary>
        Friend Shared ReadOnly Property FieldBrowseFormBtnCancelTitle() As String
            Get
                Return ResourceManager.GetString("FieldBrowseFormBtnCancelTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Use Selected Fields.
        '''</summary>
        Friend Shared ReadOnly Property FieldBrowseFormBtnOkTitle() As String
            Get
                Return ResourceManager.GetString("FieldBrowseFormBtnOkTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Quick Hints.
        '''</summary>
        Friend Shared ReadOnly Property FieldBrowseFormGroupBoxQuickTitle() As String
            Get
                Return ResourceManager.GetString("FieldBrowseFormGroupBoxQuickTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Selected Fields.
        '''</summary>
        Friend Shared ReadOnly Property FieldBrowseFormGroupBoxSelectedTitle() As String
            Get
                Return ResourceManager.GetString("FieldBrowseFormGroupBoxSelectedTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse for Fields.
        '''</summary>
        Friend Shared ReadOnly Property FieldBrowseFormTitle() As String
            Get
                Return ResourceManager.GetString("FieldBrowseFormTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Excel doesnt appear to be installed.
        '''</summary>
        Friend Shared ReadOnly Property LocateExcelNotFoundDescription() As String
            Get
                Return ResourceManager.GetString("LocateExcelNotFoundDescription", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Excel not found.
        '''</summary>
        Friend Shared ReadOnly Property LocateExcelNotFoundTitile() As String
            Get
                Return ResourceManager.GetString("LocateExcelNotFoundTitile", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Exporting companies....
        '''</summary>
        Friend Shared ReadOnly Property ProgressFormCompanyTitle() As String
            Get
                Return ResourceManager.GetString("ProgressFormCompanyTitle", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Exporting Contacts...
        '''</summary>
        Friend Shared ReadOnly Property ProgressFormContactsTitle() As String
            Get
                Return ResourceManager.GetString("ProgressFormContactsTitle", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
