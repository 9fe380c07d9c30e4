' Objects that check their own state and report the result as a Boolean.
Namespace Validate
Public Interface IValidatable
    Function Validate() As Boolean
End Interface
End Namespace
