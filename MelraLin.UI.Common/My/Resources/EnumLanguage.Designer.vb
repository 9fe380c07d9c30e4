Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class EnumLanguage

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Common.EnumLanguage", GetType(EnumLanguage).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_AdditionalInfo() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_AdditionalInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_AdditionalInfo_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_AdditionalInfo_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_City() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_City", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_City_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_City_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Country() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Country", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Country_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Country_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Is_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Is_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Is_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Is_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Number() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Number", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Number_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Number_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Postal() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Postal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Postal_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Postal_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Postoffice() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Postoffice", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Postoffice_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Postoffice_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Region() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Region", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Region_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Region_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Street() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Street", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Street_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Street_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Times_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Times_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Address_Times_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Address_Times_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Categorizable_List() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Categorizable_List", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Categorizable_List_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Categorizable_List_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Category_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Category_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Category_Name() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Category_Name", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Column_Field() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Column_Field", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Column_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Column_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Column_IsSortColumn() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Column_IsSortColumn", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Column_Width() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Column_Width", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Column_Width_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Column_Width_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_AdditionalInfo() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_AdditionalInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_AdditionalInfo_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_AdditionalInfo_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_City() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_City", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_City_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_City_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Country() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Country", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Country_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Country_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Is_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Is_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Is_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Is_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Number() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Number", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Number_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Number_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Postal() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Postal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Postal_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Postal_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Postoffice() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Postoffice", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Postoffice_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Postoffice_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Region() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Region", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Region_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Region_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Street() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Street", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Street_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Street_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Times_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Times_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Address_Times_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Address_Times_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Branche() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Branche", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Branche_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Branche_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Email_Address() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Email_Address", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Email_Address_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Email_Address_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Email_Description() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Email_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Email_Description_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Email_Description_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Email_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Email_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Email_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Email_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Email_Times_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Email_Times_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Email_Times_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Email_Times_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Fax() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Fax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Fax_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Fax_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Has_Address() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Has_Address", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Has_Address_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Has_Address_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Has_Comments() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Has_Comments", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Has_Comments_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Has_Comments_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Has_Email() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Has_Email", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Has_Email_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Has_Email_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Is_Favorite() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Is_Favorite", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Is_Favorite_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Is_Favorite_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Name() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Name", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Name_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Name_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Phone() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Phone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Phone_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Phone_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Website() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Website", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Company_Website_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Company_Website_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_AdditionalInfo() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_AdditionalInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_AdditionalInfo_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_AdditionalInfo_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_City() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_City", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_City_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_City_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Country() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Country", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Country_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Country_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Is_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Is_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Is_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Is_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Number() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Number", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Number_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Number_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Postal() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Postal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Postal_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Postal_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Postoffice() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Postoffice", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Postoffice_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Postoffice_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Region() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Region", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Region_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Region_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Street() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Street", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Street_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Street_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Times_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Times_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Address_Times_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Address_Times_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Age() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Age", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Age_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Age_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Anniversary() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Anniversary", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Anniversary_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Anniversary_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_BankAccount() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_BankAccount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_BankAccount_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_BankAccount_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_BirthCountry() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_BirthCountry", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_BirthCountry_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_BirthCountry_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_BirthDate() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_BirthDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_BirthDate_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_BirthDate_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_BirthPlace() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_BirthPlace", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_BirthPlace_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_BirthPlace_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Branche() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Branche", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Branche_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Branche_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Email_Address() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Email_Address", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Email_Address_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Email_Address_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Email_Description() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Email_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Email_Description_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Email_Description_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Email_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Email_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Email_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Email_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Email_Times_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Email_Times_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Email_Times_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Email_Times_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Fax() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Fax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Fax_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Fax_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Name() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Name", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Name_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Name_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Phone() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Phone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Phone_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Phone_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Website() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Website", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Company_Website_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Company_Website_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Email_Address() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Email_Address", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Email_Address_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Email_Address_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Email_Description() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Email_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Email_Description_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Email_Description_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Email_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Email_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Email_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Email_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Email_Times_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Email_Times_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Email_Times_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Email_Times_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Firstname() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Firstname", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Firstname_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Firstname_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_FullName() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_FullName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_FullName_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_FullName_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Gender() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Gender", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Gender_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Gender_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Gender_Image() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Gender_Image", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Gender_Image_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Gender_Image_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Has_Address() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Has_Address", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Has_Address_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Has_Address_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Has_Comments() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Has_Comments", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Has_Comments_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Has_Comments_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Has_Email() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Has_Email", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Has_Email_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Has_Email_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Has_Picture() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Has_Picture", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Has_Picture_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Has_Picture_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_IM() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_IM", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_IM_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_IM_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Initials() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Initials", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Initials_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Initials_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Is_Favorite() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Is_Favorite", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Is_Favorite_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Is_Favorite_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_AdditionalInfo() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_AdditionalInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_AdditionalInfo_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_AdditionalInfo_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_City() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_City", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_City_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_City_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Country() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Country", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Country_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Country_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Number() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Number", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Number_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Number_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Postal() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Postal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Postal_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Postal_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Postoffice() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Postoffice", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Postoffice_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Postoffice_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Region() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Region", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Region_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Region_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Street() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Street", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Street_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Street_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Times_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Times_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Address_Times_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Address_Times_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Department() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Department", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Department_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Department_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Description() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Description_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Description_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Email_Address() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Email_Address", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Email_Address_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Email_Address_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Email_Description() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Email_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Email_Description_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Email_Description_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Email_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Email_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Email_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Email_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Email_Times_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Email_Times_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Email_Times_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Email_Times_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Mobile() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Mobile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Mobile_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Mobile_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Phone() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Phone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Phone_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Phone_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Title() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Job_Title_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Job_Title_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Lastname() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Lastname", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Lastname_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Lastname_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Middlename() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Middlename", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Middlename_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Middlename_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Mobile() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Mobile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Mobile_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Mobile_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_NIN() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_NIN", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_NIN_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_NIN_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Phone() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Phone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Phone_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Phone_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Title() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Title_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Title_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Website() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Website", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Contact_Website_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Contact_Website_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Criteria_Field() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Criteria_Field", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Criteria_Operator() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Criteria_Operator", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Criteria_Values() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Criteria_Values", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Email_Address() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Email_Address", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Email_Address_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Email_Address_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Email_Description() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Email_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Email_Description_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Email_Description_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Email_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Email_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Email_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Email_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Email_Is_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Email_Is_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Email_Is_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Email_Is_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Email_Times_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Email_Times_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Email_Times_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Email_Times_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_General_Image() As String
            Get
                Return ResourceManager.GetString("EntityColumns_General_Image", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Department() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Department", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Department_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Department_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Description() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Description_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Description_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Mobile() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Mobile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Mobile_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Mobile_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Phone() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Phone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Phone_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Phone_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Title() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Job_Title_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Job_Title_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Extension() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Extension", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Extension_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Extension_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Is_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Is_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Is_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Is_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Name() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Name", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Name_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Name_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Size() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Size", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Size_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Size_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Times_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Times_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Picture_Times_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Picture_Times_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Tag_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Tag_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumns_Tag_Name() As String
            Get
                Return ResourceManager.GetString("EntityColumns_Tag_Name", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Extension() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Extension", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Extension_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Extension_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Id() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Id", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Id_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Id_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Is_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Is_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Is_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Is_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Name() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Name", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Name_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Name_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Size() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Size", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Size_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Size_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Times_Used() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Times_Used", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EntityColumnsContact_Picture_Times_Used_disp() As String
            Get
                Return ResourceManager.GetString("EntityColumnsContact_Picture_Times_Used_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Gender_Female() As String
            Get
                Return ResourceManager.GetString("Gender_Female", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Gender_Male() As String
            Get
                Return ResourceManager.GetString("Gender_Male", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Gender_NA() As String
            Get
                Return ResourceManager.GetString("Gender_NA", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ListSortDirection_Ascending() As String
            Get
                Return ResourceManager.GetString("ListSortDirection_Ascending", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ListSortDirection_Descending() As String
            Get
                Return ResourceManager.GetString("ListSortDirection_Descending", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_BETWEEN() As String
            Get
                Return ResourceManager.GetString("Operators_BETWEEN", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_DATE_COMING() As String
            Get
                Return ResourceManager.GetString("Operators_DATE_COMING", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_DATE_PAST() As String
            Get
                Return ResourceManager.GetString("Operators_DATE_PAST", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_DATE_PAST_OR_COMING() As String
            Get
                Return ResourceManager.GetString("Operators_DATE_PAST_OR_COMING", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_EQUALS() As String
            Get
                Return ResourceManager.GetString("Operators_EQUALS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_GREATHER_THEN() As String
            Get
                Return ResourceManager.GetString("Operators_GREATHER_THEN", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_GREATHER_THEN_EQUALS() As String
            Get
                Return ResourceManager.GetString("Operators_GREATHER_THEN_EQUALS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_IN() As String
            Get
                Return ResourceManager.GetString("Operators_IN", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_LESSER_THEN() As String
            Get
                Return ResourceManager.GetString("Operators_LESSER_THEN", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_LESSER_THEN_EQUALS() As String
            Get
                Return ResourceManager.GetString("Operators_LESSER_THEN_EQUALS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_LIKE() As String
            Get
                Return ResourceManager.GetString("Operators_LIKE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_NOT_EQUALS() As String
            Get
                Return ResourceManager.GetString("Operators_NOT_EQUALS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_NOT_IN() As String
            Get
                Return ResourceManager.GetString("Operators_NOT_IN", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_NOT_LIKE() As String
            Get
                Return ResourceManager.GetString("Operators_NOT_LIKE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_NOT_NULL() As String
            Get
                Return ResourceManager.GetString("Operators_NOT_NULL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Operators_NULL() As String
            Get
                Return ResourceManager.GetString("Operators_NULL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_AdditionalInfo() As String
            Get
                Return ResourceManager.GetString("ReportFields_AdditionalInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_AdditionalInfo_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_AdditionalInfo_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Age() As String
            Get
                Return ResourceManager.GetString("ReportFields_Age", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Age_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Age_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Anniversary() As String
            Get
                Return ResourceManager.GetString("ReportFields_Anniversary", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Anniversary_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Anniversary_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_BankAccount() As String
            Get
                Return ResourceManager.GetString("ReportFields_BankAccount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_BankAccount_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_BankAccount_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_BirthCountry() As String
            Get
                Return ResourceManager.GetString("ReportFields_BirthCountry", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_BirthCountry_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_BirthCountry_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_BirthCountry_ISO2() As String
            Get
                Return ResourceManager.GetString("ReportFields_BirthCountry_ISO2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_BirthCountry_ISO2_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_BirthCountry_ISO2_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Birthday() As String
            Get
                Return ResourceManager.GetString("ReportFields_Birthday", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Birthday_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Birthday_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_BirthPlace() As String
            Get
                Return ResourceManager.GetString("ReportFields_BirthPlace", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_BirthPlace_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_BirthPlace_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Brache() As String
            Get
                Return ResourceManager.GetString("ReportFields_Brache", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Brache_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Brache_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_City() As String
            Get
                Return ResourceManager.GetString("ReportFields_City", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_City_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_City_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_AdditionalInfo() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_AdditionalInfo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_AdditionalInfo_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_AdditionalInfo_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Brache() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Brache", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Brache_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Brache_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_City() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_City", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_City_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_City_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Country() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Country", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Country_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Country_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Country_ISO2() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Country_ISO2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Country_ISO2_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Country_ISO2_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_CountryFull() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_CountryFull", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_CountryFull_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_CountryFull_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Description() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Description_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Description_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Email() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Email", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Email_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Email_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Fax() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Fax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Fax_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Fax_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Name() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Name", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Name_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Name_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Number() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Number", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Number_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Number_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Phone() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Phone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Phone_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Phone_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Postal() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Postal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Postal_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Postal_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_PostOffice() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_PostOffice", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_PostOffice_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_PostOffice_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Region() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Region", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Region_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Region_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Street() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Street", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Street_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Street_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Website() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Website", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Company_Website_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Company_Website_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_CompanyName() As String
            Get
                Return ResourceManager.GetString("ReportFields_CompanyName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_CompanyName_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_CompanyName_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Country() As String
            Get
                Return ResourceManager.GetString("ReportFields_Country", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Country_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Country_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Country_ISO2() As String
            Get
                Return ResourceManager.GetString("ReportFields_Country_ISO2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Country_ISO2_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Country_ISO2_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Description() As String
            Get
                Return ResourceManager.GetString("ReportFields_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Description_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Description_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Email() As String
            Get
                Return ResourceManager.GetString("ReportFields_Email", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Email_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Email_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Fax() As String
            Get
                Return ResourceManager.GetString("ReportFields_Fax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Fax_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Fax_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_FirstName() As String
            Get
                Return ResourceManager.GetString("ReportFields_FirstName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_FirstName_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_FirstName_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_FullName() As String
            Get
                Return ResourceManager.GetString("ReportFields_FullName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_FullName_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_FullName_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_FullNameInitials() As String
            Get
                Return ResourceManager.GetString("ReportFields_FullNameInitials", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_FullNameInitials_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_FullNameInitials_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Gender() As String
            Get
                Return ResourceManager.GetString("ReportFields_Gender", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Gender_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Gender_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_IM() As String
            Get
                Return ResourceManager.GetString("ReportFields_IM", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_IM_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_IM_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Initials() As String
            Get
                Return ResourceManager.GetString("ReportFields_Initials", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Initials_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Initials_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Department() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Department", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Department_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Department_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Description() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Description_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Description_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Email() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Email", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Email_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Email_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Mobile() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Mobile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Mobile_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Mobile_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Phone() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Phone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Phone_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Phone_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Title() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Job_Title_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Job_Title_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_LastName() As String
            Get
                Return ResourceManager.GetString("ReportFields_LastName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_LastName_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_LastName_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_MiddleName() As String
            Get
                Return ResourceManager.GetString("ReportFields_MiddleName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_MiddleName_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_MiddleName_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Mobile() As String
            Get
                Return ResourceManager.GetString("ReportFields_Mobile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Mobile_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Mobile_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Nationality() As String
            Get
                Return ResourceManager.GetString("ReportFields_Nationality", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Nationality_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Nationality_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Nationality_ISO2() As String
            Get
                Return ResourceManager.GetString("ReportFields_Nationality_ISO2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Nationality_ISO2_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Nationality_ISO2_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_NIN() As String
            Get
                Return ResourceManager.GetString("ReportFields_NIN", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_NIN_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_NIN_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Number() As String
            Get
                Return ResourceManager.GetString("ReportFields_Number", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Number_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Number_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Phone() As String
            Get
                Return ResourceManager.GetString("ReportFields_Phone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Phone_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Phone_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Postal() As String
            Get
                Return ResourceManager.GetString("ReportFields_Postal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Postal_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Postal_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_PostOffice() As String
            Get
                Return ResourceManager.GetString("ReportFields_PostOffice", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_PostOffice_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_PostOffice_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Region() As String
            Get
                Return ResourceManager.GetString("ReportFields_Region", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Region_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Region_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Street() As String
            Get
                Return ResourceManager.GetString("ReportFields_Street", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Street_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Street_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Title() As String
            Get
                Return ResourceManager.GetString("ReportFields_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Title_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Title_disp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Website() As String
            Get
                Return ResourceManager.GetString("ReportFields_Website", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportFields_Website_disp() As String
            Get
                Return ResourceManager.GetString("ReportFields_Website_disp", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
