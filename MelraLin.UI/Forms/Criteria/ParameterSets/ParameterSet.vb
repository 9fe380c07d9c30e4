' Subclasses edit criterion values; Validate checks the input and SaveParameters writes it back.
Namespace Forms.Criteria.ParameterSets
Public MustInherit Class ParameterSet

#Region "Public Functions"

    Public MustOverride Sub SaveParameters()

    Public MustOverride Function Validate() As Boolean

#End Region

End Class
End Namespace
