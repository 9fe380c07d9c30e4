Imports WeifenLuo.WinFormsUI.Docking
Imports MelraLin.Domain.Entities

Namespace Panels.App
''' <summary>
''' A class that represents the home panel of the address book.
''' </summary>
Public Class PanHome
    Inherits DockContent

#Region "Constructor"
    ''' <summary>
    ''' Create a new instance of a <see cref="PanHome"/> class.
    ''' </summary>
    Sub New()
        Me.InitializeComponent()
        ' Every close request is cancelled, so this panel cannot be closed. The designer also
        ' hides its close button.
        AddHandler Me.FormClosing, Sub(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
                                       e.Cancel = True
                                   End Sub

        'Optimize Icon
        Me.Icon = Icon.FromHandle(My.Resources.BitmapResource.book_open_mark.GetHicon)
    End Sub
#End Region

#Region "Methods"

    Public Sub Reload()
        Me.CntAddressBookHome.LoadSummary()
    End Sub

#End Region

End Class
End Namespace
