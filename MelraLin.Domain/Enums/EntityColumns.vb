Imports System.Drawing
Imports MelraLin.Domain.Attributes

Namespace Enums
''' <summary>
''' Every member carries a ColumnTypeAttribute. Image and Boolean columns default to width 16, the
''' others to 175, and all start hidden. Values must stay unique, or lookups by value become
''' ambiguous.
''' </summary>
Public Enum EntityColumns

    '# General
    ''' <summary>
    ''' 0: no column, e.g. what GetAliasFor gives for a column without a source column.
    ''' </summary>
    <ColumnType(GetType(Integer), 0, False)> Zero = 0
    ''' <summary>
    ''' Minus one puts the selection checkbox outside every entity block (1000 and up) and below
    ''' Zero, so it can never clash with a data column's value.
    ''' </summary>
    <ColumnType(GetType(Boolean), 16, False)> General_Selection = -1
    ''' <summary>
    ''' Value 1 keeps the row image in the General range beside Zero, as an icon-width column rather
    ''' than a data field.
    ''' </summary>
    <ColumnType(GetType(Image), 16, False)> General_Image = 1

    '# Contact
    <ColumnType(GetType(Integer), 175, False)> Contact_Id = 1000
    ''' <summary>
    ''' Contact data fields run in order from 1001 to 1018, so a new field can take 1019 through
    ''' 1049 without reaching the indicator range that starts at 1050.
    ''' </summary>
    <ColumnType(GetType(String), 175, False)> Contact_FullName = 1001
    <ColumnType(GetType(String), 175, False)> Contact_Firstname = 1002
    <ColumnType(GetType(String), 175, False)> Contact_Middlename = 1003
    <ColumnType(GetType(String), 175, False)> Contact_Lastname = 1004
    <ColumnType(GetType(String), 175, False)> Contact_Title = 1005
    <ColumnType(GetType(String), 175, False)> Contact_Initials = 1006
    <ColumnType(GetType(DateTime), 175, False)> Contact_BirthDate = 1007
    <ColumnType(GetType(Integer), 175, False)> Contact_Age = 1008
    <ColumnType(GetType(String), 175, False)> Contact_BirthPlace = 1009
    <ColumnType(GetType(String), 175, False)> Contact_BirthCountry = 1010
    <ColumnType(GetType(String), 175, False)> Contact_NIN = 1011
    <ColumnType(GetType(String), 175, False)> Contact_Phone = 1012
    <ColumnType(GetType(String), 175, False)> Contact_Mobile = 1013
    <ColumnType(GetType(String), 175, False)> Contact_Website = 1014
    <ColumnType(GetType(String), 175, False)> Contact_IM = 1015
    <ColumnType(GetType(DateTime), 175, False)> Contact_Anniversary = 1016
    <ColumnType(GetType(String), 175, False)> Contact_BankAccount = 1017
    ''' <summary>
    ''' Gender is a String data column here, while Contact_Gender_Image at 1055 is a separate Image
    ''' member in the indicator range.
    ''' </summary>
    <ColumnType(GetType(String), 175, False)> Contact_Gender = 1018
    ''' <summary>
    ''' Values from x050 upward hold Image indicator columns, kept apart from the data fields below
    ''' them.
    ''' </summary>
    <ColumnType(GetType(Image), 16, False)> Contact_Has_Comments = 1050
    <ColumnType(GetType(Image), 16, False)> Contact_Has_Picture = 1051
    <ColumnType(GetType(Image), 16, False)> Contact_Has_Address = 1052
    <ColumnType(GetType(Image), 16, False)> Contact_Has_Email = 1053
    <ColumnType(GetType(Image), 16, False)> Contact_Is_Favorite = 1054
    ''' <summary>
    ''' Company's indicators at 6050 to 6053 use other offsets: Has_Address is 1052 here but 6051
    ''' there. Indicator columns therefore cannot be paired across entities by their last two
    ''' digits.
    ''' </summary>
    <ColumnType(GetType(Image), 16, False)> Contact_Gender_Image = 1055

    'Contact Default Address
    <ColumnType(GetType(Integer), 175, False, Address_Id)> Contact_Address_Id = 1200
    ''' <summary>
    ''' Each column in this block names its base Address column as the fourth argument, and the last
    ''' two digits match that base. For example, Contact_Address_Street 1201 points to
    ''' Address_Street 2001, offset 01 in both. The job address, email, company and job blocks below
    ''' keep the same pattern.
    ''' </summary>
    <ColumnType(GetType(String), 175, False, Address_Street)> Contact_Address_Street = 1201
    <ColumnType(GetType(String), 175, False, Address_Number)> Contact_Address_Number = 1202
    <ColumnType(GetType(String), 175, False, Address_Postal)> Contact_Address_Postal = 1203
    <ColumnType(GetType(String), 175, False, Address_City)> Contact_Address_City = 1204
    <ColumnType(GetType(String), 175, False, Address_Region)> Contact_Address_Region = 1205
    <ColumnType(GetType(String), 175, False, Address_Country)> Contact_Address_Country = 1206
    <ColumnType(GetType(String), 175, False, Address_Postoffice)> Contact_Address_Postoffice = 1207
    <ColumnType(GetType(String), 175, False, Address_AdditionalInfo)> Contact_Address_AdditionalInfo = 1208
    ''' <summary>
    ''' Times_Used mirrors Address_Times_Used at 2009, but Address_Is_Used at 2050 has no
    ''' counterpart here, so no member takes 1250.
    ''' </summary>
    <ColumnType(GetType(Integer), 175, False, Address_Times_Used)> Contact_Address_Times_Used = 1209

    'Contact Job Address
    <ColumnType(GetType(Integer), 175, False, Address_Id)> Contact_Job_Address_Id = 1300
    ''' <summary>
    ''' The job address repeats the default address one hundred higher with the same base columns.
    ''' For example, Contact_Job_Address_City 1304 and Contact_Address_City 1204 both point to
    ''' Address_City 2004.
    ''' </summary>
    <ColumnType(GetType(String), 175, False, Address_Street)> Contact_Job_Address_Street = 1301
    <ColumnType(GetType(String), 175, False, Address_Number)> Contact_Job_Address_Number = 1302
    <ColumnType(GetType(String), 175, False, Address_Postal)> Contact_Job_Address_Postal = 1303
    <ColumnType(GetType(String), 175, False, Address_City)> Contact_Job_Address_City = 1304
    <ColumnType(GetType(String), 175, False, Address_Region)> Contact_Job_Address_Region = 1305
    <ColumnType(GetType(String), 175, False, Address_Country)> Contact_Job_Address_Country = 1306
    <ColumnType(GetType(String), 175, False, Address_Postoffice)> Contact_Job_Address_Postoffice = 1307
    <ColumnType(GetType(String), 175, False, Address_AdditionalInfo)> Contact_Job_Address_AdditionalInfo = 1308
    <ColumnType(GetType(Integer), 175, False, Address_Times_Used)> Contact_Job_Address_Times_Used = 1309

    'Contact Email
    <ColumnType(GetType(Integer), 175, False, Email_Id)> Contact_Email_Id = 1400
    <ColumnType(GetType(String), 175, False, Email_Address)> Contact_Email_Address = 1401
    <ColumnType(GetType(String), 175, False, Email_Description)> Contact_Email_Description = 1402
    ''' <summary>
    ''' 1403 is skipped to stay aligned with Email_Times_Used at 3004.
    ''' </summary>
    <ColumnType(GetType(Integer), 175, False, Email_Times_Used)> Contact_Email_Times_Used = 1404

    'Contact Job Email
    <ColumnType(GetType(Integer), 175, False, Email_Id)> Contact_Job_Email_Id = 1500
    ''' <summary>
    ''' Job email at 1500 names the same base Email columns as 1400, including the gap at offset 03.
    ''' </summary>
    <ColumnType(GetType(String), 175, False, Email_Address)> Contact_Job_Email_Address = 1501
    <ColumnType(GetType(String), 175, False, Email_Description)> Contact_Job_Email_Description = 1502
    <ColumnType(GetType(Integer), 175, False, Email_Times_Used)> Contact_Job_Email_Times_Used = 1504

    'Contact Company Email
    <ColumnType(GetType(Integer), 175, False, Email_Id)> Contact_Company_Email_Id = 1600
    ''' <summary>
    ''' The company email block sits in the Contact range at 1600 and points at the Email base
    ''' block, while the company fields themselves follow at 1700 with Company base columns.
    ''' </summary>
    <ColumnType(GetType(String), 175, False, Email_Address)> Contact_Company_Email_Address = 1601
    <ColumnType(GetType(String), 175, False, Email_Description)> Contact_Company_Email_Description = 1602
    <ColumnType(GetType(Integer), 175, False, Email_Times_Used)> Contact_Company_Email_Times_Used = 1604

    'Contact Company
    <ColumnType(GetType(Integer), 175, False, Company_Id)> Contact_Company_Id = 1700
    ''' <summary>
    ''' Branche has offset 01 both here and in the Company base at 6001; the Company indicator
    ''' columns at 6050 and up have no counterpart in this block.
    ''' </summary>
    <ColumnType(GetType(String), 175, False, Company_Branche)> Contact_Company_Branche = 1701
    <ColumnType(GetType(String), 175, False, Company_Name)> Contact_Company_Name = 1702
    <ColumnType(GetType(String), 175, False, Company_Phone)> Contact_Company_Phone = 1703
    <ColumnType(GetType(String), 175, False, Company_Fax)> Contact_Company_Fax = 1704
    <ColumnType(GetType(String), 175, False, Company_Website)> Contact_Company_Website = 1705

    'Contact Job
    <ColumnType(GetType(Integer), 175, False, Job_Id)> Contact_Job_Id = 1800
    ''' <summary>
    ''' Job columns 1801 to 1805 map one to one onto Job_Department through Job_Mobile at 5001 to
    ''' 5005.
    ''' </summary>
    <ColumnType(GetType(String), 175, False, Job_Department)> Contact_Job_Department = 1801
    <ColumnType(GetType(String), 175, False, Job_Title)> Contact_Job_Title = 1802
    <ColumnType(GetType(String), 175, False, Job_Description)> Contact_Job_Description = 1803
    <ColumnType(GetType(String), 175, False, Job_Phone)> Contact_Job_Phone = 1804
    <ColumnType(GetType(String), 175, False, Job_Mobile)> Contact_Job_Mobile = 1805

    '# Address
    <ColumnType(GetType(Integer), 175, False)> Address_Id = 2000
    ''' <summary>
    ''' Address columns 2001 to 2009 carry no fourth argument, since they are the targets that the
    ''' Contact and Company address blocks name.
    ''' </summary>
    <ColumnType(GetType(String), 175, False)> Address_Street = 2001
    <ColumnType(GetType(String), 175, False)> Address_Number = 2002
    <ColumnType(GetType(String), 175, False)> Address_Postal = 2003
    <ColumnType(GetType(String), 175, False)> Address_City = 2004
    <ColumnType(GetType(String), 175, False)> Address_Region = 2005
    <ColumnType(GetType(String), 175, False)> Address_Country = 2006
    <ColumnType(GetType(String), 175, False)> Address_Postoffice = 2007
    <ColumnType(GetType(String), 175, False)> Address_AdditionalInfo = 2008
    <ColumnType(GetType(Integer), 175, False)> Address_Times_Used = 2009
    ''' <summary>
    ''' Is_Used sits at offset 50, in the indicator range, as an Image column of width 16, unlike
    ''' the Integer Times_Used at 2009.
    ''' </summary>
    <ColumnType(GetType(Image), 16, False)> Address_Is_Used = 2050

    '# Email
    <ColumnType(GetType(Integer), 175, False)> Email_Id = 3000
    <ColumnType(GetType(String), 175, False)> Email_Address = 3001
    <ColumnType(GetType(String), 175, False)> Email_Description = 3002
    ''' <summary>
    ''' 3003 is unused, and every email block skips the same slot so the suffixes match the base
    ''' block.
    ''' </summary>
    <ColumnType(GetType(Integer), 175, False)> Email_Times_Used = 3004
    ''' <summary>
    ''' Email_Is_Used at 3050 takes the same offset-50 indicator slot as Address at 2050 and Picture
    ''' at 4050.
    ''' </summary>
    <ColumnType(GetType(Image), 16, False)> Email_Is_Used = 3050

    '# Picture
    <ColumnType(GetType(Integer), 175, False)> Picture_Id = 4000
    ''' <summary>
    ''' No member names a Picture column as its fourth argument, so Picture has no alias block
    ''' elsewhere in the enum.
    ''' </summary>
    <ColumnType(GetType(String), 175, False)> Picture_Name = 4001
    ''' <summary>
    ''' Picture_Size is typed String, not Integer, unlike Picture_Times_Used at 4004.
    ''' </summary>
    <ColumnType(GetType(String), 175, False)> Picture_Size = 4002
    <ColumnType(GetType(String), 175, False)> Picture_Extension = 4003
    <ColumnType(GetType(Integer), 175, False)> Picture_Times_Used = 4004
    <ColumnType(GetType(Image), 16, False)> Picture_Is_Used = 4050

    '# Job
    <ColumnType(GetType(Integer), 175, False)> Job_Id = 5000
    ''' <summary>
    ''' The Job base at 5000 has only data fields, with no Times_Used or Is_Used member, unlike
    ''' Address, Email and Picture.
    ''' </summary>
    <ColumnType(GetType(String), 175, False)> Job_Department = 5001
    <ColumnType(GetType(String), 175, False)> Job_Title = 5002
    <ColumnType(GetType(String), 175, False)> Job_Description = 5003
    <ColumnType(GetType(String), 175, False)> Job_Phone = 5004
    <ColumnType(GetType(String), 175, False)> Job_Mobile = 5005

    '# Company
    <ColumnType(GetType(Integer), 175, False)> Company_Id = 6000
    ''' <summary>
    ''' Company fields 6001 to 6005 are the targets of the Contact_Company columns at 1701 to 1705,
    ''' offset for offset.
    ''' </summary>
    <ColumnType(GetType(String), 175, False)> Company_Branche = 6001
    <ColumnType(GetType(String), 175, False)> Company_Name = 6002
    <ColumnType(GetType(String), 175, False)> Company_Phone = 6003
    <ColumnType(GetType(String), 175, False)> Company_Fax = 6004
    <ColumnType(GetType(String), 175, False)> Company_Website = 6005
    ''' <summary>
    ''' Company indicators run from 6050 to 6053 with no picture slot, so they must be matched to
    ''' Contact's indicators by name, not by offset.
    ''' </summary>
    <ColumnType(GetType(Image), 16, False)> Company_Has_Comments = 6050
    <ColumnType(GetType(Image), 16, False)> Company_Has_Address = 6051
    <ColumnType(GetType(Image), 16, False)> Company_Has_Email = 6052
    <ColumnType(GetType(Image), 16, False)> Company_Is_Favorite = 6053

    'Company Address
    <ColumnType(GetType(Integer), 175, False, Address_Id)> Company_Address_Id = 6100
    ''' <summary>
    ''' The company address block at 6100 lies inside the Company thousand range, above its
    ''' indicators, and keeps the Address offsets: Company_Address_City 6104 points to Address_City
    ''' 2004.
    ''' </summary>
    <ColumnType(GetType(String), 175, False, Address_Street)> Company_Address_Street = 6101
    <ColumnType(GetType(String), 175, False, Address_Number)> Company_Address_Number = 6102
    <ColumnType(GetType(String), 175, False, Address_Postal)> Company_Address_Postal = 6103
    <ColumnType(GetType(String), 175, False, Address_City)> Company_Address_City = 6104
    <ColumnType(GetType(String), 175, False, Address_Region)> Company_Address_Region = 6105
    <ColumnType(GetType(String), 175, False, Address_Country)> Company_Address_Country = 6106
    <ColumnType(GetType(String), 175, False, Address_Postoffice)> Company_Address_Postoffice = 6107
    <ColumnType(GetType(String), 175, False, Address_AdditionalInfo)> Company_Address_AdditionalInfo = 6108
    <ColumnType(GetType(Integer), 175, False, Address_Times_Used)> Company_Address_Times_Used = 6109

    'Company Email
    <ColumnType(GetType(Integer), 175, False, Email_Id)> Company_Email_Id = 6200
    ''' <summary>
    ''' Company emails at 6200 skip 6203 like every other email block, which keeps Times_Used at
    ''' offset 04.
    ''' </summary>
    <ColumnType(GetType(String), 175, False, Email_Address)> Company_Email_Address = 6201
    <ColumnType(GetType(String), 175, False, Email_Description)> Company_Email_Description = 6202
    <ColumnType(GetType(Integer), 175, False, Email_Times_Used)> Company_Email_Times_Used = 6204

    '# Tag
    <ColumnType(GetType(Integer), 175, False)> Tag_Id = 7000
    ''' <summary>
    ''' Tag, Criteria and Category take the 7000, 8000 and 9000 ranges, with no alias blocks and no
    ''' indicator columns.
    ''' </summary>
    <ColumnType(GetType(String), 175, False)> Tag_Name = 7001

    '# Criteria
    <ColumnType(GetType(Integer), 175, False)> Criteria_Id = 8000
    ''' <summary>
    ''' Field, operator and values are all typed String; Criteria_Values at 8003 is a single String
    ''' member rather than a list type.
    ''' </summary>
    <ColumnType(GetType(String), 175, False)> Criteria_Field = 8001
    <ColumnType(GetType(String), 175, False)> Criteria_Operator = 8002
    <ColumnType(GetType(String), 175, False)> Criteria_Values = 8003

    '# Category
    <ColumnType(GetType(Integer), 175, False)> Category_Id = 9000
    <ColumnType(GetType(String), 175, False)> Category_Name = 9001

    '# Column
    <ColumnType(GetType(Integer), 175, False)> Column_Id = 10000
    ''' <summary>
    ''' The Column block at 10000 is the first five-digit range, and Categorizable_List at 10100
    ''' follows it with a Color type at width 175.
    ''' </summary>
    <ColumnType(GetType(String), 175, False)> Column_Field = 10001
    ''' <summary>
    ''' Column_Width is an Integer data column in its own right, separate from the 16 or 175 width
    ''' given to each member in its attribute.
    ''' </summary>
    <ColumnType(GetType(Integer), 175, False)> Column_Width = 10002
    ''' <summary>
    ''' Boolean with icon width 16, the same layout as General_Selection.
    ''' </summary>
    <ColumnType(GetType(Boolean), 16, False)> Column_IsSortColumn = 10003

    '# Panel - Categorizable List
    <ColumnType(GetType(Color), 175, False)> Categorizable_List = 10100

End Enum
End Namespace
