' Comparison operators, grouped as plain expressions, sub-query membership and relative date
' checks. The members have implicit values counting up from zero.
Namespace Enums
Public Enum Operators

    'Expression
    EQUALS
    NOT_EQUALS
    [LIKE]
    NOT_LIKE
    NULL
    NOT_NULL
    GREATHER_THEN
    GREATHER_THEN_EQUALS
    LESSER_THEN
    LESSER_THEN_EQUALS
    BETWEEN

    'Sub Query
    [IN]
    NOT_IN

    'Date
    DATE_COMING
    DATE_PAST
    DATE_PAST_OR_COMING

End Enum
End Namespace
