' Company entity list type that adds nothing beyond inherited PanEntityList behavior.
Namespace Panels.Entities
  Public Class PanCompanyListNonVisual
    Inherits PanEntityList(Of Domain.Entities.Company)
  End Class
End Namespace
