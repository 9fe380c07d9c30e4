Namespace Forms.Entities
''' <summary>
''' The tab an entity form opens on (FrmEntity.Show(startTab)), as the tab indexes of FrmContact
''' and FrmCompany. Overview is the picture tab of FrmContact and, at the same index, the comment
''' tab of FrmCompany; Description is the comment tab of FrmContact.
''' </summary>
Public Enum EntityFormPage As Integer
    Location = FrmContact.TAB_ADDRESS_INDEX
    Employee = FrmCompany.TAB_EMPLOYEES_INDEX
    Tag = FrmContact.TAB_TAGS_INDEX
    Overview = FrmContact.TAB_PICTURE_INDEX
    Description = FrmContact.TAB_COMMENTS_INDEX
End Enum
End Namespace
