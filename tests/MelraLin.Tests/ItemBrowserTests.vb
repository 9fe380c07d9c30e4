Imports MelraLin.UI.Components.ItemBrowser
Imports Xunit

Public Class ItemBrowserTests

    <UiFact>
    Public Sub BrowserReturnsTheChosenItem()
        Using form As New FrmBaseBrowser()
            Dim wanted As New FrmBaseBrowser.BrowseItem("Labels", "Sheet of 24", "Printing")
            form.BrowsableItems.Add(New FrmBaseBrowser.BrowseItem("Letter", "A4 letter", "Printing"))
            form.BrowsableItems.Add(wanted)
            ' Once the dialog shows, the second list item, which is wanted because it was added
            ' second, is selected and OK is clicked; ShowDialog must return OK with that same
            ' instance as SelectedItem.
            AddHandler form.Shown,
                Sub()
                    CType(form.Controls("LstTemplates"), ListView).Items(1).Selected = True
                    CType(form.Controls("BtnOk"), Button).PerformClick()
                End Sub

            Assert.Equal(DialogResult.OK, form.ShowDialog())
            Assert.Same(wanted, form.SelectedItem)
        End Using
    End Sub

End Class
