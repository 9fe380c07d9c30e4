' Gender codes. NA is zero, so an unset Gender value equals NA.
Namespace Enums
Public Enum Gender
    Male = 1
    Female = 2
    NA = 0
End Enum
End Namespace
