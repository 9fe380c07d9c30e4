' Carries a failed migration to event handlers: the exception, the starting version, the target
' version and the version at which it failed.
Namespace Migration
    Public Class MigrationFailedEventArgs
        Inherits EventArgs

#Region " Constructors "

        ''' <summary>
        ''' The arguments map onto the four properties in the same order.
        ''' </summary>
        Public Sub New(ByVal ex As System.Exception, ByVal sourceVer As Integer, ByVal targetVer As Integer, ByVal failedVer As Integer)
            Me.Ex = ex
            Me.SourceVersion = sourceVer
            Me.TargetVersion = targetVer
            Me.FailedAtVersion = failedVer
        End Sub

#End Region

#Region " Properties "

        Public Property Ex() As System.Exception

        Public Property SourceVersion() As Integer

        Public Property TargetVersion() As Integer

        Public Property FailedAtVersion() As Integer

#End Region

    End Class

End Namespace
